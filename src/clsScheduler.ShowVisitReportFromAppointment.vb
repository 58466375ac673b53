' Opens a modal visit-report dialog filled from an appointment grid row and, on OK, writes the
' edited values back into a row of the visit-report grid. The location and company lists come from
' two parameter-group queries over AccessConn. Each list fills both a combo box and ArrLocation or
' Arrcompany, and later steps read those arrays by combo position. The appointment's button-cell
' Tag holds the index of its linked report row; when it has none, a report row is inserted and the
' Tag is set to it. A RowIndex past the last appointment row opens a blank dialog, and OK then
' adds an unlinked report row.
Imports System.Data.OleDb
Partial Public Class clsScheduler
    Public Sub ShowVisitReportFromAppointment(ByVal RowIndex As Integer)
        Dim Arr() As Object, CReport As DataTable = Nothing, FM As frmVisitReport = Nothing, CompPresentID As Integer, sqlstr2 As String
        Try
            FM = New frmVisitReport
            FM.ClassObject = Me
            FM.Text = "Visit Report"
            CReport = New DataTable
            sqlstr2 = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='PLACE' Order By Prm_Name"
            DAAdapter = New OleDbDataAdapter(sqlstr2, AccessConn)
            CReport = New DataTable
            DAAdapter.Fill(CReport)
            DAAdapter.Dispose()
            ' Later code reads ArrLocation(FM.CmbLocation.SelectedIndex), so this call must leave
            ' the array in the same order as the combo items.
            LoadComboBox(FM.CmbLocation, CReport, ArrLocation, True, True)
            CReport.Dispose()
            '*********************************************
            sqlstr2 = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='OTHERS' Order By Prm_Name"
            DAAdapter = New OleDbDataAdapter(sqlstr2, AccessConn)
            CReport = New DataTable
            DAAdapter.Fill(CReport)
            DAAdapter.Dispose()
            LoadComboBox(FM.CmbCompany, CReport, Arrcompany, True, True)
            ' The same company list also feeds the report grid's company column, so the grid and
            ' the dialog share the Arrcompany ids.
            LoadComboBox(mfrm.dgvVReport.columns("dgvColCompany"), CReport, Arrcompany, True, True)
            CReport.Dispose()
            '*********************************************
            If RowIndex < mfrm.dgvAppointment.rows.count Then
                ' Appending "" before Val turns a Nothing or non-numeric Tag into 0, so only a
                ' positive id triggers the lookup.
                If Val(mfrm.dgvAppointment.Item("dgvColLocation", RowIndex).Tag & "") > 0 Then
                    ' IndexOf compares with Equals, so the tag (text on a loaded row) is made an
                    ' Integer like the ArrLocation entries. On no match it returns -1, which leaves
                    ' the combo with nothing selected.
                    FM.CmbLocation.SelectedIndex = Array.IndexOf(ArrLocation, CInt(mfrm.dgvAppointment.Item("dgvColLocation", RowIndex).Tag))
                End If
                If Val(mfrm.dgvAppointment.Item("dgvColCompany", RowIndex).Tag & "") > 0 Then
                    FM.CmbCompany.SelectedIndex = Array.IndexOf(Arrcompany, CInt(mfrm.dgvAppointment.Item("dgvColCompany", RowIndex).Tag))
                End If
                ' A non-date cell, including an empty one, falls back to the current time rather
                ' than failing the assignment.
                If IsDate(mfrm.dgvAppointment.Item("dgvColDate", RowIndex).value) Then
                    FM.DTPDate.Value = mfrm.dgvAppointment.Item("dgvColDate", RowIndex).value
                    FM.DTPTime.Value = mfrm.dgvAppointment.Item("dgvColDate", RowIndex).value
                Else
                    FM.DTPDate.Value = Now
                    FM.DTPTime.Value = Now
                End If
                ' The button Tag is the index of a linked report row; the count check keeps it in
                ' range. For example, Tag 3 with 5 report rows loads report row 3, while Tag 7
                ' falls to the Else branch.
                If Not mfrm.dgvAppointment.Item("dgvColButton", RowIndex).Tag Is Nothing And mfrm.dgvvReport.rows.count > Val(mfrm.dgvAppointment.Item("dgvColButton", RowIndex).Tag & "") Then
                    CompPresentID = Val(mfrm.dgvAppointment.Item("dgvColButton", RowIndex).Tag & "")
                    FM.TxtCPresent.Text = mfrm.dgvvReport.Item("dgvColCompPresent", CompPresentID).value & ""
                    FM.TxtAgent.Text = mfrm.dgvvReport.Item("dgvColAgent", CompPresentID).value & ""
                    FM.TxtAPresent.Text = mfrm.dgvvReport.Item("dgvColAgPresent", CompPresentID).value & ""
                    FM.TxtSubject.Text = mfrm.dgvvReport.Item("dgvColSubject", CompPresentID).value & ""
                    FM.TxtSynopsis.Text = mfrm.dgvvReport.Item("dgvColSynopsis", CompPresentID).value & ""
                    FM.TxtAction.Text = mfrm.dgvvReport.Item("dgvColAction", CompPresentID).value & ""
                    FM.TxtConclusion.Text = mfrm.dgvvReport.Item("dgvColConclusion", CompPresentID).value & ""
                    FM.TxtRecommendation.Text = mfrm.dgvvReport.Item("dgvColRecommendation", CompPresentID).value & ""
                Else
                    ' With no linked report, only the meeting-with and subject fields are carried
                    ' over from the appointment.
                    FM.TxtCPresent.Text = mfrm.dgvAppointment.Item("dgvColMeetingWith", RowIndex).value & ""
                    FM.TxtAgent.Text = ""
                    FM.TxtAPresent.Text = ""
                    FM.TxtSubject.Text = mfrm.dgvAppointment.Item("dgvColSubject", RowIndex).value & ""
                    FM.TxtSynopsis.Text = ""
                    FM.TxtAction.Text = ""
                    FM.TxtConclusion.Text = ""
                    FM.TxtRecommendation.Text = ""
                End If
            Else
                FM.DTPDate.Value = Now
                FM.DTPTime.Value = Now
            End If
            FM.ShowDialog(mfrm)
            ' If the dialog is cancelled, the grids stay unchanged.
            If FM.DialogResult = Windows.Forms.DialogResult.OK Then
                DataChange = True
                ' A new report row is needed when there is no appointment row or the appointment
                ' is not yet linked.
                If RowIndex >= mfrm.dgvAppointment.rows.count OrElse mfrm.dgvAppointment.Item("dgvColButton", RowIndex).Tag Is Nothing Then
                    ReDim Arr(mfrm.dgvVReport.Columns.Count)
                    ' The row goes in just before the final grid row. With 4 rows it is inserted
                    ' at index 3, so the count becomes 5 and count - 2 gives 3.
                    mfrm.dgvVReport.Rows.Insert(mfrm.dgvVReport.Rows.count - 1, Arr)
                    CompPresentID = mfrm.dgvVReport.Rows.count - 2
                    ' Storing the index links the appointment, so a second visit edits this same
                    ' report row instead of adding another.
                    If RowIndex < mfrm.dgvAppointment.rows.count Then mfrm.dgvAppointment.Item("dgvColButton", RowIndex).Tag = CompPresentID
                Else
                    CompPresentID = Val(mfrm.dgvAppointment.Item("dgvColButton", RowIndex).Tag & "")
                End If
                If FM.CmbLocation.SelectedIndex > -1 Then
                    mfrm.dgvvReport.Item("dgvColLocation", CompPresentID).Tag = ArrLocation(FM.CmbLocation.SelectedIndex)
                    mfrm.dgvvReport.Item("dgvColLocation", CompPresentID).value = FM.CmbLocation.Text
                Else
                    ' With nothing selected, Tag 0 is stored, which the positive-id check above
                    ' treats as empty.
                    mfrm.dgvvReport.Item("dgvColLocation", CompPresentID).Tag = 0
                    mfrm.dgvvReport.Item("dgvColLocation", CompPresentID).value = ""
                End If
                If FM.CmbCompany.SelectedIndex > -1 Then
                    mfrm.dgvvReport.Item("dgvColCompany", CompPresentID).Tag = Arrcompany(FM.CmbCompany.SelectedIndex)
                    mfrm.dgvvReport.Item("dgvColCompany", CompPresentID).value = FM.CmbCompany.Text
                Else
                    mfrm.dgvvReport.Item("dgvColCompany", CompPresentID).Tag = 0
                    mfrm.dgvvReport.Item("dgvColCompany", CompPresentID).value = ""
                End If
                ' "#00" pads the hour and minute to two digits. For example, 9:05 becomes "09:05"
                ' after the date text.
                mfrm.dgvvReport.Item("dgvColDate", CompPresentID).value = FM.DTPDate.Value.Date & " " & Format(FM.DTPTime.Value.Hour, "#00") & ":" & Format(FM.DTPTime.Value.Minute, "#00")
                mfrm.dgvvReport.Item("dgvColCompPresent", CompPresentID).value = FM.TxtCPresent.Text
                mfrm.dgvvReport.Item("dgvColAgent", CompPresentID).value = FM.TxtAgent.Text
                mfrm.dgvvReport.Item("dgvColAgPresent", CompPresentID).value = FM.TxtAPresent.Text
                mfrm.dgvvReport.Item("dgvColSubject", CompPresentID).value = FM.TxtSubject.Text
                mfrm.dgvvReport.Item("dgvColSynopsis", CompPresentID).value = FM.TxtSynopsis.Text
                mfrm.dgvvReport.Item("dgvColAction", CompPresentID).value = FM.TxtAction.Text
                mfrm.dgvvReport.Item("dgvColConclusion", CompPresentID).value = FM.TxtConclusion.Text
                mfrm.dgvvReport.Item("dgvColRecommendation", CompPresentID).value = FM.TxtRecommendation.Text


                ' A row is appended only when the row count equals the target index.
                If mfrm.dgvVReport.rows.count = CompPresentID Then mfrm.dgvVReport.rows.add()

            End If
        Catch ex As Exception
            ' Any failure, whether in the queries, the grid lookups or the write-back, only shows
            ' a warning, and the dialog is still disposed in Finally.
            ShowMessage(ex.Message, "Warning")
        Finally
            If FM IsNot Nothing Then FM.Dispose()
        End Try
    End Sub

End Class
