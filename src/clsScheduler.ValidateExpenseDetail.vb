' Checks every started row of the expense grid before saving and then hands the final verdict to
' ValidateCOH. A row counts as started if any of its description, remark, category, payment mode,
' currency, amount, rate or date cells has content. Each started row must pass its checks in a
' fixed order. The first failure shows a message, moves the current cell to the bad field, selects
' tab index 2 and returns False. An empty exchange rate on a row that passes is set to "1".
Partial Public Class clsScheduler

    Private Function ValidateExpenceDetail() As Boolean
        Try
            ValidateExpenceDetail = False
            With mfrm.dgvExpense
                For intI As Integer = 0 To .Rows.Count - 1
                    ' The Or operators do not short-circuit, so every cell in the row is read. A
                    ' wholly blank row is skipped without any check.
                    If Trim(.Item("dgvColDesc", intI).Value & "") <> "" Or Trim(.Item("dgvColRemark", intI).Value & "") <> "" Or _
                    Trim(.Item("dgvColCategory", intI).Value & "") <> "" Or Trim(.Item("dgvColPymtMode", intI).Value & "") <> "" Or _
                    NumberExit(.Item("dgvColAmount", intI).Value & "") Or NumberExit(.Item("dgvColExRate", intI).Value & "") Or _
                    Trim(.Item("dgvColCurrency", intI).Value & "") <> "" Or IsDate(.Item("dgvColDate", intI).Value & "") = True Then
                        If Trim(.Item("dgvColDesc", intI).Value & "") = "" Then
                            ShowMessage("Please enter a valid description to save the expense entry.", "Expense")
                            .CurrentCell = .Item("dgvColDesc", intI)
                            mfrm.TCSchedule.SelectedIndex = 2
                            .focus()
                            Exit Function
                        ElseIf IsDate(.Item("dgvColDate", intI).Value & "") = False Then
                            ShowMessage("Please enter a valid date to save the expense entry.", "Expense")
                            .CurrentCell = .Item("dgvColDate", intI)
                            mfrm.TCSchedule.SelectedIndex = 2
                            .focus()
                            Exit Function
                        ElseIf Val(.Item("dgvColCategory", intI).Tag & "") <= 0 Then
                            ShowMessage("Please enter a valid category to save the expense entry.", "Expense")
                            .CurrentCell = .Item("dgvColCategory", intI)
                            mfrm.TCSchedule.SelectedIndex = 2
                            .focus()
                            Exit Function
                        ElseIf Val(.Item("dgvColPymtMode", intI).Tag & "") <= 0 Then
                            ShowMessage("Please enter a valid payment mode to save the expense entry.", "Expense")
                            .CurrentCell = .Item("dgvColPymtMode", intI)
                            mfrm.TCSchedule.SelectedIndex = 2
                            .focus()
                            Exit Function
                        ElseIf Trim(.Item("dgvColAmount", intI).Value & "") = "" Then
                            ShowMessage("Please enter a valid amount to save the expense entry.", "Expense")
                            .CurrentCell = .Item("dgvColAmount", intI)
                            mfrm.TCSchedule.SelectedIndex = 2
                            .focus()
                            Exit Function
                        ElseIf Val(.Item("dgvColCurrency", intI).Tag & "") <= 0 Then
                            ShowMessage("Please enter a valid currency to save the expense entry.", "Expense")
                            .CurrentCell = .Item("dgvColCurrency", intI)
                            mfrm.TCSchedule.SelectedIndex = 2
                            .focus()
                            Exit Function
                        ElseIf Not IsNothing(.Item("dgvColExRate", intI).Value) AndAlso (GetDoubleValue(.Item("dgvColExRate", intI).Value, 4) <= 0) Then
                            If CDbl(FormatNumber(.Item("dgvColExRate", intI).Value, 4, , , TriState.False)) <= 0 Then
                                ShowMessage("Please enter a valid exchange rate to save the expense entry.", "Expense")
                                .CurrentCell = .Item("dgvColExRate", intI)
                                mfrm.TCSchedule.SelectedIndex = 2
                                .focus()
                                Exit Function
                            End If
                        End If
                        ' This runs only for rows that passed every check above.
                        If IsNothing(.item("dgvColExRate", intI).value) Then
                            .item("dgvColExRate", intI).value = "1"
                        End If
                    End If
                Next
            End With
            ' The result is True only if every started row passed and ValidateCOH also succeeds.
            ValidateExpenceDetail = ValidateCOH()
        Catch exp As Exception
            ' The return value stays False, as set at the start.
            ShowMessage(exp.Message, "Warning")
        End Try
    End Function

End Class
