Imports System.Data.OleDb

Partial Public Class clsScheduler

    ''' <summary>
    ''' Saves the payment rows of the form's dgvAdvance grid to RecPayDetail under lngRecordId,
    ''' running each insert, update or delete through the passed command object and then deleting
    ''' any ids queued in ArrDeletedRecord(0). In save-as mode every qualifying row is inserted with
    ''' a new RP_Id and no deletes run, so the rows are copied rather than moved. The function
    ''' returns True only when every statement runs; any exception shows a warning and returns
    ''' False.
    ''' </summary>
    Public Function SavePaymentDetail(ByVal Cmd As Object, ByVal Optional blnSaveAs As Boolean = False) As Boolean
        Dim editId As Integer, blnFlag As Boolean = False
        Dim intListCount As Integer
        Dim strSQL As String

        Try
            SavePaymentDetail = False

            With mfrm.dgvAdvance
                For intListCount = 0 To .Rows.Count - 1
                    ' A row is saved only when its amount is numeric, or in save-as mode;
                    ' otherwise an existing id for that row is deleted in the Else branch.
                    If (IsNumeric(.item("dgvColAmount", intListCount).value & "") Or (blnSaveAs = True)) Then
                        ' The payment mode is read from the cell Tag, not its displayed value; a
                        ' Tag of zero or blank sends the row to the delete branch.
                        If (Val(.item("dgvColMode", intListCount).Tag & "") > 0 Or (blnSaveAs = True)) Then
                            ' An id of zero or less marks a new row. Save-as forces this insert
                            ' path even for rows that already have ids, so the copy receives fresh
                            ' RP_Id values.
                            If ((Val(.item("dgvColId", intListCount).value & "") <= 0) Or (blnSaveAs = True)) Then
                                editId = 0
                                blnFlag = False
                                If Not dSData.Tables("dgvAdvance") Is Nothing Then
                                    ' In save-as mode, a dataset row at the same index with
                                    ' RowStatus 0 is inserted from the dataset's columns instead
                                    ' of the grid. This relies on the dataset rows lining up with
                                    ' the grid rows by position.
                                    If dSData.Tables("dgvAdvance").Rows.Count > intListCount And blnSaveAs = True Then
                                        If dSData.Tables("dgvAdvance").Rows(intListCount).Item("RowStatus") = 0 Then
                                            editId = GetNewRecordId(Cmd, "RecPayDetail", "RP_Id")
                                            ' The amount is written with two decimals and no digit
                                            ' grouping, so 1234.5 becomes '1234.50'. Dates use the
                                            ' application culture's short patterns, and ModifiedBy
                                            ' is always 1.
                                            strSQL = "Insert into RecPayDetail (RP_Id,RP_SchId,RP_Date,RP_ModePrmId,RP_Amount,RP_CurrId,RP_Remarks,ModifiedBy,ModifiedDate) values(" & editId & "," & lngRecordId & ",'" & Format(CDate(dSData.Tables("dgvAdvance").Rows(intListCount).Item("dgvColDate")), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString) & "'," & Val(dSData.Tables("dgvAdvance").Rows(intListCount).Item("TransModeId") & "") & ",'" & FormatNumber(dSData.Tables("dgvAdvance").Rows(intListCount).Item("dgvColAmount"), 2, TriState.UseDefault, TriState.UseDefault, TriState.False) & "'," & Val(dSData.Tables("dgvAdvance").Rows(intListCount).Item("CurrencyId")) & ",'" & FormatString(dSData.Tables("dgvAdvance").Rows(intListCount).Item("dgvColRemark")) & "',1,'" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"

                                            Cmd.CommandText = strSQL
                                            Cmd.ExecuteNonQuery()

                                            ' Setting the flag stops the grid-based insert below
                                            ' from writing the same row a second time.
                                            blnFlag = True
                                        End If
                                    End If
                                End If

                                ' This is the fallback insert built from grid cells. In save-as
                                ' mode, a row with a blank or non-numeric amount reaches this
                                ' point but writes nothing.
                                If (blnFlag = False) And (IsNumeric(.item("dgvColAmount", intListCount).value & "") And Not (Trim(.item("dgvColAmount", intListCount).value & "") = "")) Then
                                    editId = GetNewRecordId(Cmd, "RecPayDetail", "RP_Id")
                                    strSQL = "Insert into RecPayDetail (RP_Id,RP_SchId,RP_Date,RP_ModePrmId,RP_Amount,RP_CurrId,RP_Remarks,ModifiedBy,ModifiedDate) values(" & editId & "," & lngRecordId & ",'" & Format(CDate(.item("dgvColDate", intListCount).value), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString) & "'," & Val(.item("dgvColMode", intListCount).Tag & "") & ",'" & FormatNumber(.item("dgvColAmount", intListCount).value, 2, TriState.UseDefault, TriState.UseDefault, TriState.False) & "'," & Val(.item("dgvColCurrency", intListCount).Tag) & ",'" & FormatString(.item("dgvColRemark", intListCount).value) & "',1,'" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"

                                    Cmd.CommandText = strSQL
                                    Cmd.ExecuteNonQuery()
                                End If
                            Else
                                ' The row already has an id and this is not save-as, so the stored
                                ' record is updated in place by RP_Id.
                                strSQL = "update RecPayDetail set RP_ModePrmId=" & Val(.item("dgvColMode", intListCount).Tag & "") & ",RP_Date='" & Format(CDate(.item("dgvColDate", intListCount).value), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString) & "',RP_Amount='" & FormatNumber(.item("dgvColAmount", intListCount).value, 2, TriState.UseDefault, TriState.UseDefault, TriState.False) & "',RP_CurrId=" & Val(.item("dgvColCurrency", intListCount).Tag & "") & ",RP_Remarks='" & FormatString(.item("dgvColRemark", intListCount).value) & "',ModifiedBy=1,ModifiedDate='" & Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "' where RP_Id=" & Val(.item("dgvColId", intListCount).value)

                                Cmd.CommandText = strSQL
                                Cmd.ExecuteNonQuery()
                            End If

                            ' Writing the new id back into the grid makes the next save update
                            ' this row instead of inserting it again. In save-as mode rows with
                            ' existing ids keep their old id in the grid.
                            If Val(.item("dgvColId", intListCount).value & "") = 0 Then
                                .item("dgvColId", intListCount).value = editId
                            End If
                        Else
                            ' A saved row whose mode has been cleared is deleted, and its id cell
                            ' is emptied so later saves treat it as new.
                            If Val(.item("dgvColId", intListCount).value & "") > 0 And blnSaveAs = False Then
                                strSQL = "delete from RecPayDetail where RP_Id=" & Val(.item("dgvColId", intListCount).value & "")
                                Cmd.CommandText = strSQL
                                Cmd.ExecuteNonQuery()
                                .item("dgvColId", intListCount).value = ""
                            End If
                        End If
                    Else
                        ' A saved row whose amount is no longer numeric is deleted in the same
                        ' way.
                        If Val(.item("dgvColId", intListCount).value & "") > 0 And blnSaveAs = False Then
                            strSQL = "delete from RecPayDetail where RP_Id=" & Val(.item("dgvColId", intListCount).value & "")
                            Cmd.CommandText = strSQL
                            Cmd.ExecuteNonQuery()
                            .item("dgvColId", intListCount).value = ""
                        End If
                    End If
                Next intListCount

                ' ArrDeletedRecord(0) holds comma-separated ids, which may end in a comma. For
                ' example, "4,7," is trimmed to "4,7" and becomes "in(4,7)".
                If Not (ArrDeletedRecord(0) = "") And (blnSaveAs = False) Then
                    strSQL = Trim(ArrDeletedRecord(0))
                    If Right(strSQL, 1) = "," Then strSQL = Left(strSQL, Len(strSQL) - 1)
                    strSQL = "delete from RecPayDetail where RP_Id in(" & strSQL & ")"

                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()
                End If

            End With

            SavePaymentDetail = True
        Catch ex As Exception
            ' The error is only reported here. Statements that already ran through Cmd before the
            ' failure are not undone inside this function.
            ShowMessage(Err.Description, "Warning")
            SavePaymentDetail = False
        End Try
    End Function

End Class
