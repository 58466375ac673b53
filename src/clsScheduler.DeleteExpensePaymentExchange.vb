' Deletes the user-selected rows from three grids on the scheduler form: expenses, advance
' receipts and exchange details. Each grid has its own routine, and all three follow the same
' path. Each routine collects the IDs of the selected committed rows into a comma-terminated list,
' optionally asks the user to confirm, and then requires ValidateCurrencySummary to pass before
' changing anything. Once it passes, the IDs are appended to a shared ArrDeletedRecord slot (0 for
' receipts, 1 for exchanges, 2 for expenses). The rows are then removed from the grid and the
' dataset, the currency summary is refreshed and the form is flagged as changed.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Win32


Imports System
Partial Public Class clsScheduler


    ''' <summary>
    ''' Returns False only when no row is selected, so callers can tell that nothing was there to
    ''' delete; a declined prompt or a failed currency validation still returns True with no rows
    ''' removed.
    ''' </summary>
    Private Function DeleteExpenseDetail(ByVal blnConfirm As Boolean) As Boolean
        Dim i As Integer
        Dim strDeleteList As String
        Dim blnConfirmation As Boolean
        strDeleteList = ""
        DeleteExpenseDetail = True
        With mfrm.dgvExpense
            ' The grid's placeholder new row is skipped, and Val turns each ID cell into a number,
            ' so a blank ID becomes 0; selected rows with IDs 12 and 7 yield "12,7,".
            For i = 0 To .Rows.count - 1
                If Not mfrm.dgvExpense.Rows(i).IsNewRow Then
                    If IsRowSelected(mfrm.dgvExpense, i) Then
                        strDeleteList = strDeleteList & Val(.Item("dgvColId", i).Value & "") & ","
                    End If
                End If
            Next

            If strDeleteList <> "" Then

                If blnConfirm Then
                    ' Cancel from the Yes/No prompt means the user declined, and leaving here
                    ' keeps both the grid and ArrDeletedRecord untouched.
                    If ModCommon.ShowMessage("Are you sure you want to delete the selected expenses?", "YesNo") = DialogResult.Cancel Then
                        DeleteExpenseDetail = True
                        Exit Function
                    End If
                End If

                blnConfirmation = ValidateCurrencySummary()
                If blnConfirmation = True Then
                    ' IDs are appended rather than replaced, so repeated deletions accumulate in
                    ' slot 2; "12,7," followed by "3," gives "12,7,3,".
                    ArrDeletedRecord(2) = ArrDeletedRecord(2) & strDeleteList
                    i = 0
                    ' Rows.Count is re-read on each pass because RemoveAt shrinks the grid. After
                    ' a removal the index steps back one (or stays at 0), so the row that slid
                    ' into the removed position still gets examined. With rows 2 and 3 selected:
                    ' row 2 is removed and i becomes 1, row 1 is unselected so i returns to 2, and
                    ' the old row 3, now at index 2, is removed.
                    Do While Not i >= .Rows.count
                        If Not mfrm.dgvExpense.Rows(i).IsNewRow And IsRowSelected(mfrm.dgvExpense, i) Then
                            If blnDataChange = False Then DataChange = True
                            .Rows.RemoveAt(i)
                            ' The dataset row is removed using the same index just used for the
                            ' grid, so the grid rows and dataset rows must stay in matching order.
                            DeletefromDataset("dgvExpense", i)
                            If i > 0 Then
                                i = i - 1
                            End If
                        Else
                            i = i + 1
                        End If
                        If i < 0 Then Exit Do

                    Loop
                    ' The summary and expense total are recomputed only after every removal, so
                    ' they reflect the final set of rows.
                    Call RefreshCurrencySummary()
                    CalculateExpTotal()
                    DataChange = True

                End If
            Else
                DeleteExpenseDetail = False
            End If
        End With
    End Function

    ''' <summary>
    ''' Follows the same flow as DeleteExpenseDetail for the advance grid, recording deleted receipt
    ''' IDs in ArrDeletedRecord slot 0.
    ''' </summary>
    Private Function DeletePaymentDetail(ByVal blnConfirm As Boolean) As Boolean
        Dim i As Integer
        Dim strDeleteList As String
        Dim blnConfirmation As Boolean
        strDeleteList = ""
        DeletePaymentDetail = True
        With mfrm.dgvAdvance

            For i = 0 To .Rows.count - 1
                If Not mfrm.dgvAdvance.Rows(i).IsNewRow Then
                    If IsRowSelected(mfrm.dgvAdvance, i) Then
                        strDeleteList = strDeleteList & Val(.Item("dgvColId", i).value & "") & ","
                    End If
                End If

            Next

            If strDeleteList <> "" Then

                If blnConfirm Then
                    If ModCommon.ShowMessage("Are you sure you want to delete the selected receipts?", "YesNo") = DialogResult.Cancel Then
                        DeletePaymentDetail = True
                        Exit Function
                    End If
                End If

                blnConfirmation = ValidateCurrencySummary()
                If blnConfirmation = True Then
                    ' Slot 0 accumulates receipt IDs in the same comma-terminated form across
                    ' repeated deletions.
                    ArrDeletedRecord(0) = ArrDeletedRecord(0) & strDeleteList

                    i = 0
                    Do While Not i >= .Rows.count
                        If Not mfrm.dgvAdvance.Rows(i).IsNewRow And IsRowSelected(mfrm.dgvAdvance, i) Then
                            If blnDataChange = False Then DataChange = True
                            .Rows.RemoveAt(i)
                            DeletefromDataset("dgvAdvance", i)
                            If i > 0 Then
                                i = i - 1
                            End If

                        Else
                            i = i + 1
                        End If
                        If i < 0 Then Exit Do

                    Loop
                    Call RefreshCurrencySummary()
                    DataChange = True

                End If

            Else

                DeletePaymentDetail = False
            End If
        End With

    End Function

    ''' <summary>
    ''' Follows the same flow for the exchange grid, recording IDs in slot 1; unlike the expense
    ''' routine it refreshes only the currency summary and recalculates no separate total.
    ''' </summary>
    Private Function DeleteExchangeDetail(ByVal blnConfirm As Boolean) As Boolean
        Dim i As Integer
        Dim strDeleteList As String
        Dim blnConfirmation As Boolean
        strDeleteList = ""
        DeleteExchangeDetail = True
        With mfrm.dgvExchange
            For i = 0 To .Rows.count - 1
                If Not mfrm.dgvExchange.Rows(i).IsNewRow Then
                    If IsRowSelected(mfrm.dgvExchange, i) Then
                        strDeleteList = strDeleteList & Val(.Item("dgvColId", i).Value & "") & ","
                    End If
                End If
            Next

            If strDeleteList <> "" Then

                If blnConfirm Then
                    If ModCommon.ShowMessage("Are you sure you want to delete the selected exchange details?", "YesNo") = DialogResult.Cancel Then
                        DeleteExchangeDetail = True
                        Exit Function
                    End If
                End If

                blnConfirmation = ValidateCurrencySummary()
                If blnConfirmation = True Then
                    ArrDeletedRecord(1) = ArrDeletedRecord(1) & strDeleteList

                    i = 0
                    Do While Not i >= .Rows.count
                        If Not mfrm.dgvExchange.Rows(i).IsNewRow And IsRowSelected(mfrm.dgvExchange, i) Then
                            If blnDataChange = False Then DataChange = True
                            .Rows.RemoveAt(i)
                            DeletefromDataset("dgvExchange", i)
                            If i > 0 Then
                                i = i - 1
                            End If

                        Else
                            i = i + 1
                        End If
                        If i < 0 Then Exit Do

                    Loop
                    Call RefreshCurrencySummary()
                    DataChange = True
                End If

            Else

                DeleteExchangeDetail = False
            End If
        End With

    End Function

End Class
