' Checks the exchange grid before a save and returns True only if every row with any input passes
' all checks. Rows with nothing entered are skipped. Each row is checked in a fixed order: date,
' from currency, from amount, to currency, from and to differing, then to amount. At the first
' failure the user sees a message, the grid's current cell moves to the bad cell, the tab control
' switches to index 1 and the grid gets focus, and the function returns False.
Partial Public Class clsScheduler
    Private Function ValidateExchangeDetail() As Boolean
        Try
            ' Starting at False means every Exit Function and the Catch path report failure; only
            ' reaching the end of the loop gives True.
            ValidateExchangeDetail = False
            With mfrm.dgvExchange
                ' Rows are checked top to bottom and the first bad row stops the check; an empty
                ' grid skips the loop and passes.
                For rowCount As Integer = 0 To (.Rows.count - 1)
                    'Validate only the rows where something was entered
                    If Trim((.Item("dgvColExFrom", rowCount).value & "")) <> "" Or _
                       Trim((.Item("dgvColExTo", rowCount).value & "")) <> "" Or _
                       Trim((.Item("dgvColRemark", rowCount).value & "")) <> "" Or _
                       NumberExit(.Item("dgvColFrAmount", rowCount).value & "") Or _
                       NumberExit(.Item("dgvColToAmount", rowCount).value & "") Or _
                       IsDate(.Item("dgvColDate", rowCount).value & "") Then

                        'Validate date
                        If Not IsDate(.Item("dgvColDate", rowCount).value & "") Then
                            ' Every failure branch repeats these steps: message, select the
                            ' offending cell, show tab 1, focus the grid.
                            ShowMessage("Please enter a valid date to save the exchange entry.", "Exchange")
                            .CurrentCell = .Item("dgvColDate", rowCount)
                            mfrm.TCSchedule.SelectedIndex = 1
                            .focus()
                            Exit Function
                        End If

                        'Validate from
                        If Val(.Item("dgvColExFrom", rowCount).Tag & "") <= 0 Then
                            ShowMessage("Please enter a valid currency to save the exchange entry.", "Exchange")
                            .CurrentCell = .Item("dgvColExFrom", rowCount)
                            mfrm.TCSchedule.SelectedIndex = 1
                            .focus()
                            Exit Function
                        End If

                        'Validate from amount
                        If IsNumeric(.Item("dgvColFrAmount", rowCount).value & "") And _
                           (Trim(.Item("dgvColFrAmount", rowCount).value & "")) <> "" Then
                            ' FormatNumber rounds to two places before the compare, so 0.004
                            ' becomes "0.00", counts as 0 and is rejected, while 0.005 rounds up
                            ' to 0.01 and passes.
                            If FormatNumber(.Item("dgvColFrAmount", rowCount).value, 2) <= 0 Then
                                ShowMessage("Please enter a valid amount to save the exchange entry.", "Exchange")
                                .CurrentCell = .Item("dgvColFrAmount", rowCount)
                                mfrm.TCSchedule.SelectedIndex = 1
                                .focus()
                                Exit Function
                            End If  'from amount should be a positive number
                        Else
                            ' A blank or non-numeric from amount lands here, even when other cells
                            ' in the row are filled.
                            ShowMessage("Please enter a valid amount to save the exchange entry.", "Exchange")
                            .CurrentCell = .Item("dgvColFrAmount", rowCount)
                            mfrm.TCSchedule.SelectedIndex = 1
                            .focus()
                            Exit Function
                        End If  'from amount should be numeric and filled

                        'Validate To
                        If Val(.Item("dgvColExTo", rowCount).Tag & "") <= 0 Then
                            ShowMessage("Please enter a valid currency to save the exchange entry.", "Exchange")
                            .CurrentCell = .Item("dgvColExTo", rowCount)
                            mfrm.TCSchedule.SelectedIndex = 1
                            .focus()
                            Exit Function
                        End If

                        'Validate from  and to
                        If Val(.Item("dgvColExFrom", rowCount).Tag & "") = Val(.Item("dgvColExTo", rowCount).Tag & "") Then
                            ShowMessage("You cannot enter the same currency in both from and to fields.", "Exchange")
                            ' The cursor is sent to the to cell, not the from cell.
                            .CurrentCell = .Item("dgvColExTo", rowCount)
                            mfrm.TCSchedule.SelectedIndex = 1
                            .focus()
                            Exit Function
                        End If  'currency from and to should not be the same


                        'Validate Toamount

                        If IsNumeric(.Item("dgvColToAmount", rowCount).value & "") And _
                           (Trim(.Item("dgvColToAmount", rowCount).value & "")) <> "" Then
                            ' Same two-decimal rounding rule as the from amount, so the to amount
                            ' must also round to at least 0.01.
                            If FormatNumber(.Item("dgvColToAmount", rowCount).value & "", 2) <= 0 Then
                                ShowMessage("Please enter a valid amount to save the exchange entry.", "Exchange")
                                .CurrentCell = .Item("dgvColToAmount", rowCount)
                                mfrm.TCSchedule.SelectedIndex = 1
                                .focus()
                                Exit Function
                            End If  'to amount should be a positive number
                        Else
                            ShowMessage("Please enter a valid amount to save the exchange entry.", "Exchange")
                            .CurrentCell = .Item("dgvColToAmount", rowCount)
                            mfrm.TCSchedule.SelectedIndex = 1
                            .focus()
                            Exit Function
                        End If  'to amount should be numeric and filled
                    End If
                Next
            End With
            ' Reached only after every row with input has passed all checks.
            ValidateExchangeDetail = True
        Catch ex As Exception
            ' An unexpected error is shown to the user, and the function still returns False from
            ' the start value.
            ShowMessage(ex.Message, "Exchange")
        End Try
    End Function


End Class
