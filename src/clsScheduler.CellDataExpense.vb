' Copies one row of the dgvExpense table in dSData into the same row of the form's dgvExpense
' grid, matching each grid column's Name to a table column. Amount, base and exchange-rate values
' are shown as fixed-decimal text, dates as dates and everything else as trimmed text. The row is
' then marked with RowStatus 1 and its changes accepted. Any error is shown as a warning instead
' of being raised.
Partial Public Class clsScheduler

    '**** start Expense

    Public Sub GetCellData_Expense(ByVal RowIndex As Integer)
        Try
            If dSData.Tables("dgvExpense") Is Nothing Then Exit Sub
            ' An index at or past the row count is ignored, so 3 rows allow only indexes 0 to 2.
            If dSData.Tables("dgvExpense").Rows.Count <= RowIndex Then Exit Sub

            'Get Data in datatableto DataGridView
            Dim intColumnMax As Integer = mfrm.dgvExpense.Columns.Count - 1
            ' Column 0 is never filled.
            For intCol As Integer = 1 To intColumnMax
                Dim strColName As Object = mfrm.dgvExpense.Columns(intCol).Name
                If strColName = "dgvColAmount" OrElse strColName = "dgvColBase" Then
                    If IsNumeric(dSData.Tables("dgvExpense").Rows(RowIndex).Item(mfrm.dgvExpense.Columns(intCol).Name)) Then
                        ' Two decimals with a leading zero and no digit grouping, so 1234.5 shows
                        ' as "1234.50".
                        mfrm.dgvExpense.Item(intCol, RowIndex).Value = FormatNumber(dSData.Tables("dgvExpense").Rows(RowIndex).Item(mfrm.dgvExpense.Columns(intCol).Name), 2, TriState.True, TriState.False, TriState.False)
                    Else
                        ' Null or non-numeric values show as "0.00".
                        mfrm.dgvExpense.Item(intCol, RowIndex).Value = FormatNumber(0, 2, TriState.True, TriState.False, TriState.False)
                    End If

                ElseIf strColName = "dgvColExRate" Then
                    If IsNumeric(dSData.Tables("dgvExpense").Rows(RowIndex).Item(mfrm.dgvExpense.Columns(intCol).Name)) Then
                        ' Four decimals, so 1.5 shows as "1.5000".
                        mfrm.dgvExpense.Item(intCol, RowIndex).Value = FormatNumber(dSData.Tables("dgvExpense").Rows(RowIndex).Item(mfrm.dgvExpense.Columns(intCol).Name), 4, TriState.True, TriState.False, TriState.False)
                    Else
                        mfrm.dgvExpense.Item(intCol, RowIndex).Value = FormatNumber(0, 4, TriState.True, TriState.False, TriState.False)
                    End If

                ElseIf strColName = "dgvColDate" Then
                    ' Appending "" turns DBNull into an empty string, which fails IsDate and
                    ' clears the cell.
                    If IsDate(dSData.Tables("dgvExpense").Rows(RowIndex).Item(mfrm.dgvExpense.Columns(intCol).Name) & "") Then
                        mfrm.dgvExpense.Item(intCol, RowIndex).Value = CDate(dSData.Tables("dgvExpense").Rows(RowIndex).Item(mfrm.dgvExpense.Columns(intCol).Name) & "")
                    Else
                        mfrm.dgvExpense.Item(intCol, RowIndex).Value = Nothing
                    End If
                Else
                    mfrm.dgvExpense.Item(intCol, RowIndex).Value = Trim(dSData.Tables("dgvExpense").Rows(RowIndex).Item(mfrm.dgvExpense.Columns(intCol).Name) & "")
                End If
                'add tag
                If ArrExpenseTagColumn(intCol) <> "" Then
                    mfrm.dgvExpense.Item(intCol, RowIndex).tag = dSData.Tables("dgvExpense").Rows(RowIndex).Item(ArrExpenseTagColumn(intCol)) & ""
                End If
            Next
            dSData.Tables("dgvExpense").Rows(RowIndex).Item("RowStatus") = 1
            ' AcceptChanges leaves the row Unchanged, so the RowStatus write is not kept as a
            ' pending edit.
            dSData.Tables("dgvExpense").Rows(RowIndex).AcceptChanges()
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

End Class
