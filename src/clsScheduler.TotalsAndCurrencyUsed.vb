' Checks balances, totals expenses and reads currency data for the scheduler form, using the grids
' on mfrm, the in-memory tables in dSData and the Access database through AccessConn. The cash
' check and the expense total read grid cells, and the total falls back to the dSData expense
' table when a cell is not numeric. GetCurrencyRate returns 1 for the selected base currency and
' otherwise reads the stored rate. CurrencyUsed first queries three database tables through
' MasterDataAlreadyUsed, then searches the advance, exchange and expense data in memory and in the
' grids.
Imports System.Data.OleDb

Partial Public Class clsScheduler

#Region "Private Variable Declarations"
#End Region


    ''' <summary>
    ''' When gSMCashInHand is off, this returns True at once; otherwise the first row whose
    ''' third-column value, read through GetDoubleValue, is below zero shows a message and returns
    ''' False.
    ''' </summary>
    Public Function ValidateCOH() As Boolean
        If gSMCashInHand = True Then
            ' The result stays False if the loop exits early on a negative balance.
            ValidateCOH = False       '//as initialisation
            For i As Integer = 0 To mfrm.dgvCOH.Rows.Count - 1
                If GetDoubleValue(mfrm.dgvCOH.item(2, i).value & "", 2) < 0 Then
                    ShowMessage("You have insufficient cash in hand.", "Currency")
                    Exit Function
                End If
            Next
            ValidateCOH = True
        Else
            ValidateCOH = True
        End If
    End Function


    Public Sub CalculateExpTotal()
        Dim objControl As Object
        Dim dtMoney As Double
        objControl = mfrm.dgvExpense
        dtMoney = 0
        For iCount As Integer = 0 To objControl.Rows.count - 1
            ' Only non-blank numeric cells are added, each rounded by FormatNumber to two decimals
            ' without digit grouping so CDbl can parse it again; e.g. 10.456 adds 10.46. Any other
            ' cell adds the same row's dgvColBase value from the dSData table, if that row exists.
            If IsNumeric(objControl.item("dgvColBase", iCount).value & "") And Trim(objControl.item("dgvColBase", iCount).value & "") <> "" Then
                dtMoney += CDbl(FormatNumber(objControl.item("dgvColBase", iCount).value, 2, , , TriState.False))
            Else
                If Not dSData.Tables("dgvExpense") Is Nothing Then
                    If dSData.Tables("dgvExpense").Rows.Count > iCount Then
                        dtMoney += dSData.Tables("dgvExpense").Rows(iCount).Item("dgvColBase")
                    End If
                End If
            End If
        Next

        ' Shows a leading zero and puts negatives in parentheses, so -5 displays as "(5.00)". The
        ' box is then disabled so the total cannot be typed over.
        mfrm.txtTotal.Text = FormatNumber(dtMoney, 2, TriState.True, TriState.True, TriState.False)
        mfrm.txtTotal.Enabled = False
        objControl = Nothing
    End Sub

    Public Function GetCurrencyRate(ByVal CurrId As Integer, ByVal Index As Integer) As Double
        Dim oCmd As OleDbCommand = Nothing
        Dim dtRate As Double
        Try
            ' When no base currency is chosen (index 0 or -1), this selects the position of
            ' gDefltCurrId in ArrCurrency before the comparison below.
            If mfrm.CmbBaseCurrency.selectedIndex <= 0 Then
                mfrm.CmbBaseCurrency.selectedIndex = Array.IndexOf(ArrCurrency, gDefltCurrId)
            End If
            If CurrId = ArrCurrency(mfrm.CmbBaseCurrency.selectedIndex) Then
                dtRate = 1
            ElseIf dtRate = 0 Then
                oCmd = New Data.OleDb.OleDbCommand
                oCmd.Connection = AccessConn
                oCmd.CommandType = CommandType.Text
                oCmd.CommandText = " SELECT Curr_Rate FROM  CurrencyMaster where Curr_Id=" & CurrId
                dtRate = GetDoubleValue(oCmd.ExecuteScalar() & "", 4)
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
        Return dtRate
    End Function

    ''' <summary>
    ''' Runs a query meant to select the literal 'x'. The result is True only when the first value,
    ''' trimmed, equals "x". No rows or any error gives False.
    ''' </summary>
    Private Function MasterDataAlreadyUsed(ByVal StrQry As String) As Boolean
        Dim OCmd As OleDbCommand = Nothing
        Try
            OCmd = New OleDbCommand
            OCmd.Connection = AccessConn
            OCmd.CommandText = StrQry
            OCmd.CommandType = CommandType.Text
            If Trim(OCmd.ExecuteScalar) = "x" Then
                MasterDataAlreadyUsed = True
            Else
                MasterDataAlreadyUsed = False
            End If
        Catch ex As Exception
            MasterDataAlreadyUsed = False
        Finally
            If Not OCmd Is Nothing Then
                OCmd.Dispose()
                OCmd = Nothing
            End If
        End Try
    End Function

    Public Function CurrencyUsed(ByVal pCurrencyId As Integer) As Boolean
        CurrencyUsed = False
        Try
            ' Or, unlike OrElse, runs all three queries even when the first one already finds a
            ' match.
            If MasterDataAlreadyUsed("select 'x' from RecPayDetail where RP_CurrId=" & pCurrencyId) Or MasterDataAlreadyUsed("select 'x' from CurrExchangeDetail where Ex_SCurrId=" & pCurrencyId & " or Ex_DCurrId=" & pCurrencyId) _
          Or MasterDataAlreadyUsed("select 'x' from ExpenceDetail where ExpD_CurrId=" & pCurrencyId) Then
                CurrencyUsed = True
            Else
                ' Grid rows up to the table's row count count as checked by its Select, so each
                ' loop only reads the Tag of the later grid rows. For example, 3 table rows and 5
                ' grid rows checks grid rows 3 and 4.
                Dim DtRowCount As Integer
                If Not dSData.Tables("dgvAdvance") Is Nothing Then
                    If dSData.Tables("dgvAdvance").Select("CurrencyId=" & pCurrencyId).Length > 0 Then
                        CurrencyUsed = True
                        Exit Function
                    End If
                    DtRowCount = dSData.Tables("dgvAdvance").Rows.Count
                End If

                For i As Integer = DtRowCount To mfrm.dgvAdvance.rows.count - 1
                    If Val(mfrm.dgvAdvance.item("dgvColCurrency", i).tag & "") = pCurrencyId Then
                        CurrencyUsed = True
                        Exit Function
                    End If
                Next

                If Not dSData.Tables("dgvExchange") Is Nothing Then
                    If dSData.Tables("dgvExchange").Select("ExchFromId=" & pCurrencyId & " or ExchToId=" & pCurrencyId).Length > 0 Then
                        CurrencyUsed = True
                        Exit Function
                    End If
                    DtRowCount = dSData.Tables("dgvExchange").Rows.Count
                End If
                For i As Integer = DtRowCount To mfrm.dgvExchange.rows.count - 1
                    ' Each row's result is assigned here, so a match ends the loop with True.
                    ' Otherwise the last row leaves it False.
                    CurrencyUsed = Val(mfrm.dgvExchange.item("dgvColExFrom", i).tag & "") = pCurrencyId Or Val(mfrm.dgvExchange.item("dgvColExTo", i).tag & "") = pCurrencyId
                    If CurrencyUsed = True Then Exit Function
                Next

                If Not dSData.Tables("dgvExpense") Is Nothing Then
                    If dSData.Tables("dgvExpense").Select("CurrencyId=" & pCurrencyId).Length > 0 Then
                        CurrencyUsed = True
                        Exit Function
                    End If
                    DtRowCount = dSData.Tables("dgvExpense").Rows.Count
                End If
                For i As Integer = DtRowCount To mfrm.dgvExpense.rows.count - 1
                    If Val(mfrm.dgvExpense.item("dgvColCurrency", i).tag & "") = pCurrencyId Then
                        CurrencyUsed = True
                        Exit Function
                    End If
                Next
            End If
        Catch ex As Exception
            ' After an error the function returns False, the value it was given at the start.
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function


End Class
