' Writes the rows of the expense grid on mfrm to the ExpenceDetail table through one shared
' command object. SaveExpenceDetail walks the grid rows in order and, for each one, updates,
' inserts or deletes a record. After the loop it deletes any ids queued in ArrDeletedRecord(2).
' Each insert and update sends its description and remark through ExecuteExpenceText as named
' parameters, and the other values are written into the SQL text. In save-as mode every grid row
' is written as a new record tied to lngRecordId, partly from the rows of the dSData table, and
' nothing is updated or deleted.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class clsScheduler
    ''' <summary>
    ''' Returns True only if every statement ran. Statements already executed before an exception
    ''' are not undone in this method. Cmd is late bound, so it must expose CommandText, Parameters
    ''' and ExecuteNonQuery when the code runs.
    ''' </summary>
    Private Function SaveExpenceDetail(ByVal Cmd As Object, Optional ByVal blnSaveAs As Boolean = False) As Boolean
        Dim Ctr As Integer
        Dim Id As Integer = 0
        Dim blnInsert As Boolean = False
        Dim strSql() As String
        Dim strQuery As String

        Try
            SaveExpenceDetail = False
            With mfrm.dgvExpense
                For Ctr = 0 To .Rows.count - 1
                    ' VB gives And a higher precedence than Or, so this reads (amount numeric And
                    ' amount not blank) Or save-as. Neither operator short-circuits, so every cell
                    ' is read even in save-as mode. When this test fails, control goes to the Else
                    ' branch at the end, which deletes the row's stored record.
                    If IsNumeric(.item("dgvColAmount", Ctr).value & "") _
                                    And Trim(.item("dgvColAmount", Ctr).value) <> "" _
                                    Or blnSaveAs = True Then

                        ' In save-as mode this test is always true, so the delete in the ElseIf
                        ' below runs only during a normal save.
                        If Trim(.item("dgvColDesc", Ctr).value & "") <> "" _
                               Or blnSaveAs = True Then

                            ' A positive id means the row already has a stored record. Val turns a
                            ' blank cell into 0, so the row falls through to the insert paths
                            ' instead.
                            If CDbl(Val(.item("dgvColId", Ctr).value & "")) > 0 And blnSaveAs = False Then
                                'Update Record in table
                                ReDim strSql(19)
                                strSql(0) = "Update ExpenceDetail set ExpD_ExpDate='"
                                ' The date is written as a quoted literal in the short date
                                ' pattern of the application culture, so the database must read
                                ' dates in that same format.
                                strSql(1) = Format(CDate(.item("dgvColDate", Ctr).value), _
                                                    My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString)
                                strSql(2) = "',ExpD_Description="
                                strSql(3) = "@ExpD_Description"
                                strSql(4) = ",ExpD_Remarks="
                                strSql(5) = "@ExpD_Remarks"
                                strSql(6) = ",ExpD_PMPrmId="
                                ' The Tag of a lookup cell holds the id of the chosen option. A
                                ' missing Tag becomes 0 through Val.
                                strSql(7) = (Val(.item("dgvColPymtMode", Ctr).Tag & ""))
                                strSql(8) = ",ExpD_CurrId="
                                strSql(9) = (Val(.item("dgvColCurrency", Ctr).Tag & ""))
                                strSql(10) = ",ExpD_CurrRate='"
                                ' Turning off digit grouping keeps separators out of the quoted
                                ' number. For example, an amount of 1234.5 is written as 1234.50
                                ' rather than 1,234.50.
                                strSql(11) = FormatNumber((.item("dgvColExRate", Ctr).value), 4, , , TriState.False)
                                strSql(12) = "',ExpD_CtgPrmId="
                                strSql(13) = (Val(.item("dgvColCategory", Ctr).Tag & ""))
                                strSql(14) = ",ExpD_Amount='"
                                strSql(15) = FormatNumber((.item("dgvColAmount", Ctr).value), 2, , , TriState.False)
                                strSql(16) = "',ModifiedBy=1,ModifiedDate='"
                                strSql(17) = Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                                                    My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString)
                                strSql(18) = "' Where ExpD_Id ="
                                strSql(19) = (Val(.item("dgvColId", Ctr).value & ""))

                                strQuery = strSql(0) & strSql(1) & strSql(2) & strSql(3) & strSql(4) & strSql(5) & strSql(6) & strSql(7) & strSql(8) & strSql(9) & strSql(10) & strSql(11) & strSql(12) & strSql(13) & strSql(14) & strSql(15) & strSql(16) & strSql(17) & strSql(18) & strSql(19)

                                ' Setting blnInsert to True after the update stops the grid insert
                                ' below from adding a second record for this row.
                                ExecuteExpenceText(Cmd, strQuery, .item("dgvColDesc", Ctr).value & "", _
                                                   .item("dgvColRemark", Ctr).value & "")
                                blnInsert = True
                            Else
                                ' Both values are reset for each row, so an id from an earlier row
                                ' cannot leak into the id write-back at the end of this row.
                                Id = 0
                                blnInsert = False

                                If Not dSData.Tables("dgvExpense") Is Nothing Then
                                    ' The dataset row is matched to the grid row by position Ctr.
                                    ' So this path assumes that the dgvExpense table and the grid
                                    ' list the same rows in the same order.
                                    If dSData.Tables("dgvExpense").Rows.Count > Ctr And blnSaveAs = True Then
                                        ' Only dataset rows whose RowStatus is 0 are copied. Any
                                        ' other status leaves blnInsert False, and the row is then
                                        ' inserted from the grid cells if its amount is numeric.
                                        If dSData.Tables("dgvExpense").Rows(Ctr).Item("RowStatus") = 0 Then
                                            ' The new key comes from GetNewRecordId, which is
                                            ' given the table and key column. It is fetched
                                            ' through Cmd before the insert.
                                            Id = GetNewRecordId(Cmd, "ExpenceDetail", "ExpD_Id")
                                            'insert into table
                                            ReDim strSql(22)
                                            strSql(0) = "insert into ExpenceDetail (ExpD_id,ExpD_SchId,ExpD_ExpDate,ExpD_Description,ExpD_Remarks,ExpD_PMPrmId,ExpD_CurrId,ExpD_CurrRate,ExpD_CtgPrmId,ExpD_Amount,ModifiedBy,ModifiedDate) values("
                                            strSql(1) = CStr(Id)
                                            strSql(2) = ","
                                            ' lngRecordId fills ExpD_SchId, which ties every
                                            ' inserted expense row to the same parent record.
                                            strSql(3) = CStr(lngRecordId)
                                            strSql(4) = ",'"
                                            strSql(5) = Format(CDate(dSData.Tables("dgvExpense").Rows(Ctr).Item("dgvColDate")), _
                                                                My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString)
                                            strSql(6) = "',"
                                            strSql(7) = "@ExpD_Description"
                                            strSql(8) = ","
                                            strSql(9) = "@ExpD_Remarks"
                                            strSql(10) = ","
                                            ' On this path the ids come from columns of the
                                            ' dataset row rather than from the Tags of the grid
                                            ' cells.
                                            strSql(11) = (Val(dSData.Tables("dgvExpense").Rows(Ctr).Item("PymtModeId") & ""))
                                            strSql(12) = ","
                                            strSql(13) = CStr(Val(dSData.Tables("dgvExpense").Rows(Ctr).Item("CurrencyId") & ""))
                                            strSql(14) = ",'"
                                            strSql(15) = _
                                                FormatNumber(dSData.Tables("dgvExpense").Rows(Ctr).Item("dgvColExRate"), 4, _
                                                             TriState.True, , TriState.False)
                                            strSql(16) = "',"
                                            strSql(17) = CStr(Val(dSData.Tables("dgvExpense").Rows(Ctr).Item("CategoryId") & ""))
                                            strSql(18) = ",'"
                                            strSql(19) = _
                                                FormatNumber(dSData.Tables("dgvExpense").Rows(Ctr).Item("dgvColAmount"), 2, _
                                                             TriState.True, , TriState.False)
                                            strSql(20) = "',1,'"
                                            strSql(21) = Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                                                                My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString)
                                            strSql(22) = "')"

                                            strQuery = strSql(0) & strSql(1) & strSql(2) & strSql(3) & strSql(4) & strSql(5) & strSql(6) & strSql(7) & strSql(8) & strSql(9) & strSql(10) & strSql(11) & strSql(12) & strSql(13) & strSql(14) & strSql(15) & strSql(16) & strSql(17) & strSql(18) & strSql(19) & strSql(20) & strSql(21) & strSql(22)

                                            ExecuteExpenceText(Cmd, strQuery, _
                                                               dSData.Tables("dgvExpense").Rows(Ctr).Item("dgvColDesc") & "", _
                                                               dSData.Tables("dgvExpense").Rows(Ctr).Item("dgvColRemark") & "")
                                            blnInsert = True
                                        End If
                                    End If
                                End If
                            End If

                            'adding new row in expence detail table
                            If Not blnInsert And IsNumeric(.item("dgvColAmount", Ctr).value & "") And Trim(.item("dgvColAmount", Ctr).value) <> "" Then
                                ' Reached during a normal save when the row has no stored id, or
                                ' in save-as mode when no dataset row was copied. In both cases
                                ' the amount must also be numeric and not blank.
                                Id = GetNewRecordId(Cmd, "ExpenceDetail", "ExpD_Id")
                                'insert into table
                                ReDim strSql(22)
                                strSql(0) = "insert into ExpenceDetail (ExpD_id,ExpD_SchId,ExpD_ExpDate,ExpD_Description,ExpD_Remarks,ExpD_PMPrmId,ExpD_CurrId,ExpD_CurrRate,ExpD_CtgPrmId,ExpD_Amount,ModifiedBy,ModifiedDate) values("
                                strSql(1) = CStr(Id)
                                strSql(2) = ","
                                strSql(3) = CStr(lngRecordId)
                                strSql(4) = ",'"
                                strSql(5) = Format(CDate(.item("dgvColDate", Ctr).value), _
                                                    My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString)
                                strSql(6) = "',"
                                strSql(7) = "@ExpD_Description"
                                strSql(8) = ","
                                strSql(9) = "@ExpD_Remarks"
                                strSql(10) = ","
                                strSql(11) = (Val(.item("dgvColPymtMode", Ctr).Tag & ""))
                                strSql(12) = ","
                                strSql(13) = (Val(.item("dgvColCurrency", Ctr).Tag & ""))
                                strSql(14) = ",'"
                                ' Example: an exchange rate of 0.5 becomes 0.5000. The
                                ' leading-digit option makes sure the zero before the decimal
                                ' point is kept.
                                strSql(15) = FormatNumber((.item("dgvColExRate", Ctr).value), 4, TriState.True, , TriState.False)
                                strSql(16) = "',"
                                strSql(17) = (Val(.item("dgvColCategory", Ctr).Tag & ""))
                                strSql(18) = ",'"
                                strSql(19) = FormatNumber((.item("dgvColAmount", Ctr).value), 2, TriState.True, , TriState.False)
                                strSql(20) = "',1,'"
                                strSql(21) = Format(Now, My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & _
                                                    My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString)
                                strSql(22) = "')"

                                strQuery = strSql(0) & strSql(1) & strSql(2) & strSql(3) & strSql(4) & strSql(5) & strSql(6) & strSql(7) & strSql(8) & strSql(9) & strSql(10) & strSql(11) & strSql(12) & strSql(13) & strSql(14) & strSql(15) & strSql(16) & strSql(17) & strSql(18) & strSql(19) & strSql(20) & strSql(21) & strSql(22)

                                ExecuteExpenceText(Cmd, strQuery, .item("dgvColDesc", Ctr).value & "", _
                                                   .item("dgvColRemark", Ctr).value & "")
                            End If

                            ' Writes the new key back into the grid, so that a later save updates
                            ' this record instead of inserting it again. When nothing was
                            ' inserted, Id is still 0 and the cell becomes 0.
                            If Val(.item("dgvColId", Ctr).value & "") = 0 Then
                                .item("dgvColId", Ctr).value = Id
                            End If
                        ElseIf Val(.item("dgvColId", Ctr).value & "") > 0 Then
                            ' This branch runs during a normal save when a stored row's
                            ' description has been cleared: the record is removed. The id cell is
                            ' then blanked, so the next save treats the row as new.
                            strQuery = "delete from ExpenceDetail where ExpD_id=" & Val(.item("dgvColId", Ctr).value & "")
                            Cmd.CommandText = strQuery
                            Cmd.ExecuteNonQuery()
                            .item("dgvColId", Ctr).value = ""
                        End If
                    Else
                        ' This branch is reached only during a normal save, because save-as mode
                        ' always passes the outer test. It removes the stored record of a row
                        ' whose amount is blank or not numeric.
                        If Val(.item("dgvColId", Ctr).value & "") > 0 And blnSaveAs = False Then
                            strQuery = "delete from ExpenceDetail where ExpD_id=" & Val(.item("dgvColId", Ctr).value & "")
                            Cmd.CommandText = strQuery
                            Cmd.ExecuteNonQuery()
                            .item("dgvColId", Ctr).value = ""
                        End If
                    End If
                Next

                ' ArrDeletedRecord(2) holds a comma-separated list of ids for rows that were
                ' removed from the grid. In save-as mode the list is left alone.
                If ArrDeletedRecord(2) <> "" And blnSaveAs = False Then
                    strQuery = Trim(ArrDeletedRecord(2))

                    ' Strips one trailing comma. For example, "4,7," becomes "delete from
                    ' ExpenceDetail where ExpD_id in(4,7)".
                    If Right(strQuery, 1) = "," Then
                        strQuery = Left(strQuery, Len(strQuery) - 1)
                    End If
                    strQuery = "delete from ExpenceDetail where ExpD_id in(" & strQuery & ")"
                    Cmd.CommandText = strQuery
                    Cmd.ExecuteNonQuery()
                End If
            End With
            SaveExpenceDetail = True

        Catch ex As Exception
            ' The error text is shown with a Warning caption, and the caller sees False instead of
            ' an exception.
            ShowMessage(Err.Description, "Warning")
            SaveExpenceDetail = False
        End Try
    End Function

    ''' <summary>
    ''' Runs an insert or update that has two placeholders in its text, binding the description and
    ''' remark to them as named parameters. The delete statements in SaveExpenceDetail run on the
    ''' same Cmd without parameters.
    ''' </summary>
    Private Sub ExecuteExpenceText(ByVal Cmd As Object, ByVal strQuery As String, _
                                   ByVal strDesc As String, ByVal strRemark As String)
        Cmd.CommandText = strQuery
        Cmd.Parameters.AddWithValue("@ExpD_Description", strDesc)
        Cmd.Parameters.AddWithValue("@ExpD_Remarks", strRemark)
        Try
            Cmd.ExecuteNonQuery()
        Finally
            ' The parameters are cleared in Finally, even when execution throws. Without this, the
            ' next call on the shared Cmd would add a second @ExpD_Description and @ExpD_Remarks,
            ' and the bare delete commands would carry leftover parameters.
            Cmd.Parameters.Clear()
        End Try
    End Sub
End Class
