' Recomputes the per-currency cash-on-hand grid (dgvCOH on the form in mfrm) by netting the
' advance, expense and exchange grids. Currencies are seeded from the rows already in dgvCOH. Each
' qualifying source row then adds to or subtracts from its currency's running total. When a grid's
' amount cell is blank or not numeric, the same-numbered row of the same-named table in dSData is
' used instead. Totals live in three parallel arrays sharing one index (id, label, amount), and
' each array grows by one slot when a new currency id turns up. Finally dgvCOH is cleared and
' rewritten with every non-zero total, and nothing is recalculated while blnLoad is set.
Partial Public Class clsScheduler

    Public Function RefreshCurrencySummary() As Boolean
        Dim blnFound As Boolean
        Dim intItemNo As Integer
        Dim intCount As Integer
        ' The default result is True, so the early exit below reports success without touching the
        ' grid.
        RefreshCurrencySummary = True
        If blnLoad Then Exit Function

        ' VB array bounds are upper indices, so each array gets rows.count + 1 slots, enough for
        ' every dgvCOH row before trimming. stCurrencyValue starts at zero, so totals are rebuilt
        ' from the source grids on each call rather than added to the figures dgvCOH showed
        ' before.
        Dim intCurrency(mfrm.dgvCOH.rows.count) As Integer
        Dim stCurrencyLabel(mfrm.dgvCOH.rows.count) As String
        Dim stCurrencyValue(mfrm.dgvCOH.rows.count) As Double

        ' intCounter packs the kept currencies into the front of the arrays, skipping dgvCOH rows
        ' whose currency Tag is empty or not positive.
        Dim intCounter As Integer = 0
        For intItemNo = 0 To mfrm.dgvCOH.Rows.count - 1
            ' Appending & "" turns a Nothing Tag into an empty string, and Val of that is 0, so
            ' rows with no currency are filtered out here. Only id and label are copied; the
            ' existing total cell is ignored.
            If Val(mfrm.dgvCOH.Item("dgvColCurrency", intItemNo).Tag & "") > 0 Then
                intCurrency(intCounter) = Val(mfrm.dgvCOH.Item("dgvColCurrency", intItemNo).Tag & "")
                stCurrencyLabel(intCounter) = mfrm.dgvCOH.Item("dgvColCurrency", intItemNo).value & ""
                intCounter = intCounter + 1
            End If
        Next

        ' Trims the arrays to the kept count. If no dgvCOH row had a currency, the upper bound
        ' becomes -1, which yields zero-length arrays, and later lookups then always append.
        ReDim Preserve intCurrency(intCounter - 1)
        ReDim Preserve stCurrencyLabel(intCounter - 1)
        ReDim Preserve stCurrencyValue(intCounter - 1)

        'advance cash 
        '----------------------
        For intItemNo = 0 To mfrm.dgvAdvance.Rows.count - 1
            ' Grid rows with a usable amount take this branch. Anything else falls through to the
            ' dSData table row at the same index.
            If IsNumeric(mfrm.dgvAdvance.Item("dgvColAmount", intItemNo).value & "") = True And Trim(mfrm.dgvAdvance.Item("dgvColAmount", intItemNo).value & "") <> "" Then
                ' In the grid branch any non-zero amount counts, so a negative advance lowers the
                ' total. The table fallback below accepts only positive amounts.
                If Val(mfrm.dgvAdvance.Item("dgvColCurrency", intItemNo).tag & "") > 0 And GetDoubleValue(mfrm.dgvAdvance.Item("dgvColAmount", intItemNo).value, 2) <> 0 Then
                    blnFound = False
                    ' A linear search by currency id. It stops at the first match, so if dgvCOH
                    ' held the same id twice, the second slot stays at zero and is dropped when
                    ' the grid is rewritten.
                    For intCount = 0 To intCurrency.Length - 1
                        If intCurrency(intCount) = Val(mfrm.dgvAdvance.Item("dgvColCurrency", intItemNo).tag & "") Then
                            stCurrencyValue(intCount) = stCurrencyValue(intCount) + GetDoubleValue(mfrm.dgvAdvance.Item("dgvColAmount", intItemNo).value, 2)

                            blnFound = True
                            Exit For
                        End If
                    Next

                    If blnFound = False Then
                        ' ReDim Preserve with the current Length as the new upper bound grows each
                        ' parallel array by exactly one slot and keeps earlier entries, so Length
                        ' - 1 below is the new slot.
                        ReDim Preserve intCurrency(intCurrency.Length)
                        ReDim Preserve stCurrencyLabel(stCurrencyLabel.Length)
                        ReDim Preserve stCurrencyValue(stCurrencyValue.Length)

                        intCurrency(intCurrency.Length - 1) = mfrm.dgvAdvance.Item("dgvColCurrency", intItemNo).tag
                        stCurrencyLabel(stCurrencyLabel.Length - 1) = mfrm.dgvAdvance.Item("dgvColCurrency", intItemNo).Value
                        stCurrencyValue(stCurrencyValue.Length - 1) = GetDoubleValue(mfrm.dgvAdvance.Item("dgvColAmount", intItemNo).Value, 2)
                    End If
                End If
            Else
                ' The fallback relies on row intItemNo of the dSData table matching row intItemNo
                ' of the grid. If the table is missing or shorter, the grid row is skipped.
                If dSData.Tables("dgvAdvance") Is Nothing = False Then
                    If dSData.Tables("dgvAdvance").Rows.Count > intItemNo Then
                        ' Here the id comes from the CurrencyId column and the label from the
                        ' dgvColCurrency column, not from cell Tag and Value as in the grid
                        ' branch.
                        If GetDoubleValue(dSData.Tables("dgvAdvance").rows(intItemNo)("dgvColAmount"), 2) > 0 And Val(dSData.Tables("dgvAdvance").rows(intItemNo)("CurrencyId") & "") > 0 Then
                            blnFound = False
                            For intCount = 0 To intCurrency.Length - 1
                                If intCurrency(intCount) = Val(dSData.Tables("dgvAdvance").rows(intItemNo)("CurrencyId") & "") Then
                                    stCurrencyValue(intCount) = stCurrencyValue(intCount) + GetDoubleValue(dSData.Tables("dgvAdvance").rows(intItemNo)("dgvColAmount"), 2)

                                    blnFound = True
                                    Exit For
                                End If
                            Next

                            If blnFound = False Then
                                ReDim Preserve intCurrency(intCurrency.Length)
                                ReDim Preserve stCurrencyLabel(stCurrencyLabel.Length)
                                ReDim Preserve stCurrencyValue(stCurrencyValue.Length)

                                intCurrency(intCurrency.Length - 1) = Val(dSData.Tables("dgvAdvance").rows(intItemNo)("CurrencyId") & "")
                                stCurrencyLabel(stCurrencyLabel.Length - 1) = dSData.Tables("dgvAdvance").rows(intItemNo)("dgvColCurrency") & ""
                                stCurrencyValue(stCurrencyValue.Length - 1) = GetDoubleValue(dSData.Tables("dgvAdvance").rows(intItemNo)("dgvColAmount"), 2)
                            End If
                        End If
                    End If
                End If
            End If
        Next
        '----------------------

        For intItemNo = 0 To mfrm.dgvExpense.Rows.count - 1
            If IsNumeric(mfrm.dgvExpense.Item("dgvColAmount", intItemNo).value & "") = True And Trim(mfrm.dgvExpense.Item("dgvColAmount", intItemNo).value & "") <> "" Then
                ' Expenses reduce cash only when the amount cell's Tag is exactly 1, the currency
                ' Tag is positive and the amount is positive. Other expense rows leave every total
                ' unchanged.
                If Val(mfrm.dgvExpense.Item("dgvColAmount", intItemNo).Tag & "") = 1 And Val(mfrm.dgvExpense.Item("dgvColCurrency", intItemNo).Tag & "") > 0 And GetDoubleValue(mfrm.dgvExpense.Item("dgvColAmount", intItemNo).value, 2) > 0 Then
                    blnFound = False
                    For intCount = 0 To intCurrency.Length - 1
                        If intCurrency(intCount) = Val(mfrm.dgvExpense.Item("dgvColCurrency", intItemNo).Tag & "") Then
                            stCurrencyValue(intCount) = stCurrencyValue(intCount) - GetDoubleValue(mfrm.dgvExpense.Item("dgvColAmount", intItemNo).value, 2)

                            blnFound = True
                            Exit For
                        End If
                    Next

                    If blnFound = False Then
                        ReDim Preserve intCurrency(intCurrency.Length)
                        ReDim Preserve stCurrencyLabel(stCurrencyLabel.Length)
                        ReDim Preserve stCurrencyValue(stCurrencyValue.Length)

                        intCurrency(intCurrency.Length - 1) = mfrm.dgvExpense.Item("dgvColCurrency", intItemNo).tag
                        stCurrencyLabel(stCurrencyLabel.Length - 1) = mfrm.dgvExpense.Item("dgvColCurrency", intItemNo).Value
                        ' A currency first seen through an expense starts negative. For example,
                        ' an expense of 25 in a currency not yet listed gives a total of -25.
                        stCurrencyValue(stCurrencyValue.Length - 1) = 0 - GetDoubleValue(mfrm.dgvExpense.Item("dgvColAmount", intItemNo).Value, 2)
                    End If
                End If
            Else
                ' Same index-matching fallback as for advances, reading the dgvExpense table in
                ' dSData.
                If dSData.Tables("dgvExpense") Is Nothing = False Then
                    If dSData.Tables("dgvExpense").Rows.Count > intItemNo Then
                        ' The table fallback filters on a PymtModeId column equal to 7 instead of
                        ' the cell Tag test used in the grid branch. Its amount check uses Val,
                        ' while the subtraction uses GetDoubleValue.
                        If Val(dSData.Tables("dgvExpense").rows(intItemNo)("dgvColAmount") & "") > 0 And Val(dSData.Tables("dgvExpense").rows(intItemNo)("CurrencyId") & "") > 0 And Val(dSData.Tables("dgvExpense").rows(intItemNo)("PymtModeId") & "") = 7 Then
                            blnFound = False
                            For intCount = 0 To intCurrency.Length - 1
                                If intCurrency(intCount) = Val(dSData.Tables("dgvExpense").rows(intItemNo)("CurrencyId") & "") Then
                                    stCurrencyValue(intCount) = stCurrencyValue(intCount) - GetDoubleValue(dSData.Tables("dgvExpense").rows(intItemNo)("dgvColAmount"), 2)

                                    blnFound = True
                                    Exit For
                                End If
                            Next

                            If blnFound = False Then
                                ReDim Preserve intCurrency(intCurrency.Length)
                                ReDim Preserve stCurrencyLabel(stCurrencyLabel.Length)
                                ReDim Preserve stCurrencyValue(stCurrencyValue.Length)

                                intCurrency(intCurrency.Length - 1) = Val(dSData.Tables("dgvExpense").rows(intItemNo)("CurrencyId") & "")
                                stCurrencyLabel(stCurrencyLabel.Length - 1) = dSData.Tables("dgvExpense").rows(intItemNo)("dgvColCurrency") & ""
                                stCurrencyValue(stCurrencyValue.Length - 1) = 0 - GetDoubleValue(dSData.Tables("dgvExpense").rows(intItemNo)("dgvColAmount"), 2)
                            End If
                        End If
                    End If
                End If
            End If
        Next

        ' First pass over the exchange grid: the "from" side subtracts dgvColFrAmount from the
        ' currency in dgvColExFrom.
        For intItemNo = 0 To mfrm.dgvExchange.Rows.count - 1
            If IsNumeric(mfrm.dgvExchange.Item("dgvColFrAmount", intItemNo).value & "") = True And Trim(mfrm.dgvExchange.Item("dgvColFrAmount", intItemNo).value & "") <> "" Then
                ' Only positive amounts with a positive from-currency Tag count, so a half-filled
                ' exchange row changes nothing.
                If Val(mfrm.dgvExchange.Item("dgvColExFrom", intItemNo).Tag & "") > 0 And GetDoubleValue(mfrm.dgvExchange.Item("dgvColFrAmount", intItemNo).value, 2) > 0 Then
                    blnFound = False
                    For intCount = 0 To intCurrency.Length - 1
                        If intCurrency(intCount) = Val(mfrm.dgvExchange.Item("dgvColExFrom", intItemNo).Tag & "") Then
                            stCurrencyValue(intCount) = stCurrencyValue(intCount) - GetDoubleValue(mfrm.dgvExchange.Item("dgvColFrAmount", intItemNo).value, 2)

                            blnFound = True
                            Exit For
                        End If
                    Next

                    If blnFound = False Then
                        ReDim Preserve intCurrency(intCurrency.Length)
                        ReDim Preserve stCurrencyLabel(stCurrencyLabel.Length)
                        ReDim Preserve stCurrencyValue(stCurrencyValue.Length)

                        intCurrency(intCurrency.Length - 1) = mfrm.dgvExchange.Item("dgvColExFrom", intItemNo).tag
                        stCurrencyLabel(stCurrencyLabel.Length - 1) = mfrm.dgvExchange.Item("dgvColExFrom", intItemNo).Value
                        stCurrencyValue(stCurrencyValue.Length - 1) = 0 - GetDoubleValue(mfrm.dgvExchange.Item("dgvColFrAmount", intItemNo).Value, 2)
                    End If
                End If
            Else
                If dSData.Tables("dgvExchange") Is Nothing = False Then
                    If dSData.Tables("dgvExchange").Rows.Count > intItemNo Then
                        ' Fallback reads ExchFromId and dgvColFrAmount from the dgvExchange table
                        ' row at the same index.
                        If Val(dSData.Tables("dgvExchange").rows(intItemNo)("dgvColFrAmount") & "") > 0 And Val(dSData.Tables("dgvExchange").rows(intItemNo)("ExchFromId") & "") > 0 Then
                            blnFound = False
                            For intCount = 0 To intCurrency.Length - 1
                                If intCurrency(intCount) = Val(dSData.Tables("dgvExchange").rows(intItemNo)("ExchFromId") & "") Then
                                    stCurrencyValue(intCount) = stCurrencyValue(intCount) - GetDoubleValue(dSData.Tables("dgvExchange").rows(intItemNo)("dgvColFrAmount"), 2)

                                    blnFound = True
                                    Exit For
                                End If
                            Next

                            If blnFound = False Then
                                ReDim Preserve intCurrency(intCurrency.Length)
                                ReDim Preserve stCurrencyLabel(stCurrencyLabel.Length)
                                ReDim Preserve stCurrencyValue(stCurrencyValue.Length)

                                intCurrency(intCurrency.Length - 1) = Val(dSData.Tables("dgvExchange").rows(intItemNo)("ExchFromId") & "")
                                stCurrencyLabel(stCurrencyLabel.Length - 1) = dSData.Tables("dgvExchange").rows(intItemNo)("dgvColExFrom") & ""
                                stCurrencyValue(stCurrencyValue.Length - 1) = 0 - GetDoubleValue(dSData.Tables("dgvExchange").rows(intItemNo)("dgvColFrAmount"), 2)
                            End If
                        End If
                    End If
                End If
            End If
        Next

        ' Second pass over the same rows: the "to" side adds dgvColToAmount to the currency in
        ' dgvColExTo. For example, starting from USD 70, exchanging 50 USD for 45 EUR leaves USD
        ' 20 and EUR 45. Each side is checked on its own, so a row may count on one side only.
        For intItemNo = 0 To mfrm.dgvExchange.Rows.count - 1
            If IsNumeric(mfrm.dgvExchange.Item("dgvColToAmount", intItemNo).value & "") = True And Trim(mfrm.dgvExchange.Item("dgvColToAmount", intItemNo).value & "") <> "" Then
                If Val(mfrm.dgvExchange.Item("dgvColExTo", intItemNo).Tag & "") > 0 And GetDoubleValue(mfrm.dgvExchange.Item("dgvColToAmount", intItemNo).value, 2) > 0 Then
                    blnFound = False
                    For intCount = 0 To intCurrency.Length - 1
                        If intCurrency(intCount) = Val(mfrm.dgvExchange.Item("dgvColExTo", intItemNo).Tag & "") Then
                            stCurrencyValue(intCount) = stCurrencyValue(intCount) + GetDoubleValue(mfrm.dgvExchange.Item("dgvColToAmount", intItemNo).value, 2)

                            blnFound = True
                            Exit For
                        End If
                    Next

                    If blnFound = False Then
                        ReDim Preserve intCurrency(intCurrency.Length)
                        ReDim Preserve stCurrencyLabel(stCurrencyLabel.Length)
                        ReDim Preserve stCurrencyValue(stCurrencyValue.Length)

                        intCurrency(intCurrency.Length - 1) = mfrm.dgvExchange.Item("dgvColExTo", intItemNo).tag
                        stCurrencyLabel(stCurrencyLabel.Length - 1) = mfrm.dgvExchange.Item("dgvColExTo", intItemNo).Value
                        stCurrencyValue(stCurrencyValue.Length - 1) = GetDoubleValue(mfrm.dgvExchange.Item("dgvColToAmount", intItemNo).Value, 2)
                    End If
                End If
            Else
                If dSData.Tables("dgvExchange") Is Nothing = False Then
                    If dSData.Tables("dgvExchange").Rows.Count > intItemNo Then
                        ' Fallback for the to side uses ExchToId and dgvColToAmount from the same
                        ' dSData row.
                        If GetDoubleValue(dSData.Tables("dgvExchange").rows(intItemNo)("dgvColToAmount"), 2) > 0 And Val(dSData.Tables("dgvExchange").rows(intItemNo)("ExchToId") & "") > 0 Then
                            blnFound = False
                            For intCount = 0 To intCurrency.Length - 1
                                If intCurrency(intCount) = Val(dSData.Tables("dgvExchange").rows(intItemNo)("ExchToId") & "") Then
                                    stCurrencyValue(intCount) = stCurrencyValue(intCount) + GetDoubleValue(dSData.Tables("dgvExchange").rows(intItemNo)("dgvColToAmount"), 2)

                                    blnFound = True
                                    Exit For
                                End If
                            Next

                            If blnFound = False Then
                                ReDim Preserve intCurrency(intCurrency.Length)
                                ReDim Preserve stCurrencyLabel(stCurrencyLabel.Length)
                                ReDim Preserve stCurrencyValue(stCurrencyValue.Length)

                                intCurrency(intCurrency.Length - 1) = Val(dSData.Tables("dgvExchange").rows(intItemNo)("ExchToId") & "")
                                stCurrencyLabel(stCurrencyLabel.Length - 1) = dSData.Tables("dgvExchange").rows(intItemNo)("dgvColExTo") & ""
                                stCurrencyValue(stCurrencyValue.Length - 1) = GetDoubleValue(dSData.Tables("dgvExchange").rows(intItemNo)("dgvColToAmount"), 2)
                            End If
                        End If
                    End If
                End If
            End If
        Next

        ' With no currencies at all, dgvCOH is left exactly as it was.
        If intCurrency.Length > 0 Then
            ' Clearing first means rows for currencies that now net to zero disappear instead of
            ' keeping stale totals.
            mfrm.dgvCOH.rows.clear()

            ' Adds one row per collected currency. Rows left unfilled by the loop below, because
            ' their total was zero, remain blank at the end of the grid.
            mfrm.dgvCOH.rows.add(intCurrency.Length)

            intCounter = 0

            For intItemNo = 0 To intCurrency.Length - 1
                ' Zero totals are dropped and intCounter compacts the kept ones to the top. For
                ' example, totals USD 20, GBP 0 and EUR 45 fill rows 0 and 1, and row 2 stays
                ' blank.
                If stCurrencyValue(intItemNo) <> 0 And intCurrency(intItemNo) > 0 Then
                    mfrm.dgvCOH.Item("dgvColCurrency", intCounter).tag = intCurrency(intItemNo)
                    mfrm.dgvCOH.Item("dgvColCurrency", intCounter).value = stCurrencyLabel(intItemNo)

                    ' FormatNumber with two decimals, a leading zero, parentheses for negatives
                    ' and no digit grouping, so -1234.5 is shown as (1234.50).
                    mfrm.dgvCOH.Item("dgvColTotal", intCounter).value = FormatNumber(stCurrencyValue(intItemNo), 2, TriState.True, TriState.True, TriState.False)

                    intCounter = intCounter + 1
                End If
            Next
        End If

        ' blnFound holds only the outcome of the last currency lookup made in any loop. The result
        ' is True when no row qualified or the last qualifying row added a new currency. It is
        ' False when that row matched a currency already listed.
        Return Not blnFound
    End Function

End Class
