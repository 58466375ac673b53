' Fills grid rows on demand and validates cell edits on the schedule form's advance and exchange
' grids. One RowStateChanged handler serves seven grids: when a row's Displayed state changes and
' its second cell is empty, it asks ObjCls to load that row, picking the loader by grid name. The
' shared flag blnExecute is set while a row loads, which blocks nested loads and makes both
' CellValidating handlers return early. The validators send amount changes to ObjCls.ResetCOHGrid
' as signed differences, recompute the exchange rate, and check date cells against the
' DTPSchFrom–DTPSchTo period when gSMDatePeriod is set.
Partial Public Class frmSchedule
    Inherits System.Windows.Forms.Form

    Private Sub DGVAdvance_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles DGVAdvance.RowStateChanged, dgvExchange.RowStateChanged, dgvExpense.RowStateChanged, dgvFlight.RowStateChanged, dgvHotel.RowStateChanged, dgvAppointment.RowStateChanged, dgvVReport.RowStateChanged
        Dim lstrName As Object
        Dim iFlag As Boolean
        ' The prior flag value is saved so the same value can be restored on both the normal path
        ' and the exception path.
        iFlag = blnExecute

        Try
            If e.StateChanged = DataGridViewElementStates.Displayed Then
                ' The flag test stops loads from nesting when filling a row raises more row
                ' events.
                If e.Row.Index > -1 And e.Row.Index < sender.rows.count And Not blnExecute Then
                    ' While this is set, the CellValidating handlers exit at once, so values
                    ' written by the loaders are not checked as user edits.
                    blnExecute = True

                    ' A row whose second cell already holds a value is not loaded again.
                    If sender.item(1, e.Row.Index).value Is Nothing Then
                        ' The grid is identified by its Name, because all seven grids share this
                        ' handler.
                        lstrName = sender.name
                        If lstrName = DGVAdvance.Name Then
                            ObjCls.GetCellData_Advance(e.Row.Index)
                        ElseIf lstrName = dgvExchange.Name Then
                            ObjCls.GetCellData_Exchange(e.Row.Index)
                        ElseIf lstrName = dgvExpense.Name Then
                            ObjCls.GetCellData_Expense(e.Row.Index)
                        ElseIf lstrName = dgvFlight.Name Then
                            ObjCls.GetCellData_Flight(e.Row.Index)
                        ElseIf lstrName = dgvHotel.Name Then
                            ObjCls.GetCellData_Hotel(e.Row.Index)
                        ElseIf lstrName = dgvAppointment.Name Then
                            Call ObjCls.GetCellData_Appointment(e.Row.Index)
                            sender.Item("dgvColButton", e.Row.Index).ToolTipText = "Create Visit Report"
                        ElseIf lstrName = dgvVReport.Name Then
                            Call ObjCls.GetCellData_Report(e.Row.Index)
                            sender.Item("dgvColButton", e.Row.Index).ToolTipText = "Create Visit Report"
                        End If
                    End If
                    blnExecute = iFlag
                End If
            End If
        Catch ex As Exception
            ' The flag is restored here too, so a failed load does not leave validation switched
            ' off.
            blnExecute = iFlag
            Call ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Private Sub dgvAdvance_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGVAdvance.CellValidating
        Dim lstrFieldName As String

        Try
            If DGVAdvance.CurrentCell Is Nothing Or blnExecute Then Exit Sub
            ' The column comes from CurrentCell, not from e.ColumnIndex.
            lstrFieldName = DGVAdvance.CurrentCell.OwningColumn.Name
            Select Case lstrFieldName
                Case "dgvColAmount"
                    ' Both values are rounded to 2 decimals first, so 100.004 against 100.00
                    ' counts as no change. Changing 100 to 150 passes +50, the new value minus the
                    ' old.
                    If ObjCls.GetDoubleValue(e.FormattedValue, 2) <> ObjCls.GetDoubleValue(DGVAdvance.Item("dgvColAmount", e.RowIndex).Value, 2) Then
                        ' Appending "" turns a Nothing Tag into an empty string, and Val then
                        ' yields 0.
                        Call ObjCls.ResetCOHGrid(Val(DGVAdvance.Item("dgvColCurrency", e.RowIndex).Tag & ""), DGVAdvance.Item("dgvColCurrency", e.RowIndex).Value, ObjCls.GetDoubleValue(e.FormattedValue, 2) - ObjCls.GetDoubleValue(DGVAdvance.Item("dgvColAmount", e.RowIndex).Value, 2))
                    End If
                Case "dgvColDate"
                    If sender.name = DGVAdvance.Name Then
                        ' The period check runs only when gSMDatePeriod is on and the typed text
                        ' parses as a date.
                        If IsDate(e.FormattedValue & "") And gSMDatePeriod Then
                            ' Only the date parts are compared, and both ends of the schedule
                            ' period are inclusive.
                            If CDate(e.FormattedValue & "").Date < DTPSchFrom.Value.Date Or CDate(e.FormattedValue & "").Date > DTPSchTo.Value.Date Then
                                ' On a Cancel result the edit is rejected: e.Cancel keeps focus in
                                ' the cell and CancelEdit reverts the text. On any other result
                                ' the value stays, but the first tab and the date cell are still
                                ' brought back into view.
                                If ShowMessage("Advance date is not within the schedule period. Do you want to continue?", "YesNo") = Windows.Forms.DialogResult.Cancel Then
                                    sender.CurrentCell = sender.Item("dgvColDate", e.RowIndex)
                                    e.Cancel = True
                                    TCSchedule.SelectedIndex = 0
                                    DGVAdvance.CancelEdit()
                                    sender.Focus()
                                Else
                                    sender.CurrentCell = sender.Item("dgvColDate", e.RowIndex)
                                    TCSchedule.SelectedIndex = 0
                                    sender.Focus()
                                End If
                            End If
                        End If
                    End If
            End Select
        Catch ex As Exception
            Call ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Private Sub dgvExchange_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvExchange.CellValidating
        Dim lstrFieldName As String

        Try
            If dgvExchange.CurrentCell Is Nothing Or blnExecute Then Exit Sub
            lstrFieldName = dgvExchange.CurrentCell.OwningColumn.Name
            Select Case lstrFieldName
                Case "dgvColFrAmount"
                    If ObjCls.GetDoubleValue(e.FormattedValue, 2) <> ObjCls.GetDoubleValue(dgvExchange.Item("dgvColFrAmount", e.RowIndex).Value, 2) Then
                        ' The rate is computed only when both amounts are positive, which also
                        ' avoids dividing by zero; otherwise it shows 0.0000.
                        If (ObjCls.GetDoubleValue(e.FormattedValue, 2) > 0 And ObjCls.GetDoubleValue(dgvExchange.Item("dgvColToAmount", e.RowIndex).Value, 2) > 0) Then
                            ' The rate is To divided by From, with 4 decimals and no digit
                            ' grouping. For example, From 200 and To 50 give 0.2500.
                            dgvExchange.Item("dgvColExRate", e.RowIndex).Value = FormatNumber(ObjCls.GetDoubleValue(dgvExchange.Item("dgvColToAmount", e.RowIndex).Value, 2) / ObjCls.GetDoubleValue(e.FormattedValue, 2), 4, TriState.True, TriState.False, TriState.False)
                        Else
                            dgvExchange.Item("dgvColExRate", e.RowIndex).Value = FormatNumber(0, 4, TriState.True, TriState.False, TriState.False)
                        End If
                        ' On the From side the difference is old minus new, so raising From from
                        ' 100 to 150 passes -50 for the source currency.
                        Call ObjCls.ResetCOHGrid(Val(dgvExchange.Item("dgvColExFrom", e.RowIndex).Tag & ""), dgvExchange.Item("dgvColExFrom", e.RowIndex).Value, ObjCls.GetDoubleValue(dgvExchange.Item("dgvColFrAmount", e.RowIndex).Value, 2) - ObjCls.GetDoubleValue(e.FormattedValue, 2))
                    End If
                Case "dgvColToAmount"
                    If ObjCls.GetDoubleValue(e.FormattedValue, 2) <> ObjCls.GetDoubleValue(dgvExchange.Item("dgvColToAmount", e.RowIndex).Value, 2) Then
                        If (ObjCls.GetDoubleValue(dgvExchange.Item("dgvColFrAmount", e.RowIndex).Value, 2) > 0 And ObjCls.GetDoubleValue(e.FormattedValue, 2) > 0) Then
                            ' This is the same To ÷ From rate, here using the new To value.
                            dgvExchange.Item("dgvColExRate", e.RowIndex).Value = FormatNumber(ObjCls.GetDoubleValue(e.FormattedValue, 2) / ObjCls.GetDoubleValue(dgvExchange.Item("dgvColFrAmount", e.RowIndex).Value, 2), 4, TriState.True, TriState.False, TriState.False)
                        Else
                            dgvExchange.Item("dgvColExRate", e.RowIndex).Value = FormatNumber(0, 4, TriState.True, TriState.False, TriState.False)
                        End If
                        ' On the To side the difference is new minus old, so raising To from 80 to
                        ' 100 passes +20 for the target currency.
                        Call ObjCls.ResetCOHGrid(Val(dgvExchange.Item("dgvColExTo", e.RowIndex).Tag & ""), dgvExchange.Item("dgvColExTo", e.RowIndex).Value, ObjCls.GetDoubleValue(e.FormattedValue, 2) - ObjCls.GetDoubleValue(dgvExchange.Item("dgvColToAmount", e.RowIndex).Value, 2))
                    End If
                Case "dgvColDate"
                    If sender.name = dgvExchange.Name Then
                        If IsDate(e.FormattedValue & "") And gSMDatePeriod Then
                            If CDate(e.FormattedValue & "").Date < DTPSchFrom.Value.Date Or CDate(e.FormattedValue & "").Date > DTPSchTo.Value.Date Then
                                ' This mirrors the advance date check but selects the second tab
                                ' and does not call CancelEdit.
                                If ShowMessage("Exchange date is not within the schedule period. Do you want to continue?", "YesNo") = Windows.Forms.DialogResult.Cancel Then
                                    sender.CurrentCell = sender.Item("dgvColDate", e.RowIndex)
                                    e.Cancel = True
                                    TCSchedule.SelectedIndex = 1
                                    sender.Focus()
                                Else
                                    sender.CurrentCell = sender.Item("dgvColDate", e.RowIndex)
                                    TCSchedule.SelectedIndex = 1
                                    sender.Focus()
                                End If
                            End If
                        End If
                    End If
            End Select
        Catch ex As Exception
            Call ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

End Class
