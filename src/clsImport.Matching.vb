' Validates the rows of an import grid and matches or creates lookup records through OleDb. finish
' sets the Finish button from the grid rows, and getData fills a row's schedule name and id from
' the database and reports how it differs from the imported copy in dsImport. CurrencyMaster and
' ParameterMaster return the id for a name, inserting a row if none exists. They run on a command
' object the caller supplies, so they use the caller's connection and any transaction on it.
Imports System.Data.OleDb

Partial Public Class clsImport

    Public Sub finish()
        Dim i, Ignore As Integer
        Try
            frm.btnFinish.Enabled = True
            ' The button starts enabled and is switched off at the first non-skipped row that is
            ' incomplete.
            For i = 0 To frm.DGV2.Rows.Count - 1
                If Trim(frm.DGV2.Item("dgvAction", i).Value) <> "Skip" Then
                    Ignore = Ignore + 1
                    ' A row is incomplete if its schedule name is blank or none of the four flags
                    ' (advance, expense, exchange, appointment) is ticked.
                    If (Trim(frm.DGV2.Item("dgvSname", i).Value) = "") Or _
                        (frm.DGV2.Item("dgvAdvance", i).Value = False And frm.DGV2.Item("dgvExpense", i).Value = False And frm.DGV2.Item("dgvExchange", i).Value = False And frm.DGV2.Item("dgvAppointment", i).Value = False) Then
                        frm.btnFinish.Enabled = False
                        Exit For
                    End If
                End If
            Next
            ' Ignore counts the rows not marked Skip, so the button stays off when every row is
            ' skipped.
            If Ignore = 0 Then frm.btnFinish.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 if no schedule has that name and 4 if it matches. It returns 1 if the dates
    ''' differ, 2 if the currency differs and 3 if both differ.
    ''' </summary>
    Public Function getData(ByVal str As String, ByVal rowindex As Integer) As Integer
        Dim dt As DataTable = Nothing
        Dim ds As OleDbDataAdapter = Nothing
        Dim r() As DataRow
        Dim strs As String
        Dim i As Integer = 0
        Try
            dt = New DataTable
            strs = "Select Sch_Id,Sch_Name,Sch_From,Sch_To,Sch_BCurrId,Curr_Name FROM (SchedulerMaster AS A INNER JOIN CurrencyMaster AS B ON A.Sch_BCurrId=B.Curr_Id) where Sch_Name = ?"
            ds = New OleDbDataAdapter(strs, AccessConn)
            ds.SelectCommand.Parameters.AddWithValue("@Sch_Name", Trim(str))
            ds.Fill(dt)
            If dt.Rows.Count = 0 Then
                i = 0
            Else
                i = 4
                frm.DGV2.Item("dgvSname", rowindex).Value = dt.Rows(0)("Sch_Name")
                frm.DGV2.Item("dgvSname", rowindex).Tag = dt.Rows(0)("Sch_Id")
                ' Column 0 of the grid row holds the imported schedule id used to find the
                ' imported copy.
                r = dsImport.Tables("Schedules").Select(" Sch_Id=" & frm.DGV2.Item(0, rowindex).Value)
                If r.Length > 0 Then
                    ' Only the date parts are compared, so a change in time of day alone does not
                    ' count.
                    If (CDate(dt.Rows(0)("Sch_From")).Date <> CDate(r(0)("Sch_From")).Date Or CDate(dt.Rows(0)("Sch_To")).Date <> CDate(r(0)("Sch_To")).Date) Then i = 1
                    If (dt.Rows(0)("Curr_Name") <> Trim(r(0)("Curr_Name"))) Then
                        ' For example, dates and currency both differ: i becomes 1 and then 3.
                        If i = 1 Then
                            i = 3
                        Else
                            i = 2
                        End If
                    End If
                End If
            End If
            dt.Dispose()
            ds.Dispose()
        Catch ex As System.Exception
            Throw
        End Try
        Return i
    End Function

    Public Function CurrencyMaster(ByVal cmd As Object, ByVal Value As String) As Integer
        Dim i As Integer
        Dim str As String
        Try
            str = "Select Curr_Id from CurrencyMaster where Curr_Name='" & Replace(Value, "'", "''") & "'"
            cmd.CommandText = str
            ' Appending "" turns a null result into an empty string, which Val reads as 0, so an
            ' unknown name takes the insert branch.
            i = Val(cmd.ExecuteScalar() & "")
            If i <= 0 Then
                cmd.CommandText = "select max(curr_id) from CurrencyMaster"
                ' On an empty table the maximum is null, so the first id is 0 + 1 = 1.
                i = Val(cmd.ExecuteScalar & "") + 1
                ' The timestamp uses the invariant culture and month-first order for the # date
                ' literal, whatever the machine's locale.
                str = "Insert into CurrencyMaster (Curr_Id,Curr_Name,Curr_Rate, Curr_IsDefault,ModifiedBy,ModifiedDate) values(" & i & ",'" & Replace(Value, "'", "''") & "',1,'0',1,#" & Now().ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#)"
                cmd.CommandText = str
                cmd.ExecuteNonQuery()
            End If
            Return i
        Catch ex As Exception
            ' After an error a message is shown and the function returns 0, because no value was
            ' returned.
            MsgBox(ex.Message)
        End Try
    End Function

    Public Function ParameterMaster(ByVal Cmd As Object, ByVal GrpValue As Integer, ByVal Value As String, Optional ByVal Description As String = "") As Integer
        Dim i As Integer
        Dim str As String
        Try
            ' The lookup is limited to the group GrpValue, so the same name can exist in different
            ' groups.
            str = "Select Prm_Id from ParameterMaster where Prm_PrmGId=" & GrpValue & " and Prm_Name='" & Replace(Trim(Value), "'", "''") & "'"
            Cmd.CommandText = str
            i = Val(Cmd.ExecuteScalar() & "")
            If i <= 0 Then
                Cmd.CommandText = "select max(Prm_id) from ParameterMaster "
                i = Val(Cmd.ExecuteScalar & "") + 1
                str = "Insert into ParameterMaster  (Prm_Id,Prm_Name,Prm_Description,Prm_PrmGId, Prm_Editable,ModifiedBy,ModifiedDate) values(" & i & ",'" & Replace(Value, "'", "''") & "','" & Replace(Description, "'", "''") & "','" & GrpValue & "',-1,1,#" & Now().ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#)"
                Cmd.CommandText = str
                Cmd.ExecuteNonQuery()
            End If
            Return i
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
End Class
