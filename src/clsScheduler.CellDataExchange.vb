' Copies one row of the dgvExchange table in dSData into the same row of the form's exchange grid,
' formatting each cell by the grid column's name. The two amount columns get two decimals, the
' rate column four, the date column a Date or nothing, and any other column trimmed text. Cell
' tags are filled from the table columns named in ArrExchangeTagColumn. The row is then marked and
' its changes accepted, and any error is shown as a warning.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Microsoft.Reporting.WinForms

Partial Public Class clsScheduler

    ''' <summary>
    ''' RowIndex must also exist as a grid row; an index at or beyond the table's row count exits
    ''' quietly.
    ''' </summary>
    Sub GetCellData_Exchange(ByVal RowIndex As Integer)
        Try
            If dSData.Tables("dgvExchange") Is Nothing Then Exit Sub
            If dSData.Tables("dgvExchange").Rows.Count > RowIndex Then
                Dim ColCnt As Integer
                ' Column 0 is never filled or tagged; every other grid column name must also name
                ' a table column.
                For ColCnt = 1 To mfrm.dgvExchange.Columns.Count - 1
                    Select Case mfrm.dgvExchange.Columns(ColCnt).Name
                        Case "dgvColFrAmount", "dgvColToAmount"
                            Dim ItemNow As Boolean = IsNumeric(dSData.Tables("dgvExchange").Rows(RowIndex).Item(mfrm.dgvExchange.Columns(ColCnt).Name))
                            If ItemNow = True Then
                                ' No digit grouping and a leading zero, so 1234.5 shows as
                                ' "1234.50".
                                mfrm.dgvExchange.Item(ColCnt, RowIndex).Value = FormatNumber(dSData.Tables("dgvExchange").Rows(RowIndex).Item(mfrm.dgvExchange.Columns(ColCnt).Name), 2, TriState.True, TriState.False, TriState.False)
                            Else
                                ' Non-numeric values, DBNull included, display as "0.00".
                                mfrm.dgvExchange.Item(ColCnt, RowIndex).Value = FormatNumber(0, 2, TriState.True, TriState.False, TriState.False)
                            End If
                        Case "dgvColExRate"
                            Dim ItemNow As Boolean = IsNumeric(dSData.Tables("dgvExchange").Rows(RowIndex).Item(mfrm.dgvExchange.Columns(ColCnt).Name))
                            If ItemNow = True Then
                                mfrm.dgvExchange.Item(ColCnt, RowIndex).Value = FormatNumber(dSData.Tables("dgvExchange").Rows(RowIndex).Item(mfrm.dgvExchange.Columns(ColCnt).Name), 4, TriState.True, TriState.False, TriState.False)
                            Else
                                mfrm.dgvExchange.Item(ColCnt, RowIndex).Value = FormatNumber(0, 4, TriState.True, TriState.False, TriState.False)
                            End If
                        Case "dgvColDate"
                            ' Appending "" turns DBNull into an empty string, which fails IsDate
                            ' and leaves the cell empty.
                            Dim ItemNow As Boolean = IsDate(dSData.Tables("dgvExchange").Rows(RowIndex).Item(mfrm.dgvExchange.Columns(ColCnt).Name) & "")
                            If ItemNow = True Then
                                mfrm.dgvExchange.Item(ColCnt, RowIndex).Value = CDate(dSData.Tables("dgvExchange").Rows(RowIndex).Item(mfrm.dgvExchange.Columns(ColCnt).Name) & "")
                            Else
                                mfrm.dgvExchange.Item(ColCnt, RowIndex).Value = Nothing
                            End If
                        Case Else

                            mfrm.dgvExchange.Item(ColCnt, RowIndex).Value = Trim(dSData.Tables("dgvExchange").Rows(RowIndex).Item(mfrm.dgvExchange.Columns(ColCnt).Name) & "")

                    End Select
                    ' ArrExchangeTagColumn is indexed by grid column position, so it needs an
                    ' entry for each column index up to the last.
                    If ArrExchangeTagColumn(ColCnt) <> "" Then mfrm.dgvExchange.Item(ColCnt, RowIndex).tag = dSData.Tables("dgvExchange").Rows(RowIndex).Item(ArrExchangeTagColumn(ColCnt)) & ""  'gen5:://tagcolumn//
                Next
                dSData.Tables("dgvExchange").Rows(RowIndex).Item("RowStatus") = 1
                ' Resets the row to Unchanged, so filling the grid is not counted as a pending
                ' edit.
                dSData.Tables("dgvExchange").Rows(RowIndex).AcceptChanges()
            End If
        Catch ex As Exception
            Call ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

End Class
