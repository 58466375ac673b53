' Deletes the selected visit-report rows from the scheduler form's grid and from its dataset
' table, and moves the form between scheduler master records. DeleteVisitReport records the
' selected ids in the deleted-record tracker and then removes the rows one at a time. For each
' removed grid index it fixes the appointment links and hands the same index to DeletefromDataset.
' NavigateRecord offers to save pending changes, then queries the nearest Sch_Id before or after
' lngRecordId, loads that record and sets the Previous and Next buttons. PreviousRecord enables
' Previous and Find only when SchedulerMaster has at least one row.
Option Strict Off
Option Explicit On
Imports System.windows.forms
Partial Public Class clsScheduler
	
	'Form Reference
	
	'Record Id

	'A String Array To Track Deleted Record.

	'Data Adapter Ans Dataset
	
    Private Function DeleteVisitReport(ByVal blnConfirm As Boolean) As Boolean
        Dim intRow, irow As Integer
        Dim strVRIds As String
        strVRIds = ""

        ' The result is False only when no row is selected; a cancelled confirmation or a finished
        ' deletion both return True.
        DeleteVisitReport = True
        'Check First to see whether we have some row selected or not.
        With mfrm.dgvVReport
            ' Builds a comma-terminated id list, for example "12,15," when the rows with ids 12
            ' and 15 are selected; Val turns a blank or non-numeric id into 0.
            For intRow = 0 To .Rows.count - 1
                If Not .Rows(intRow).IsNewRow Then
                    If IsRowSelected(mfrm.dgvVReport, intRow) = True Then
                        strVRIds = strVRIds & Val(.Item("dgvColId", intRow).Value & "") & ","
                    End If
                End If
            Next
            If strVRIds <> "" Then

                If blnConfirm = True Then
                    ' A Cancel answer leaves every row in place and skips the tracker update.
                    If ModCommon.ShowMessage("Are you sure you want to delete the selected visit report?", "YesNo") = DialogResult.Cancel Then
                        DeleteVisitReport = True
                        Exit Function
                    End If

                End If
                ' Slot 6 of the tracker accumulates ids across calls, and it is appended before
                ' any grid row is removed.
                ArrDeletedRecord(6) = ArrDeletedRecord(6) & strVRIds
                intRow = 0
                ' The row count is read again on each pass because every removal shrinks the grid.
                Do While intRow < .Rows.count

                    If Not .Rows(intRow).IsNewRow And IsRowSelected(mfrm.dgvVReport, intRow) = True Then
                        If Not blnDataChange = True Then

                            DataChange = True
                        End If
                        ' After RemoveAt, the following row slides into intRow. The appointment
                        ' tag fix and the dataset removal below both work from this same index.
                        .Rows.RemoveAt(intRow)
                        For irow = 0 To mfrm.dgvAppointment.rows.count - 1
                            If Not mfrm.dgvAppointment.Item("dgvColButton", irow).Tag Is Nothing Then


                                ' Appointment tags hold the grid index of their linked visit
                                ' report, so links to the index just removed are cleared and higher indexes shift down.
                                If Val(mfrm.dgvAppointment.Item("dgvColButton", irow).Tag & "") = intRow Then
                                    mfrm.dgvAppointment.Item("dgvColButton", irow).Tag = Nothing
                                ElseIf Val(mfrm.dgvAppointment.Item("dgvColButton", irow).Tag & "") > intRow Then
                                    mfrm.dgvAppointment.Item("dgvColButton", irow).Tag = Val(mfrm.dgvAppointment.Item("dgvColButton", irow).Tag & "") - 1
                                End If
                            End If

                        Next
                        ' Removing by position relies on the dataset table's rows lining up with
                        ' the grid rows in the same order.
                        DeletefromDataset("dgvVReport", intRow)


                        ' Stepping back one re-checks the previous, unselected row before the loop
                        ' moves on. At index 0 the index stays put, so the row that slid into
                        ' index 0 is checked next.
                        If intRow > 0 Then intRow = intRow - 1
                    Else
                        intRow = intRow + 1
                    End If
                    If intRow < 0 Then Exit Do
                Loop
                DataChange = True
            Else
                DeleteVisitReport = False
            End If
        End With
    End Function

    Private Sub DeletefromDataset(ByVal TableName As String, ByVal RowIndex As Integer)
        Try
            ' A missing table or an index past the end leaves the dataset unchanged. Any exception
            ' is swallowed, so the grid deletion carries on regardless.
            If Not dSData.Tables.Item(TableName) Is Nothing Then
                If dSData.Tables.Item(TableName).Rows.Count > RowIndex Then
                    dSData.Tables(TableName).Rows.RemoveAt(RowIndex)
                End If
            End If
        Catch ex As System.Exception

        End Try
    End Sub

    Public Function NavigateRecord(ByVal pMode As String) As Boolean
        Dim strSql As String = Nothing
        Dim myTable As DataTable = Nothing
        Dim intCount As Integer
        Try
            If blnDataChange = True Then
                ' An OK answer saves first, and a failed save exits with the default False. Any
                ' other answer navigates without saving.
                If ModCommon.ShowMessage("Do yo want to save the changes you have made? ", "YesNo") = DialogResult.OK Then
                    If SaveTransaction(False, False) = False Then Exit Function
                End If
            End If
            ' Runs at most two passes; when a row is found, setting intCountLoop to 4 ends the
            ' loop after the current pass.
            For intCountLoop As Integer = 0 To 1
                Select Case pMode
                    Case mfrm.tsbPrevious.Name
                        If lngRecordId > 0 Then
                            ' Top 2 is fetched so the row count can tell whether another record
                            ' lies beyond the target. For example, at Sch_Id 10 with earlier ids 9
                            ' and 7, the query returns 9 then 7, and the form moves to 9.
                            strSql = "select Top 2 Sch_Id from SchedulerMaster where Sch_Id<" & lngRecordId & " Order By Sch_Id DESC"
                        Else
                            ' With no current record (lngRecordId of 0), Previous starts from the
                            ' highest id and Next starts from the lowest.
                            strSql = "select Top 2 Sch_Id from SchedulerMaster Order By Sch_Id  DESC "
                        End If
                    Case mfrm.tsbNext.Name
                        If lngRecordId > 0 Then
                            strSql = "select Top 2 Sch_Id from SchedulerMaster where Sch_Id>" & lngRecordId & " Order By Sch_Id"
                        Else
                            strSql = "select Top 2 Sch_Id from SchedulerMaster Order By Sch_Id ASC "
                        End If
                End Select

                'Execute The Query Here.
                intCount = 0
                myTable = New DataTable
                DAAdapter = New OleDb.OleDbDataAdapter(strSql, AccessConn)
                DAAdapter.Fill(myTable)
                DAAdapter.Dispose()

                If myTable.Rows.Count > 0 Then
                    'Clear The Controls First
                    ClearControls()

                    'Re-enable the Buttons And Toolbar Menus.
                    ModCommon.EnableButtons(mfrm, gFind)

                    'Reset The Recid Here.
                    lngRecordId = 0
                    ' The first row holds the nearest id in the requested direction.
                    lngRecordId = myTable.Rows(0).Item("Sch_Id")
                    intCount = myTable.Rows.Count

                    If lngRecordId > 0 Then
                        'Display All Records From All The Tables Here.
                        AssignControlls()

                    End If
                    intCountLoop = 4

                End If

                myTable.Dispose()
                myTable = Nothing

                ' If the first pass finds nothing and lngLastSchId is positive, Next clears the
                ' form, resets lngLastSchId and stops. Previous increments lngLastSchId and runs
                ' the second pass.
                If intCountLoop = 0 And lngLastSchId > 0 Then
                    If pMode = mfrm.tsbNext.Name Then
                        ClearControls()
                        lngLastSchId = 0
                        Exit For
                    Else
                        lngLastSchId += 1
                    End If
                End If
            Next

            ' When Previous returns fewer than two rows, there is no record earlier than the one
            ' now shown, so Previous is disabled. Next disables itself only when it returns no row
            ' at all.
            If intCount < 2 And pMode = mfrm.tsbprevious.Name Then
                mfrm.ButtonStatus("tsbPrevious") = False
                mfrm.ButtonStatus("tsbNext") = True


            ElseIf intCount < 1 And pMode = mfrm.tsbNext.Name Then

                mfrm.ButtonStatus("tsbPrevious") = True
                mfrm.ButtonStatus("tsbNext") = False



            End If
            ' Reached only when no exception occurred and no save failed.
            NavigateRecord = True
        Catch exp As Exception
            'Shows The error message And exit.
            ModCommon.ShowMessage(exp.Message, "Warning")
            Exit Function
        Finally
            If Not myTable Is Nothing Then myTable.Dispose()
        End Try
    End Function

    Public Function PreviousRecord()
        Dim strSql As String = Nothing
        Dim myTable As DataTable = Nothing

        Try
           
            ' The query only tests whether the table has any row at all.
            strSql = "select top 1 '*' from SchedulerMaster "

            'Execute The Query Here.
            myTable = New DataTable
            DAAdapter = New OleDb.OleDbDataAdapter(strSql, AccessConn)
            DAAdapter.Fill(myTable)
            DAAdapter.Dispose()

            ' With an empty table there is nothing to step back to or find, so both buttons are
            ' disabled.
            If myTable.Rows.Count <= 0 Then
                mfrm.ButtonStatus("tsbPrevious") = False
                mfrm.ButtonStatus("tsbFind") = False
            Else
                mfrm.ButtonStatus("tsbPrevious") = True
                mfrm.ButtonStatus("tsbFind") = True
            End If

            myTable.Dispose()
            myTable = Nothing


        Catch exp As Exception
            'Shows The error message And exit.
            ModCommon.ShowMessage(exp.Message, "Warning")

        Finally
            If Not myTable Is Nothing Then myTable.Dispose()

        End Try
    End Function
End Class
