' Deletes either the rows selected in the schedule form's current detail tab or the whole current
' schedule with all its detail rows. DeleteRecord first offers the deletion to
' DeleteSelectedTrransaction, which picks a per-tab routine by the selected tab index. Only when
' that reports no selection does DeleteRecord go on to remove the schedule from the database. The
' flight, hotel and appointment routines run no SQL: they add the ids of selected grid rows to
' ArrDeletedRecord, remove those rows from the grid and set DataChange.
Imports System.Data.OleDb

Partial Public Class clsScheduler
    ''' <summary>
    ''' pSchedule 1 skips the tab-row attempt, and 2 skips the schedule deletion and lands in the
    ''' "No Records Found!" branch. Any other value, including the default 0, tries both in that
    ''' order.
    ''' </summary>
    Public Sub DeleteRecord(Optional ByVal pSchedule As Int32 = 0)
        Dim cmdUpdate As OleDbCommand = Nothing
        Try
            If pSchedule <> 1 Then
                ' True means rows were selected in the current tab, even if the user then
                ' cancelled the prompt, so the schedule itself is left alone.
                If DeleteSelectedTrransaction() = True Then Exit Sub
            End If
            ' The Else branch below is reached whenever pSchedule is 2 or no current record id is
            ' loaded.
            If pSchedule <> 2 And lngRecordId > 0 Then
                If ModCommon.ShowMessage("Are you sure you want to delete the current schedule?", "YesNo") = Windows.Forms.DialogResult.OK Then
                    cmdUpdate = New OleDbCommand
                    cmdUpdate.Connection = AccessConn
                    cmdUpdate.CommandType = CommandType.Text
                    ' One positional parameter serves every statement below, since each has
                    ' exactly one ? placeholder bound to the schedule id.
                    cmdUpdate.Parameters.AddWithValue("?", lngRecordId)
                    ' Detail tables are cleared before SchedulerMaster, so no detail row outlives
                    ' its master row. No transaction wraps the nine statements, so an exception
                    ' partway leaves the earlier deletions in place, and the Catch shows it as a
                    ' warning.
                    cmdUpdate.CommandText = "delete  from CustomerList where ScC_SchId=?"
                    cmdUpdate.ExecuteNonQuery()
                    cmdUpdate.CommandText = "delete  from VisitReport where SchV_SchId=?"
                    cmdUpdate.ExecuteNonQuery()
                    cmdUpdate.CommandText = "delete  from CurrExchangeDetail where Ex_SchId=?"
                    cmdUpdate.ExecuteNonQuery()
                    cmdUpdate.CommandText = "delete  from RecPayDetail where RP_SchId=?"
                    cmdUpdate.ExecuteNonQuery()
                    cmdUpdate.CommandText = "delete  from ExpenceDetail where ExpD_SchId=?"
                    cmdUpdate.ExecuteNonQuery()
                    cmdUpdate.CommandText = "delete  from AppointmentDetail where SchA_SchId=?"
                    cmdUpdate.ExecuteNonQuery()
                    cmdUpdate.CommandText = "delete  from HotelDetail where SchH_SchId=?"
                    cmdUpdate.ExecuteNonQuery()
                    cmdUpdate.CommandText = "delete  from FlightDetail where SchF_SchId=?"
                    cmdUpdate.ExecuteNonQuery()
                    cmdUpdate.CommandText = "delete  from SchedulerMaster where Sch_Id=?"
                    cmdUpdate.ExecuteNonQuery()
                    NavigateRecord(mfrm.tsbNext.Name)
                    PreviousRecord()
                End If
            Else
                MsgBox("No Records Found!")
            End If
        Catch ex As Exception
            ModCommon.ShowMessage(ex.Message, "Warning")
        Finally
            cmdUpdate = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Tab indices 0 to 6 map to the payment, exchange, expense, flight, hotel, appointment and
    ''' visit-report routines. Any other index matches no Case and returns False by default, so
    ''' DeleteRecord goes on to the schedule. pNoMessage is inverted to become the routines' confirm
    ''' flag.
    ''' </summary>
    Public Function DeleteSelectedTrransaction(Optional ByVal pNoMessage As Boolean = False) As Boolean
        Select Case mfrm.TCSchedule.SelectedIndex
            Case 0
                Return DeletePaymentDetail(Not pNoMessage)
            Case 1
                Return DeleteExchangeDetail(Not pNoMessage)
            Case 2
                Return DeleteExpenseDetail(Not pNoMessage)
            Case 3
                Return DeleteFlightDetail(Not pNoMessage)
            Case 4
                Return DeleteHotelDetail(Not pNoMessage)
            Case 5
                Return DeleteAppointmentDetail(Not pNoMessage)
            Case 6
                Return DeleteVisitReport(Not pNoMessage)
        End Select
    End Function

    ''' <summary>
    ''' Returns False only when no non-new row is selected. It returns True both after deleting and
    ''' when the user cancels the prompt.
    ''' </summary>
    Private Function DeleteFlightDetail(ByVal blnConfirm As Boolean) As Boolean
        Dim intLoop As Integer
        Dim strId As String = ""
        DeleteFlightDetail = True
        With mfrm.dgvFlight
            For intLoop = 0 To .Rows.count - 1
                If Not mfrm.dgvFlight.Rows(intLoop).IsNewRow Then
                    If IsRowSelected(mfrm.dgvFlight, intLoop) Then
                        ' Builds a comma-terminated id list, so selected rows with ids 15 and 22
                        ' give "15,22,". Appending "" before Val turns a null cell into 0.
                        strId = strId & Val(.Item("dgvColId", intLoop).Value & "") & ","
                    End If
                End If
            Next intLoop
            If strId <> "" Then
                If blnConfirm Then
                    If ModCommon.ShowMessage("Are you sure you want to delete the selected flight details?", "YesNo") = Windows.Forms.DialogResult.Cancel Then
                        DeleteFlightDetail = True
                        Exit Function
                    End If
                End If

                ' Slot 3 collects flight ids, matching this tab's index. Ids are appended across
                ' calls rather than replacing earlier ones.
                ArrDeletedRecord(3) = ArrDeletedRecord(3) & strId
                intLoop = 0
                ' The row count is re-read on each pass because rows are removed in place. After a
                ' removal, the next row shifts into intLoop; the step back then rechecks the
                ' previous row, and at index 0 the index stays put. For example, with rows A and B
                ' selected and C not: A is removed at 0, B is removed at 0, then C fails the test,
                ' intLoop becomes 1 and the loop ends.
                Do While intLoop < .Rows.Count
                    If Not mfrm.dgvFlight.Rows(intLoop).IsNewRow() And IsRowSelected(mfrm.dgvFlight, intLoop) Then
                        If blnDataChange = False Then DataChange = True
                        .Rows.RemoveAt(intLoop)
                        ' DeletefromDataset receives the same index the grid row had before it was
                        ' removed.
                        DeletefromDataset("dgvFlight", intLoop)
                        If intLoop > 0 Then intLoop = intLoop - 1
                    Else
                        intLoop = intLoop + 1
                    End If
                    If intLoop < 0 Then Exit Do
                Loop
                DataChange = True
            Else
                DeleteFlightDetail = False
            End If
        End With
    End Function

    ''' <summary>
    ''' Follows the same pattern as DeleteFlightDetail for the hotel grid, recording ids in slot 4,
    ''' which matches the hotel tab index.
    ''' </summary>
    Private Function DeleteHotelDetail(ByVal blnConfirm As Boolean) As Boolean
        Dim intLoop As Integer
        Dim strId As String = ""
        DeleteHotelDetail = True
        With mfrm.dgvHotel
            For intLoop = 0 To .Rows.count - 1
                If Not mfrm.dgvHotel.Rows(intLoop).IsNewRow Then
                    If IsRowSelected(mfrm.dgvHotel, intLoop) Then
                        strId = strId & Val(.Item("dgvColId", intLoop).Value & "") & ","
                    End If
                End If
            Next intLoop
            If strId <> "" Then
                If blnConfirm Then
                    If ModCommon.ShowMessage("Are you sure you want to delete the selected hotel details?", "YesNo") = Windows.Forms.DialogResult.Cancel Then
                        DeleteHotelDetail = True
                        Exit Function
                    End If
                End If
                ArrDeletedRecord(4) = ArrDeletedRecord(4) & strId
                intLoop = 0
                Do While intLoop < .Rows.count
                    If Not mfrm.dgvHotel.Rows(intLoop).IsNewRow() And IsRowSelected(mfrm.dgvHotel, intLoop) Then
                        If blnDataChange = False Then DataChange = True
                        .Rows.RemoveAt(intLoop)
                        DeletefromDataset("dgvHotel", intLoop)
                        If intLoop > 0 Then intLoop = intLoop - 1
                    Else
                        intLoop = intLoop + 1
                    End If
                    If intLoop < 0 Then Exit Do
                Loop
                DataChange = True
            Else
                DeleteHotelDetail = False
            End If
        End With
    End Function

    ''' <summary>
    ''' Follows the same pattern for the appointment grid with slot 5. Here DataChange is set once
    ''' before the loop instead of on each removed row.
    ''' </summary>
    Private Function DeleteAppointmentDetail(ByVal blnConfirm As Boolean) As Boolean
        Dim intLoop As Integer
        Dim strId As String = ""
        DeleteAppointmentDetail = True
        With mfrm.dgvAppointment
            For intLoop = 0 To .Rows.count - 1
                If Not mfrm.dgvAppointment.Rows(intLoop).IsNewRow Then
                    If IsRowSelected(mfrm.dgvAppointment, intLoop) Then
                        strId = strId & Val(.Item("dgvColId", intLoop).Value & "") & ","
                    End If
                End If
            Next intLoop
            If strId <> "" Then
                If blnConfirm Then
                    If ModCommon.ShowMessage("Are you sure you want to delete the selected appointments?", "YesNo") = Windows.Forms.DialogResult.Cancel Then
                        DeleteAppointmentDetail = True
                        Exit Function
                    End If
                End If

                ArrDeletedRecord(5) = ArrDeletedRecord(5) & strId
                If blnDataChange = False Then DataChange = True

                intLoop = 0
                Do While intLoop < .Rows.count
                    If Not mfrm.dgvAppointment.Rows(intLoop).IsNewRow() And IsRowSelected(mfrm.dgvAppointment, intLoop) Then
                        .Rows.RemoveAt(intLoop)
                        DeletefromDataset("dgvAppointment", intLoop)
                        If intLoop > 0 Then intLoop = intLoop - 1
                    Else
                        intLoop = intLoop + 1
                    End If
                    If intLoop < 0 Then Exit Do
                Loop
                DataChange = True
            Else
                DeleteAppointmentDetail = False
            End If
        End With
    End Function

End Class
