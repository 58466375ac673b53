' Writes the customer grid on mfrm back to the CustomerList table, one row at a time, through a
' command object the caller supplies. Rows with a name are updated or inserted. Blank rows that
' still carry an id are deleted. The grid's id column is then rewritten so the next save sees the
' new state. Inserts take their keys from GetNewRecordId and write lngRecordId into ScC_Schid, so
' lngRecordId must be set first.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Partial Public Class clsScheduler

    Private Function SaveCustomerList(ByVal Cmd As Object, Optional ByVal blnSaveAs As Boolean = False) As Boolean
        Try
            Dim intRowId As Integer
            Dim strSQL As String
            Dim lngCustRecord As Integer
            SaveCustomerList = False
            Dim dgv As Object = mfrm.dgvCustomer
            For intRowId = 0 To dgv.rows.count - 1

                If Trim(dgv.Item("dgvColName", intRowId).Value) <> "" Then
                    ' When blnSaveAs is True, every named row is inserted as a new record, even
                    ' one with an existing id such as 5.
                    If Val(dgv.Item("dgvColId", intRowId).Value) > 0 And blnSaveAs = False Then
                        strSQL = "Update CustomerList set ScC_CustName=?,ModifiedBy=1,ModifiedDate='" & Format(Now(), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "' Where ScC_Id =" & Val(dgv.Item("dgvColId", intRowId).Value)
                    Else
                        lngCustRecord = GetNewRecordId(Cmd, "CustomerList", "ScC_Id")
                        strSQL = "insert into CustomerList (ScC_Id,ScC_Schid,ScC_CustName,ModifiedBy,ModifiedDate) values(" & lngCustRecord & "," & lngRecordId & ",?,1,'" & Format(Now(), My.Application.Culture.DateTimeFormat.ShortDatePattern.ToString & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern.ToString) & "')"
                    End If
                    Cmd.CommandText = strSQL
                    ' Clearing first stops the previous row's parameter from piling up, since each
                    ' statement binds only the name to its single ? placeholder.
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("?", Convert.ToString(dgv.Item("dgvColName", intRowId).Value))
                    Cmd.ExecuteNonQuery()
                    Cmd.Parameters.Clear()
                    ' Writing back the generated key means the row is updated, not inserted again,
                    ' on the next save.
                    If Val(dgv.Item("dgvColId", intRowId).Value) = 0 Or blnSaveAs Then
                        dgv.Item("dgvColId", intRowId).Value = lngCustRecord
                    End If
                Else
                    If Val(dgv.Item("dgvColId", intRowId).Value) > 0 Then
                        strSQL = "delete from CustomerList where ScC_Id=" & Val(dgv.Item("dgvColId", intRowId).Value)
                        Cmd.CommandText = strSQL
                        Cmd.ExecuteNonQuery()
                        ' Emptying the id stops a repeat save from issuing the delete a second
                        ' time.
                        dgv.Item("dgvColId", intRowId).Value = ""
                    End If
                End If

            Next
            dgv = Nothing
            SaveCustomerList = True
        Catch ex As Exception
            ' An error message containing UNIQUE is shown as a duplicate-name warning, and the
            ' function still returns False because it was set to False before the loop.
            If InStr(1, Err.Description, "UNIQUE") > 0 Then
                ShowMessage("Customer name already exists, please enter a different name.", "Warning")
            Else
                ShowMessage(Err.Description, "Warning")
                SaveCustomerList = False
            End If
        End Try
    End Function


End Class
