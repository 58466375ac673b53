' Checks each row of the advance grid before it is saved. A row with anything in its date, mode,
' amount, currency or remark cell must have a mode and a currency whose cell Tag is a positive
' number, a positive amount and a valid date. At the first failure it shows a message, puts the
' grid's current cell on that field, selects the first tab of TCSchedule, focuses the grid and
' returns False.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class clsScheduler


    Private Function ValidatePaymentDetail() As Boolean
        Try
            ' The result starts as False, so an exception caught below also yields False.
            ValidatePaymentDetail = False
            With mfrm.dgvAdvance
                For llRow As Integer = 0 To .Rows.count - 1
                    ' A row is checked only if at least one of these five tests holds, one of them
                    ' being NumberExit on the amount text; rows where all fail are skipped.
                    If IsDate(.Item("dgvColDate", llRow).Value & "") Or (Trim(.Item("dgvColMode", llRow).Value & "") <> "") Or NumberExit(.Item("dgvColAmount", llRow).Value & "") Or (Trim(.Item("dgvColCurrency", llRow).Value & "") <> "") Or (Trim(.Item("dgvColRemark", llRow).Value & "") <> "") Then
                        ' Mode is judged by the cell's Tag, not its shown text. An empty Tag gives
                        ' Val 0, so text typed without a Tag still fails.
                        If Val(.Item("dgvColMode", llRow).Tag & "") <= 0 Then
                            ShowMessage("Please enter a valid transaction mode to save the advance entry.", "Advance")
                            .CurrentCell = .Item("dgvColMode", llRow)
                            mfrm.TCSchedule.SelectedIndex = 0
                            .focus()
                            Return False
                        End If
                        If (Trim(.Item("dgvColAmount", llRow).Value & "") <> "") Then
                            ' The amount is rounded to two decimals before the test, so 0.004
                            ' becomes "0.00" and is rejected.
                            If FormatNumber(.Item("dgvColAmount", llRow).Value & "", 2, , , TriState.False) <= 0 Then
                                ShowMessage("Please enter a valid amount to save the advance entry.", "Advance")
                                .CurrentCell = .Item("dgvColAmount", llRow)
                                mfrm.TCSchedule.SelectedIndex = 0
                                .focus()
                                Return False
                            End If
                        Else
                            ShowMessage("Please enter a valid amount to save the advance entry.", "Advance")
                            .CurrentCell = .Item("dgvColAmount", llRow)
                            mfrm.TCSchedule.SelectedIndex = 0
                            .focus()
                            Return False
                        End If
                        If IsDate(.Item("dgvColDate", llRow).Value & "") = False Then
                            ShowMessage("Please enter a valid date to save the advance entry.", "Advance")
                            .CurrentCell = .Item("dgvColDate", llRow)
                            mfrm.TCSchedule.SelectedIndex = 0
                            .focus()
                            Return False
                        End If
                        ' Currency is checked by its Tag the same way as mode.
                        If Val(.Item("dgvColCurrency", llRow).Tag & "") <= 0 Then
                            ShowMessage("Please enter a valid currency to save the advance entry.", "Advance")
                            .CurrentCell = .Item("dgvColCurrency", llRow)
                            mfrm.TCSchedule.SelectedIndex = 0
                            .focus()
                            Return False
                        End If
                    End If
                Next
            End With
            ' Reached only when every checked row has passed all four tests.
            ValidatePaymentDetail = True
        Catch Ex As Exception
            ShowMessage(Ex.Message, "Warning")
        End Try
    End Function

End Class
