' Opens a modal visit-report editor for one row of the main form's visit-report grid. It fills the
' location and company combo boxes from parameter lookups read over the Access connection, then
' prefills the dialog's fields from that row if the row exists. When the dialog closes with OK,
' the edited values go back into the same grid row and DataChange is set. Each combo's id goes in
' the cell Tag and its text in the cell value. Any exception is shown as a warning and not
' rethrown.
Imports System.Data.OleDb

Partial Public Class clsScheduler
    Public Sub ShowVisitReport(ByVal RowIndex As Integer)
        Dim dttemp As DataTable = Nothing
        Try
            Dim Frm As New frmVisitReport
            Dim sqlstr As String
            Frm.ClassObject = Me
            dttemp = New DataTable
            ' Only parameters whose group is named PLACE are read, sorted by name, so the combo
            ' order follows Prm_Name.
            sqlstr = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='PLACE' Order By Prm_Name"
            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            dttemp = New DataTable
            DAAdapter.Fill(dttemp)
            DAAdapter.Dispose()
            LoadComboBox(Frm.CmbLocation, dttemp, ArrLocation, True, True)
            dttemp.Dispose()

            sqlstr = "select Prm_Id,Prm_Name from (ParameterMaster A inner join  ParametergroupMaster B on A.Prm_PrmGId=B.prmG_Id) where B.PrmG_Name='OTHERS' Order By Prm_Name"
            DAAdapter = New OleDbDataAdapter(sqlstr, AccessConn)
            dttemp = New DataTable
            DAAdapter.Fill(dttemp)
            DAAdapter.Dispose()

            LoadComboBox(Frm.CmbCompany, dttemp, Arrcompany, True, True)
            ' The same company rows also load the grid's company column, so the dialog and the
            ' grid share one list and one id array.
            LoadComboBox(mfrm.dgvVReport.columns("dgvColCompany"), dttemp, Arrcompany, True, True)
            dttemp.Dispose()
            ' A RowIndex at or past the row count is a new entry, so no cells are read and both
            ' pickers start at the current time.
            If RowIndex < mfrm.dgvvReport.rows.count Then
                With mfrm.dgvvReport
                    ' Appending "" turns a Nothing Tag into an empty string, and Val of that gives
                    ' 0, which leaves the combo unselected. If the id is not in ArrLocation,
                    ' IndexOf returns -1 and the combo is also left empty.
                    If Val(.Item("dgvColLocation", RowIndex).Tag & "") > 0 Then Frm.CmbLocation.SelectedIndex = Array.IndexOf(ArrLocation, CInt(.Item("dgvColLocation", RowIndex).Tag))
                    If Val(.Item("dgvColCompany", RowIndex).Tag & "") > 0 Then Frm.CmbCompany.SelectedIndex = Array.IndexOf(Arrcompany, CInt(.Item("dgvColCompany", RowIndex).Tag))

                    ' One grid value feeds both pickers; DTPDate supplies the day and DTPTime the
                    ' clock time when the row is saved.
                    If IsDate(.Item("dgvColDate", RowIndex).value) Then
                        Frm.DTPDate.Value = .Item("dgvColDate", RowIndex).value
                        Frm.DTPTime.Value = .Item("dgvColDate", RowIndex).value
                    Else
                        Frm.DTPDate.Value = Now
                        Frm.DTPTime.Value = Now
                    End If

                    Frm.TxtCPresent.Text = .Item("dgvColCompPresent", RowIndex).value & ""
                    Frm.TxtAgent.Text = .Item("dgvColAgent", RowIndex).value & ""
                    Frm.TxtAPresent.Text = .Item("dgvColAgPresent", RowIndex).value & ""
                    Frm.TxtSubject.Text = .Item("dgvColSubject", RowIndex).value & ""
                    Frm.TxtSynopsis.Text = .Item("dgvColSynopsis", RowIndex).value & ""
                    Frm.TxtAction.Text = .Item("dgvColAction", RowIndex).value & ""
                    Frm.TxtConclusion.Text = .Item("dgvColConclusion", RowIndex).value & ""
                    Frm.TxtRecommendation.Text = .Item("dgvColRecommendation", RowIndex).value & ""
                End With
            Else
                Frm.DTPDate.Value = Now
                Frm.DTPTime.Value = Now
            End If

            Frm.ShowDialog(mfrm)
            If Frm.DialogResult = DialogResult.OK Then
                DataChange = True
                With mfrm
                    ' With 3 rows and RowIndex 3, this Add makes 4 rows. The next test then sees
                    ' 4-1=3 and adds a fifth, so a spare row always follows the edited one.
                    If .dgvVReport.rows.count = RowIndex Then
                        .dgvVReport.rows.add()
                    End If
                    If .dgvVReport.rows.count - 1 = RowIndex Then
                        .dgvVReport.rows.add()
                    End If
                    ' An empty selection stores Tag 0 and blank text, which the Val(...) > 0 test
                    ' above reads back as "no location".
                    If Frm.CmbLocation.SelectedIndex > -1 Then
                        .dgvvReport.Item("dgvColLocation", RowIndex).Tag = ArrLocation(Frm.CmbLocation.SelectedIndex)
                        .dgvvReport.Item("dgvColLocation", RowIndex).value = Frm.CmbLocation.Text
                    Else
                        .dgvvReport.Item("dgvColLocation", RowIndex).Tag = 0
                        .dgvvReport.Item("dgvColLocation", RowIndex).value = ""
                    End If
                    If Frm.CmbCompany.SelectedIndex > -1 Then
                        .dgvvReport.Item("dgvColCompany", RowIndex).Tag = Arrcompany(Frm.CmbCompany.SelectedIndex)
                        .dgvvReport.Item("dgvColCompany", RowIndex).value = Frm.CmbCompany.Text
                    Else
                        .dgvvReport.Item("dgvColCompany", RowIndex).Tag = 0
                        .dgvvReport.Item("dgvColCompany", RowIndex).value = ""
                    End If
                    ' The hour and minute are zero-padded, so 9:05 is written as "09:05" after the
                    ' date part, and seconds are dropped.
                    .dgvvReport.Item("dgvColDate", RowIndex).value = Frm.DTPDate.Value.Date & " " & Format(Frm.DTPTime.Value.Hour, "#00") & ":" & Format(Frm.DTPTime.Value.Minute, "#00")
                    .dgvvReport.Item("dgvColCompPresent", RowIndex).value = Frm.TxtCPresent.Text
                    .dgvvReport.Item("dgvColAgent", RowIndex).value = Frm.TxtAgent.Text
                    .dgvvReport.Item("dgvColAgPresent", RowIndex).value = Frm.TxtAPresent.Text
                    .dgvvReport.Item("dgvColSubject", RowIndex).value = Frm.TxtSubject.Text
                    .dgvvReport.Item("dgvColSynopsis", RowIndex).value = Frm.TxtSynopsis.Text
                    .dgvvReport.Item("dgvColAction", RowIndex).value = Frm.TxtAction.Text
                    .dgvvReport.Item("dgvColConclusion", RowIndex).value = Frm.TxtConclusion.Text
                    .dgvvReport.Item("dgvColRecommendation", RowIndex).value = Frm.TxtRecommendation.Text
                End With
            End If
            Frm.Dispose()

        Catch ex As Exception
            ' Errors from the queries, the combo loading or the grid writes all end here as a
            ' message, so the caller never sees an exception.
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

End Class
