' Imports the schedules listed in the grid frm.DGV2 from the dsImport "Schedules" table into the
' Access table SchedulerMaster over AccessConn, together with any expense, advance,
' currency-exchange and appointment detail rows chosen for each. Validate runs first, and only if
' it passes is a transaction opened. Then each grid row not marked SKIP becomes an insert under a
' newly generated id or an update of the id held in its name cell's Tag. One OleDbCommand carries
' the connection and transaction through Validate, GetNewRecordId, CurrencyMaster and the detail
' importers, so all their writes commit or roll back together.
Imports System.Data.OleDb
Partial Public Class clsImport

#Region " Variables "
#End Region

#Region " Schedule Master "
    Function ScheduleMaster() As Boolean

        ' Shared with every helper call below, so their statements run inside the same transaction
        ' once it is set.
        Dim sCommand As OleDbCommand = Nothing

        Dim dv As DataView = Nothing 'Holds Data in DataView
        Dim rw As Integer 'For Row loop Count
        Dim intEId As Integer 'To hold id of records
        Dim strQuery As String 'To hold query to execute in access file
        Dim intCount As Integer 'Holds No. of Records Inserted
        Try
            sCommand = New OleDbCommand
            sCommand.Connection = AccessConn
            sCommand.CommandType = CommandType.Text

            ' The function stays False unless validation passes and every row is processed without
            ' an exception or a failed detail import.
            ScheduleMaster = False : intCount = 0

            ' When validation fails, no transaction has been started, nothing is written, and
            ' False is returned.
            If Validate(sCommand) Then
                ' Every row is written in one transaction, so a failure leaves the data as it was.
                sCommand.Transaction = AccessConn.BeginTransaction()
                For rw = 0 To frm.DGV2.Rows.Count - 1
                    ' The action is trimmed and upper-cased, so "skip" or " Skip " also passes the
                    ' row over, and such rows are not counted.
                    If Trim(frm.DGV2.Item("dgvAction", rw).Value.ToString.ToUpper() & "") <> "SKIP" Then
                        ' The filter is built from the grid id, so id 7 gives " Sch_Id=7". Only
                        ' current rows of the source table are searched.
                        dv = New DataView(dsImport.Tables("Schedules"), " Sch_Id=" & frm.DGV2.Item("dgvId", rw).Value, "", DataViewRowState.CurrentRows)
                        ' A grid row with no matching source row is passed over without a message
                        ' and is not counted.
                        If dv.Count > 0 Then
                            ' Any action other than SKIP or CREATE NEW takes the update path.
                            If Trim(frm.DGV2.Item("dgvAction", rw).Value.ToString.ToUpper() & "") = "CREATE NEW" Then
                                intEId = GetNewRecordId(sCommand, "SchedulerMaster", "Sch_Id")
                                ' OleDb binds "?" placeholders by position, so Sch_Name must be
                                ' added before Sch_Narration. The dates are cut to their date part
                                ' and written into the text as literals.
                                strQuery = "Insert into SchedulerMaster (Sch_Id,Sch_Name,Sch_From,Sch_To,Sch_EmpId,Sch_Narration,Sch_BCurrId,ModifiedBy,ModifiedDate) values(" & _
                                            intEId & ",?,'" & _
                                            CDate(dv(0)("Sch_From")).Date & "','" & _
                                            CDate(dv(0)("Sch_To")).Date & "'," & _
                                            intEmpId & ","
                                ' CurrencyMaster's result becomes the base currency id.
                                ' ModifiedDate is the current time in the application culture's
                                ' short date and short time patterns.
                                strQuery &= "?," & CurrencyMaster(sCommand, dv(0)("Curr_Name")) & "," & _
                                            "1,'" & Format(Now, _
                                           My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                                           My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                                sCommand.CommandText = strQuery
                                ' Cleared first, so parameters left by earlier statements on this
                                ' shared command cannot shift the placeholder positions.
                                sCommand.Parameters.Clear()
                                sCommand.Parameters.AddWithValue("@Sch_Name", Trim(frm.DGV2.Item("dgvSname", rw).Value))
                                sCommand.Parameters.AddWithValue("@Sch_Narration", dv(0)("Sch_Narration") & "")
                                sCommand.ExecuteNonQuery()
                                sCommand.Parameters.Clear()
                                strQuery = ""
                            Else
                                'Update the Record
                                intEId = Val(frm.DGV2.Item("dgvSname", rw).Tag & "")
                                strQuery = "update SchedulerMaster set Sch_Name=?," & _
                                           "Sch_From='" & CDate(dv(0)("Sch_From")).Date & "'," & _
                                           "Sch_To='" & CDate(dv(0)("Sch_To")).Date & "'," & _
                                           "Sch_EmpId=" & intEmpId & ","
                                strQuery &= "Sch_Narration=?," & _
                                            "Sch_BCurrId= " & CurrencyMaster(sCommand, dv(0)("Curr_Name")) & "," & _
                                            "ModifiedBy=1,ModifiedDate='" & Format(Now, _
                                            My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                                            My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "'" & _
                                            " where Sch_Id=" & intEId

                                sCommand.CommandText = strQuery
                                sCommand.Parameters.Clear()
                                sCommand.Parameters.AddWithValue("@Sch_Name", Trim(frm.DGV2.Item("dgvSname", rw).Value))
                                sCommand.Parameters.AddWithValue("@Sch_Narration", dv(0)("Sch_Narration") & "")
                                sCommand.ExecuteNonQuery()
                                sCommand.Parameters.Clear()

                                ' For an update, each selected kind of detail row is deleted
                                ' before being imported again below, so a re-import replaces those
                                ' rows instead of adding copies.
                                If frm.DGV2.Item("dgvExpense", rw).Value Then
                                    strQuery = "Delete from ExpenceDetail where ExpD_SchId=" & intEId
                                    sCommand.CommandText = strQuery
                                    sCommand.ExecuteNonQuery()
                                End If

                                If frm.DGV2.Item("dgvAdvance", rw).Value Then
                                    strQuery = "Delete from RecPayDetail where RP_SchId=" & intEId
                                    sCommand.CommandText = strQuery
                                    sCommand.ExecuteNonQuery()
                                End If

                                If frm.DGV2.Item("dgvExchange", rw).Value Then
                                    strQuery = "Delete from CurrExchangeDetail where EX_SchId=" & intEId
                                    sCommand.CommandText = strQuery
                                    sCommand.ExecuteNonQuery()
                                End If

                                If frm.DGV2.Item("dgvAppointment", rw).Value Then
                                    strQuery = "Delete from AppointmentDetail where SchA_Schid=" & intEId
                                    sCommand.CommandText = strQuery
                                    sCommand.ExecuteNonQuery()
                                End If
                            End If
                            ' Child rows are looked up by the imported id and written under the
                            ' local id intEId. For a new schedule, intEId is the id just
                            ' generated. One that fails has shown its message, and the import stops.
                            If frm.DGV2.Item("dgvExpense", rw).Value AndAlso Not Expense(sCommand, frm.DGV2.Item("dgvId", rw).Value, intEId) Then Exit Try
                            ' The detail imports run in this fixed order, and each runs only when
                            ' its grid cell is checked. The first one that fails stops the rest.
                            If frm.DGV2.Item("dgvAdvance", rw).Value AndAlso Not Advance(sCommand, frm.DGV2.Item("dgvId", rw).Value, intEId) Then Exit Try
                            If frm.DGV2.Item("dgvExchange", rw).Value AndAlso Not ExchangeCurrency(sCommand, frm.DGV2.Item("dgvId", rw).Value, intEId) Then Exit Try
                            If frm.DGV2.Item("dgvAppointment", rw).Value AndAlso Not Appointments(sCommand, frm.DGV2.Item("dgvId", rw).Value, intEId) Then Exit Try
                            ' Counts only schedules whose row and selected details were all
                            ' written, so the message reports written schedules, not grid rows.
                            intCount = intCount + 1
                        End If
                    End If
                Next
                ' Commits only after every row has gone through. The success message and the True
                ' result follow the commit.
                sCommand.Transaction.Commit()
                MsgBox(intCount & " Schedule(s) imported successfully.")
                ScheduleMaster = True
            End If

        Catch ex As Exception
            ' On any error the message is shown and False is returned. Rows written before the
            ' error are undone below.
            MsgBox(ex.Message)
        Finally
            ' Rolls back on both an exception and an early exit from a failed detail import. After
            ' a commit the result is True, and when validation failed no transaction exists, so
            ' neither case reaches Rollback.
            If Not ScheduleMaster AndAlso sCommand IsNot Nothing AndAlso sCommand.Transaction IsNot Nothing Then sCommand.Transaction.Rollback()
            ' Disposes the DataView of the last processed row.
            If Not dv Is Nothing Then dv.Dispose() : dv = Nothing

        End Try

    End Function
#End Region


End Class
