' Works out a net balance per currency across the advance, expense and exchange grids on mfrm.
' When gSMCashInHand is set, it rejects the entry if any currency ends up below zero. Two parallel
' arrays act as a small map from currency id to net amount: advances and exchange "to" amounts
' add, while expenses and exchange "from" amounts subtract. Each grid is walked row by row. Rows
' for which IsRowSelected returns False are read from the grid cells and their tags, and the
' others are read from the table of the same name in dSData at the same row index. The four passes
' share the arrays, and because each pass only adds or subtracts, the final totals do not depend
' on the order in which they run.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class clsScheduler

    ''' <summary>
    ''' Returns True unless cash-in-hand checking is on and some currency's net total is negative.
    ''' In that case a message is shown and False is returned.
    ''' </summary>
    Public Function ValidateCurrencySummary() As Boolean

        ' mdCurAmt(i) holds the net amount for the currency id in mlCurId(i). The two arrays are
        ' always grown together, so their indexes stay paired.
        Dim mdCurAmt() As Double
        Dim mlCurId() As Integer

        ' Both arrays start with one element, id 0 and amount 0, which serves as a spare slot.
        ' After each growth by one, a new currency is written into the old last slot, so the final
        ' element is always left at id 0, amount 0. Example: adding currency 5 with 100 turns
        ' ({0},{0}) into ({5,0},{100,0}).
        ReDim mdCurAmt(0)
        ReDim mlCurId(0)

        Dim mlIndex As Integer
        Dim lblnFound As Boolean
        Dim mlLoop As Integer

        With mfrm
            For mlLoop = 0 To .dgvAdvance.Rows.Count - 1

                ' Unselected rows use the live cell values, with the currency id kept in the
                ' currency cell's Tag. Other rows fall through to the ElseIf and are read from the
                ' dSData table instead.
                If Not IsRowSelected(.dgvAdvance, mlLoop) Then
                    ' Blank or non-numeric amounts are skipped before any conversion is attempted.
                    If IsNumeric(.dgvAdvance.Item("dgvColAmount", mlLoop).value & "") And (Not Trim(.dgvAdvance.Item("dgvColAmount", mlLoop).value & "") = "") Then
                        ' Only a positive currency id and a non-zero amount count, so a negative
                        ' advance is still added. FormatNumber with two decimals and no digit
                        ' grouping rounds the amount (1234.567 becomes 1234.57) and leaves text
                        ' that CDbl can read back.
                        If Val(.dgvAdvance.Item("dgvColCurrency", mlLoop).Tag & "") > 0 And (CDbl(FormatNumber(.dgvAdvance.Item("dgvColAmount", mlLoop).value, 2, , , TriState.False)) <> 0) Then
                            lblnFound = False

                            ' Linear search over every slot, spare included. On a match the
                            ' rounded amount is added to that currency's total and the search
                            ' stops.
                            For mlIndex = 0 To UBound(mlCurId)
                                If mlCurId(mlIndex) = Val(.dgvAdvance.Item("dgvColCurrency", mlLoop).Tag & "") Then
                                    mdCurAmt(mlIndex) = mdCurAmt(mlIndex) + FormatNumber(.dgvAdvance.Item("dgvColAmount", mlLoop).value, 2, , , TriState.False)
                                    lblnFound = True
                                    Exit For
                                End If
                            Next

                            If Not lblnFound Then
                                ' New currency: grow both arrays, then fill what was the spare
                                ' slot (UBound - 1), which leaves a fresh spare at the end.
                                ReDim Preserve mdCurAmt(UBound(mdCurAmt) + 1)
                                ReDim Preserve mlCurId(UBound(mlCurId) + 1)
                                mlCurId(UBound(mlCurId) - 1) = .dgvAdvance.Item("dgvColCurrency", mlLoop).Tag
                                mdCurAmt(UBound(mdCurAmt) - 1) = FormatNumber(.dgvAdvance.Item("dgvColAmount", mlLoop).value, 2, , , TriState.False)
                            End If
                        End If
                    End If

                ElseIf Not dSData.Tables("dgvAdvance") Is Nothing Then
                    ' Grid rows beyond the end of the backing table are ignored. Table amounts are
                    ' taken without the id and sign checks applied to grid cells.
                    If mlLoop < dSData.Tables("dgvAdvance").Rows.Count Then
                        'Find if the currency already exists in the list
                        lblnFound = False
                        For mlIndex = 0 To UBound(mlCurId)
                            ' The currency id comes from the CurrencyId column, and the amount
                            ' comes from dgvColAmount through DoubleValue.
                            If mlCurId(mlIndex) = Val(dSData.Tables("dgvAdvance").Rows(mlLoop).Item("CurrencyId") & "") Then
                                mdCurAmt(mlIndex) = mdCurAmt(mlIndex) + DoubleValue(dSData.Tables("dgvAdvance").Rows(mlLoop).Item("dgvColAmount") & "")
                                lblnFound = True
                                Exit For
                            End If
                        Next

                        If Not lblnFound Then
                            ReDim Preserve mdCurAmt(UBound(mdCurAmt) + 1)
                            ReDim Preserve mlCurId(UBound(mlCurId) + 1)
                            mlCurId(UBound(mlCurId) - 1) = Val(dSData.Tables("dgvAdvance").Rows(mlLoop).Item("CurrencyId") & "")
                            mdCurAmt(UBound(mdCurAmt) - 1) = DoubleValue(dSData.Tables("dgvAdvance").Rows(mlLoop).Item("dgvColAmount") & "")
                        End If
                    End If
                End If
            Next


            ' Expense pass: each counted expense reduces the balance of its currency.
            For mlLoop = 0 To .dgvExpense.Rows.Count - 1
                If Not IsRowSelected(.dgvExpense, mlLoop) Then
                    If IsNumeric(.dgvExpense.Item("dgvColAmount", mlLoop).value & "") And (Not Trim(.dgvExpense.Item("dgvColAmount", mlLoop).value & "") = "") Then

                        ' An expense counts only when the amount cell's Tag is 1, the currency id
                        ' is positive and the rounded amount is above zero. Zero or negative
                        ' expenses are skipped, unlike advances.
                        If Val(.dgvExpense.Item("dgvColAmount", mlLoop).Tag & "") = 1 And Val(.dgvExpense.Item("dgvColCurrency", mlLoop).Tag & "") > 0 And _
                                (CDbl(FormatNumber(.dgvExpense.Item("dgvColAmount", mlLoop).value, 2, , , TriState.False)) > 0) Then

                            'Find if the currency already exists in the list
                            lblnFound = False
                            For mlIndex = 0 To UBound(mlCurId)
                                If mlCurId(mlIndex) = Val(.dgvExpense.Item("dgvColCurrency", mlLoop).Tag) Then
                                    ' Subtracted, so a currency touched only by expenses ends with
                                    ' a negative total.
                                    mdCurAmt(mlIndex) = mdCurAmt(mlIndex) - DoubleValue(FormatNumber(.dgvExpense.Item("dgvColAmount", mlLoop).value, 2, , , TriState.False))
                                    lblnFound = True
                                    Exit For
                                End If
                            Next

                            If Not lblnFound Then
                                ReDim Preserve mdCurAmt(UBound(mdCurAmt) + 1)
                                ReDim Preserve mlCurId(UBound(mlCurId) + 1)
                                mlCurId(UBound(mlCurId) - 1) = .dgvExpense.Item("dgvColCurrency", mlLoop).Tag()
                                ' A first-seen expense currency starts at the negated amount, so
                                ' an expense of 50 gives -50.
                                mdCurAmt(UBound(mdCurAmt) - 1) = 0 - CDbl(FormatNumber(.dgvExpense.Item("dgvColAmount", mlLoop).value, 2, , , TriState.False))
                            End If
                        End If
                    End If
                ElseIf Not dSData.Tables("dgvExpense") Is Nothing Then
                    If mlLoop < dSData.Tables("dgvExpense").Rows.Count Then
                        ' For rows read from the table, the Prmcoh column takes the place of the
                        ' grid's amount-cell Tag: only rows where it equals 1 are counted.
                        If Val(dSData.Tables("dgvExpense").Rows(mlLoop).Item("Prmcoh") & "") = 1 Then
                            lblnFound = False
                            For mlIndex = 0 To UBound(mlCurId)
                                If mlCurId(mlIndex) = Val(dSData.Tables("dgvExpense").Rows(mlLoop).Item("CurrencyId") & "") Then
                                    mdCurAmt(mlIndex) = mdCurAmt(mlIndex) - DoubleValue(dSData.Tables("dgvExpense").Rows(mlLoop).Item("dgvColAmount") & "")
                                    lblnFound = True
                                    Exit For
                                End If
                            Next

                            If Not lblnFound Then
                                ReDim Preserve mdCurAmt(UBound(mdCurAmt) + 1)
                                ReDim Preserve mlCurId(UBound(mlCurId) + 1)
                                mlCurId(UBound(mlCurId) - 1) = Val(dSData.Tables("dgvExpense").Rows(mlLoop).Item("CurrencyId") & "")
                                mdCurAmt(UBound(mdCurAmt) - 1) = 0 - DoubleValue(dSData.Tables("dgvExpense").Rows(mlLoop).Item("dgvColAmount") & "")
                            End If
                        End If
                    End If
                End If
            Next

            ' First exchange pass: the amount given up, dgvColFrAmount in the dgvColExFrom
            ' currency, is subtracted.
            For mlLoop = 0 To .dgvExchange.Rows.Count - 1
                If Not IsRowSelected(.dgvExchange, mlLoop) Then
                    If IsNumeric(.dgvExchange.Item("dgvColFrAmount", mlLoop).value & "") And (Not Trim(.dgvExchange.Item("dgvColFrAmount", mlLoop).value & "") = "") Then
                        If Val(.dgvExchange.Item("dgvColExFrom", mlLoop).Tag & "") > 0 And (CDbl(FormatNumber(.dgvExchange.Item("dgvColFrAmount", mlLoop).value, 2, , , TriState.False)) > 0) Then
                            lblnFound = False
                            For mlIndex = 0 To UBound(mlCurId)
                                If mlCurId(mlIndex) = Val(.dgvExchange.Item("dgvColExFrom", mlLoop).tag) Then
                                    mdCurAmt(mlIndex) = mdCurAmt(mlIndex) - DoubleValue(FormatNumber(.dgvExchange.Item("dgvColFrAmount", mlLoop).value, 2, , , TriState.False))
                                    lblnFound = True
                                    Exit For
                                End If
                            Next

                            If Not lblnFound Then
                                ReDim Preserve mdCurAmt(UBound(mdCurAmt) + 1)
                                ReDim Preserve mlCurId(UBound(mlCurId) + 1)
                                mlCurId(UBound(mlCurId) - 1) = .dgvExchange.Item("dgvColExFrom", mlLoop).Tag()
                                mdCurAmt(UBound(mdCurAmt) - 1) = 0 - DoubleValue(FormatNumber(.dgvExchange.Item("dgvColFrAmount", mlLoop).value, 2, , , TriState.False))
                            End If
                        End If
                    End If
                ElseIf Not dSData.Tables("dgvExchange") Is Nothing Then
                    If mlLoop < dSData.Tables("dgvExchange").Rows.Count Then
                        lblnFound = False
                        For mlIndex = 0 To UBound(mlCurId)
                            ' Table rows use ExchFromId for the currency and dgvColFrAmount for
                            ' the amount.
                            If mlCurId(mlIndex) = Val(dSData.Tables("dgvExchange").Rows(mlLoop).Item("ExchFromId") & "") Then
                                mdCurAmt(mlIndex) = mdCurAmt(mlIndex) - DoubleValue(dSData.Tables("dgvExchange").Rows(mlLoop).Item("dgvColFrAmount") & "")
                                lblnFound = True
                                Exit For
                            End If
                        Next

                        If Not lblnFound Then
                            ReDim Preserve mdCurAmt(UBound(mdCurAmt) + 1)
                            ReDim Preserve mlCurId(UBound(mlCurId) + 1)
                            mlCurId(UBound(mlCurId) - 1) = Val(dSData.Tables("dgvExchange").Rows(mlLoop).Item("ExchFromId") & "")
                            mdCurAmt(UBound(mdCurAmt) - 1) = 0 - DoubleValue(dSData.Tables("dgvExchange").Rows(mlLoop).Item("dgvColFrAmount") & "")
                        End If
                    End If
                End If
            Next

            ' Second exchange pass walks the same rows again for the received side, adding
            ' dgvColToAmount to the dgvColExTo currency. Example: exchanging 100 of currency 1 for
            ' 80 of currency 2 contributes -100 to currency 1 and +80 to currency 2.
            For mlLoop = 0 To .dgvExchange.Rows.Count - 1
                If Not IsRowSelected(.dgvExchange, mlLoop) Then

                    If IsNumeric(.dgvExchange.Item("dgvColToAmount", mlLoop).value & "") And (Not Trim(.dgvExchange.Item("dgvColToAmount", mlLoop).value & "") = "") Then
                        If Val(.dgvExchange.Item("dgvColExTo", mlLoop).Tag & "") > 0 And (CDbl(FormatNumber(.dgvExchange.Item("dgvColToAmount", mlLoop).value & "", 2, , , TriState.False)) > 0) Then
                            lblnFound = False
                            For mlIndex = 0 To UBound(mlCurId)
                                If mlCurId(mlIndex) = Val(.dgvExchange.Item("dgvColExTo", mlLoop).tag & "") Then
                                    mdCurAmt(mlIndex) = mdCurAmt(mlIndex) + CDbl(FormatNumber(.dgvExchange.Item("dgvColToAmount", mlLoop).value & "", 2, , , TriState.False))
                                    lblnFound = True
                                    Exit For
                                End If
                            Next

                            If Not lblnFound Then
                                ReDim Preserve mdCurAmt(UBound(mdCurAmt) + 1)
                                ReDim Preserve mlCurId(UBound(mlCurId) + 1)
                                ' The Tag is joined with an empty string and converted to Integer
                                ' by the assignment.
                                mlCurId(UBound(mlCurId) - 1) = .dgvExchange.Item("dgvColExTo", mlLoop).Tag() & ""
                                mdCurAmt(UBound(mdCurAmt) - 1) = CDbl(FormatNumber(.dgvExchange.Item("dgvColToAmount", mlLoop).value, 2, , , TriState.False))
                            End If
                        End If
                    End If

                ElseIf Not dSData.Tables("dgvExchange") Is Nothing Then
                    If mlLoop < dSData.Tables("dgvExchange").Rows.Count Then
                        lblnFound = False
                        For mlIndex = 0 To UBound(mlCurId)
                            ' Table rows use ExchToId for the currency and dgvColToAmount for the
                            ' amount.
                            If mlCurId(mlIndex) = Val(dSData.Tables("dgvExchange").Rows(mlLoop).Item("ExchToId") & "") Then
                                mdCurAmt(mlIndex) = mdCurAmt(mlIndex) + DoubleValue(dSData.Tables("dgvExchange").Rows(mlLoop).Item("dgvColToAmount") & "")
                                lblnFound = True
                                Exit For
                            End If
                        Next

                        If Not lblnFound Then
                            ReDim Preserve mdCurAmt(UBound(mdCurAmt) + 1)
                            ReDim Preserve mlCurId(UBound(mlCurId) + 1)
                            mlCurId(UBound(mlCurId) - 1) = Val(dSData.Tables("dgvExchange").Rows(mlLoop).Item("ExchToId") & "")
                            mdCurAmt(UBound(mdCurAmt) - 1) = DoubleValue(dSData.Tables("dgvExchange").Rows(mlLoop).Item("dgvColToAmount") & "")
                        End If
                    End If
                End If
            Next
        End With

        ' Default result. It stays True whenever the cash check is off, whatever the totals are.
        ValidateCurrencySummary = True

        'Check Cash in Hand
        If gSMCashInHand Then
            ' Checks every slot, including the spare at the end. The first negative total shows
            ' one message and ends the check. Example: an advance of 200 against expenses of 250
            ' in one currency gives -50 and fails.
            For mlLoop = 0 To UBound(mdCurAmt)
                If mdCurAmt(mlLoop) < 0 Then
                    ShowMessage("You have insufficient cash in hand.", "Currency")
                    ValidateCurrencySummary = False
                    Exit For
                End If
            Next
        End If

        ' Releases the local arrays once the result has been decided.
        mlCurId = Nothing
        mdCurAmt = Nothing

    End Function

End Class
