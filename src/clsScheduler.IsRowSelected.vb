' Reports whether a grid row's select cell is ticked, checking its Tag before its edited display
' value.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class clsScheduler
    Function IsRowSelected(ByVal dgv As DataGridView, ByVal RowIndex As Integer) As Boolean
        ' Any exception, such as an out-of-range row, makes the function return the default False.
        Try
            If dgv("dgvColSelect", RowIndex).Tag IsNot Nothing Then
                IsRowSelected = CBool(dgv("dgvColSelect", RowIndex).Tag)
            ElseIf dgv("dgvColSelect", RowIndex).EditedFormattedValue IsNot Nothing Then
                IsRowSelected = CBool(dgv("dgvColSelect", RowIndex).EditedFormattedValue)
            Else
                IsRowSelected = False
            End If
        Catch ex As Exception

        End Try
    End Function
End Class
