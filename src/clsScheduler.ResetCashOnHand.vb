Partial Public Class clsScheduler
    Public Sub ResetCOHGrid(ByVal pCurrId As Integer, ByVal pCurrName As String, ByVal pAmount As Double)
        Try
            ' Each array gets an upper bound equal to the row count, so it has one slot more than
            ' there are rows, and the loop fills only the first ii slots.
            Dim counts(Me.mfrm.dgvCOH.rows.count) As Integer
            Dim names(Me.mfrm.dgvCOH.rows.count) As String
            Dim values(Me.mfrm.dgvCOH.rows.count) As Double
            Dim i As Integer
            Dim ii As Integer = 0
            Dim found As Boolean = False
            For i = 0 To Me.mfrm.dgvCOH.Rows.count - 1
                'check that the currency is valid
                If Val(Me.mfrm.dgvCOH.Item("dgvColCurrency", i).Tag & "") > 0 Then
                    ' ii advances only for rows whose Tag holds a positive currency id, so rows
                    ' without one are skipped and the arrays stay packed.
                    counts(ii) = Val(Me.mfrm.dgvCOH.Item("dgvColCurrency", i).Tag & "")
                    names(ii) = Me.mfrm.dgvCOH.Item("dgvColCurrency", i).value & ""
                    If IsNumeric(Me.mfrm.dgvCOH.Item("dgvColTotal", i).value) Then
                        ' FormatNumber is called with grouping off, so the string it returns
                        ' converts back into the Double array.
                        values(ii) = FormatNumber(Me.mfrm.dgvCOH.Item("dgvColTotal", i).value, 2, TriState.False, TriState.False, TriState.False)
                    End If
                    ' A matching row gets its total updated in place, and the grid is not rebuilt
                    ' in that case.
                    If Val(Me.mfrm.dgvCOH.Item("dgvColCurrency", i).Tag & "") = pCurrId Then
                        'if it's the current selected then add amount
                        values(ii) += pAmount
                        Me.mfrm.dgvCOH.Item("dgvColTotal", i).value = FormatNumber(values(ii), 2, TriState.True, TriState.True, TriState.False)
                        found = True
                    End If
                    ii += 1
                End If
            Next
            If Not found Then
                ' This shrinks the arrays to ii+1 elements and puts the new currency in the last
                ' slot. For example, with two valid rows ii is 2, so the new currency sits at
                ' index 2 of three.
                ReDim Preserve counts(ii), names(ii), values(ii)
                counts(ii) = pCurrId
                names(ii) = pCurrName
                values(ii) = pAmount
                'now reset the grid
                If counts.Length > 0 Then
                    Me.mfrm.dgvCOH.rows.clear()
                    ' Entries with a zero total or a non-positive id are skipped below, so any
                    ' extra rows added here stay blank.
                    Me.mfrm.dgvCOH.rows.add(counts.Length)
                    ii = 0
                    For i = 0 To counts.Length - 1
                        If values(i) <> 0 And counts(i) > 0 Then
                            Me.mfrm.dgvCOH.Item("dgvColCurrency", ii).tag = counts(i)
                            Me.mfrm.dgvCOH.Item("dgvColCurrency", ii).value = names(i)
                            Me.mfrm.dgvCOH.Item("dgvColTotal", ii).value = FormatNumber(values(i), 2, TriState.True, TriState.True, TriState.False)
                            ii += 1
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Errors are reported as a warning message rather than rethrown.
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
End Class
