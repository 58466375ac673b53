' Checks each grid row not marked SKIP for a schedule name that matches a SchedulerMaster record
' or an earlier row, stopping at the first clash and opening that cell for editing; returns True
' only if every row passes.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Partial Public Class clsImport

    Public Function Validate(ByVal cmd As OleDbCommand) As Boolean
        Try
            Dim row As Integer
            For row = 0 To frm.DGV2.Rows.Count - 1
                If Trim(frm.DGV2.Item("dgvAction", row).Value.ToString.ToUpper & "") = "SKIP" Then
                Else
                    ' CREATE NEW rows use SCH_ID<>0, so any matching record counts; other rows
                    ' exclude their own ID from the name cell's Tag, e.g. Tag "12" gives
                    ' SCH_ID<>12.
                    cmd.CommandText = "Select 'x' from SchedulerMaster where Sch_Name=?" & " AND SCH_ID<>" & IIf(Trim(frm.DGV2.Item("dgvAction", row).Value.ToString.ToUpper & "") = "CREATE NEW", 0, Val(frm.DGV2.Item("dgvSname", row).Tag & ""))
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Sch_Name", Trim(frm.DGV2.Item("dgvSname", row).Value))
                    cmd.Connection = AccessConn
                    ' Appending "" turns a Nothing result (no match) into an empty string.
                    If Trim(cmd.ExecuteScalar & "") = "x" Then
                        MsgBox("The schedule name entered already exists.")
                        frm.DGV2.Item("dgvSname", row).ReadOnly = False
                        frm.DGV2.Item("dgvSname", row).Selected = True
                        frm.DGV2.BeginEdit(True)
                        Exit Function
                    End If
                    ' Only earlier rows are compared, including SKIP rows, so the later duplicate
                    ' is flagged.
                    For BarCode As Integer = 0 To row - 1
                        If Trim(frm.DGV2.Item("dgvSname", row).Value) = Trim(frm.DGV2.Item("dgvSname", BarCode).Value) Then
                            MsgBox("The schedule name entered already exists.")
                            frm.DGV2.Item("dgvSname", row).ReadOnly = False
                            frm.DGV2.Item("dgvSname", row).Selected = True
                            frm.DGV2.BeginEdit(True)
                            Exit Function
                        End If
                    Next
                End If
            Next
            Return True
        Catch ex As Exception
            ' The error is shown and the function returns False.
            MsgBox(ex.Message)
        End Try
    End Function

End Class
