' Writes the rows of the exchange grid on mfrm to the CurrExchangeDetail table, one row at a time,
' through the caller's late-bound command object. A row with both currency tags set is inserted
' when it has no id yet and updated by id otherwise. A row that lacks a tag has its stored record
' deleted. In save-as mode, rows are inserted afresh (from the dSData copy where its RowStatus is
' 0) and no deletes run. Rows converting out of the default currency refresh CurrencyMaster rates,
' and ids queued in ArrDeletedRecord(1) are deleted last.
Imports System.Data.OleDb
Partial Public Class clsScheduler
    Public Function SaveExchangeDetail(ByVal Cmd As Object, Optional ByVal blnSaveAs As Boolean = False) As Boolean
        Dim i, lngExchangeId As Integer
        Dim blnSaved As Boolean = False
        Dim tstrSql As String
        Try
            SaveExchangeDetail = False
            With mfrm.dgvExchange
                For i = 0 To .Rows.count - 1
                    ' And binds tighter than Or, so in save-as mode every row takes this branch,
                    ' even one with missing tags. Appending "" turns an empty Tag into a string
                    ' that Val reads as 0.
                    If Val(.Item("dgvColExFrom", i).Tag & "") > 0 And Val(.Item("dgvColExTo", i).Tag & "") > 0 Or blnSaveAs Then
                        ' An id of 0 or less marks a row never stored. Save-as always inserts, so
                        ' the copy gets new ids.
                        If Val(.Item("dgvColId", i).value & "") <= 0 Or blnSaveAs Then
                            lngExchangeId = 0
                            blnSaved = False
                            If Not dSData.Tables("dgvExchange") Is Nothing Then
                                ' The dataset row is read by the same index i as the grid row, so
                                ' both are taken to share row order.
                                If dSData.Tables("dgvExchange").Rows.Count > i And blnSaveAs Then
                                    If dSData.Tables("dgvExchange").Rows(i).Item("RowStatus") = 0 Then
                                        lngExchangeId = GetNewRecordId(Cmd, "CurrExchangeDetail", "Ex_Id")
                                        ' Amounts get two decimals and no digit grouping, so
                                        ' 1234.5 becomes '1234.50' and no thousands separator
                                        ' enters the SQL text. Dates use the application culture's
                                        ' short date pattern.
                                        tstrSql = "Insert into CurrExchangeDetail (Ex_Id,Ex_SchId,Ex_Date,Ex_SCurrId,Ex_SAmt,Ex_DCurrId,Ex_DAmt,Ex_Remarks,ModifiedBy,ModifiedDate) values(" & lngExchangeId & "," & lngRecordId & ",'" & Format(CDate(dSData.Tables("dgvExchange").Rows(i).Item("dgvColDate")), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString) & "'," & Val(dSData.Tables("dgvExchange").Rows(i).Item("ExchFromId") & "") & ",'" & FormatNumber(dSData.Tables("dgvExchange").Rows(i).Item("dgvColFrAmount"), 2, , , False) & "'," & Val(dSData.Tables("dgvExchange").Rows(i).Item("ExchtoId") & "") & ",'" & FormatNumber(dSData.Tables("dgvExchange").Rows(i).Item("dgvColToAmount"), 2, , , False) & "',?,1,'" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                                        Cmd.CommandText = tstrSql
                                        Cmd.Parameters.Clear()
                                        ' OleDb fills ? placeholders by position, so this one
                                        ' value lands in Ex_Remarks whatever the @ name says.
                                        Cmd.Parameters.AddWithValue("@Ex_Remarks", Trim(dSData.Tables("dgvExchange").Rows(i).Item("dgvColRemark") & ""))
                                        Cmd.ExecuteNonQuery()
                                        Cmd.Parameters.Clear()
                                        blnSaved = True
                                    End If
                                End If
                            End If
                            'As new record added
                            If Not blnSaved And (Val(.Item("dgvColExFrom", i).Tag & "") > 0 And Val(.Item("dgvColExTo", i).Tag & "") > 0) Then
                                lngExchangeId = GetNewRecordId(Cmd, "CurrExchangeDetail", "Ex_Id")
                                tstrSql = "Insert into CurrExchangeDetail (Ex_Id,Ex_SchId,Ex_Date,Ex_SCurrId,Ex_SAmt,Ex_DCurrId,Ex_DAmt,Ex_Remarks,ModifiedBy,ModifiedDate) values(" & lngExchangeId & "," & lngRecordId & ",'" & Format(CDate(.Item("dgvColDate", i).Value), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString) & "'," & Val(.Item("dgvColExFrom", i).Tag & "") & ",'" & FormatNumber(.Item("dgvColFrAmount", i).Value, 2, , , False) & "'," & Val(.Item("dgvColExTo", i).Tag & "") & ",'" & FormatNumber(.Item("dgvColToAmount", i).Value, 2, , , False) & "',?,1,'" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                                Cmd.CommandText = tstrSql
                                Cmd.Parameters.Clear()
                                Cmd.Parameters.AddWithValue("@Ex_Remarks", Trim(.Item("dgvColRemark", i).Value & ""))
                                Cmd.ExecuteNonQuery()
                                Cmd.Parameters.Clear()
                            End If
                        Else
                            ' Only the date part of the cell is kept. The row is matched by the id
                            ' already shown in the grid.
                            tstrSql = "update CurrExchangeDetail set Ex_SCurrId=" & Val(.Item("dgvColExFrom", i).Tag & "") & ",Ex_Date='" & Format(CDate(.Item("dgvColDate", i).value).Date, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString) & "',Ex_SAmt='" & FormatNumber(.Item("dgvColFrAmount", i).Value & "", 2, , , False) & "',Ex_DCurrId=" & Val(.Item("dgvColExTo", i).Tag & "") & ",Ex_DAmt='" & FormatNumber(.Item("dgvColToAmount", i).Value & "", 2, , , False) & "',Ex_Remarks=?,ModifiedBy=1,ModifiedDate='" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "' where Ex_Id=" & Val(.Item("dgvColId", i).Value & "")
                            Cmd.CommandText = tstrSql
                            Cmd.Parameters.Clear()
                            Cmd.Parameters.AddWithValue("@Ex_Remarks", Trim(.Item("dgvColRemark", i).Value & ""))
                            Cmd.ExecuteNonQuery()
                            ' Clearing parameters here keeps the rate update and delete
                            ' statements, which reuse Cmd, free of a stale remark value.
                            Cmd.Parameters.Clear()
                        End If
                        ' Writing the new id back makes a second save update the row instead of
                        ' inserting it again. If no insert ran, 0 is stored.
                        If Val(.Item("dgvColId", i).Value & "") = 0 Then .Item("dgvColId", i).Value = lngExchangeId
                        If Val(.Item("dgvColExFrom", i).Tag & "") = gDefltCurrId And Not Val(.Item("dgvColExTo", i).Tag & "") = gDefltCurrId Then
                            ' The rate is the target amount per source amount, rounded to four
                            ' places. For example, 100 converted to 8250 stores 82.5.
                            tstrSql = "Update CurrencyMaster set Curr_Rate='" & Math.Round(FormatNumber(.Item("dgvColToAmount", i).Value, 4, , , False) / FormatNumber(.Item("dgvColFrAmount", i).Value, 4, , , False), 4) & "' where Curr_Id=" & Val(.Item("dgvColExTo", i).Tag)
                            Cmd.CommandText = tstrSql : Cmd.ExecuteNonQuery()
                        End If
                    Else
                        ' The row has lost a currency, so its stored record is dropped. The id is
                        ' blanked so the row would be inserted again once both tags are set.
                        If Val(.Item("dgvColId", i).Value & "") > 0 And Not blnSaveAs Then
                            'Delete exchange information
                            tstrSql = "delete from CurrExchangeDetail where Ex_Id=" & Val(.Item("dgvColId", i).Value & "")
                            Cmd.CommandText = tstrSql : Cmd.ExecuteNonQuery()
                            .Item("dgvColId", i).Value = ""
                        End If
                    End If
                Next
                ' ArrDeletedRecord(1) holds a comma-separated id list. A trailing comma is
                ' trimmed, so "5,9," becomes in(5,9).
                If Not ArrDeletedRecord(1) = "" And Not blnSaveAs Then
                    tstrSql = Trim(ArrDeletedRecord(1))
                    If Right(tstrSql, 1) = "," Then tstrSql = Left(tstrSql, Len(tstrSql) - 1)
                    tstrSql = "delete from CurrExchangeDetail where Ex_Id in(" & tstrSql & ")"
                    Cmd.CommandText = tstrSql : Cmd.ExecuteNonQuery()
                End If
            End With
            SaveExchangeDetail = True
        Catch ex As Exception
            ' Statements already executed on Cmd before the error are not undone here.
            ShowMessage(Err.Description, "Warning")
            SaveExchangeDetail = False
        End Try
    End Function
End Class
