' Applies an edited exchange rate to the later rows of the expense grid that share the edited
' row's currency. It then shifts the form's total by the net change in base amounts.
Partial Public Class clsScheduler

    Public Sub EditExchangeRate(ByVal pCurrRow As Integer, ByVal pNewVal As Double, ByVal pCurrId As Integer, ByVal pDate As Date)
        Dim db, diffamt As Double
        Dim IsNextExchangeRateFound As Boolean = False

        ' Only rows below pCurrRow are scanned, and a row matches only with the same currency
        ' value and a date on or after the edited row's date.
        For iRow As Integer = pCurrRow + 1 To mfrm.dgvExpense.Rows.count - 1
            If mfrm.dgvExpense.Item("dgvColCurrency", pCurrRow).value = mfrm.dgvExpense.Item("dgvColCurrency", iRow).value And CDate(mfrm.dgvExpense.Item("dgvColDate", iRow).Value).Date >= CDate(mfrm.dgvExpense.Item("dgvColDate", pCurrRow).Value).Date Then
                IsNextExchangeRateFound = True
                Exit For
            End If
        Next

        ' When no later row matches, the method returns without prompting and changes nothing.
        If IsNextExchangeRateFound Then
            Dim msg As DialogResult = ModCommon.ShowMessage("Do you want to reflect the new exchange rate in further transactions?", "YesNo")

            If msg = Windows.Forms.DialogResult.OK Then
                For iRow As Integer = pCurrRow + 1 To mfrm.dgvExpense.Rows.count - 1
                    If mfrm.dgvExpense.Item("dgvColCurrency", pCurrRow).value = mfrm.dgvExpense.Item("dgvColCurrency", iRow).value And CDate(mfrm.dgvExpense.Item("dgvColDate", iRow).Value).Date >= CDate(mfrm.dgvExpense.Item("dgvColDate", pCurrRow).Value).Date Then
                        db = GetDoubleValue(mfrm.dgvExpense.Item("dgvColBase", iRow).Value, 2) 'base cost
                        mfrm.dgvExpense.Item("dgvColExRate", iRow).value = IIf(pNewVal <= 0, 1, pNewVal)
                        'if currency val is 0 or less than 0 then make it 1 else it will be newval (it was taking value as zero)

                        mfrm.dgvExpense.Item("dgvColBase", iRow).Value = FormatNumber(GetDoubleValue(mfrm.dgvExpense.Item("dgvColAmount", iRow).Value, 2) / GetDoubleValue(mfrm.dgvExpense.Item("dgvColExRate", iRow).value, 4), 2, TriState.True, TriState.False, TriState.False)

                        ' diffamt sums each row's change in base. For example, amount 100 at rate
                        ' 1.25 gives base 80.00, and an old base of 90.00 adds -10.
                        diffamt += GetDoubleValue(mfrm.dgvExpense.Item("dgvColBase", iRow).Value, 2) - db
                    End If
                Next iRow

                ' The total is shifted by the net difference rather than rebuilt from the grid.
                mfrm.txttotal.text = GetDoubleValue(mfrm.txttotal.text, 2) + diffamt
            Else
                ' Any other answer leaves every row and the total unchanged.
                Exit Sub
            End If
        End If
    End Sub
End Class
