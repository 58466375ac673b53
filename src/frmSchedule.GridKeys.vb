' Handles key presses in the schedule form's grids while no cell is being edited. Delete on a
' selected row goes through the form's delete menu action. Delete or Backspace on a single cell
' clears that cell's value and tag. For advance, exchange and expense rows, the cell's amount is
' first reversed in the cash-on-hand grid through ObjCls.ResetCOHGrid; for hotel rows, the address
' and phone cells are cleared. Any exception is shown as a warning rather than propagated. Because
' sender is late-bound, every member access on it is resolved at run time.
Imports TripTotal.ModCommon
Imports TripTotal.frmBase
Partial Public Class frmSchedule
    Inherits Form

    Private Sub DGVAdvance_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvCustomer.KeyDown, DGVAdvance.KeyDown, dgvExchange.KeyDown, dgvExpense.KeyDown, dgvFlight.KeyDown, dgvHotel.KeyDown, dgvAppointment.KeyDown, dgvVReport.KeyDown
        Try
            ' Without a current cell there is no row or cell to act on.
            If sender.currentcell Is Nothing Then Exit Sub
            ' Keys typed while a cell is in edit mode are left to the editing control.
            If Not sender.IsCurrentCellInEditMode Then
                ' A fully selected row takes priority, so Delete removes the whole row; otherwise
                ' Delete falls through to clearing only the current cell.
                If sender.Rows(sender.currentcell.rowindex).Selected And e.KeyCode = Keys.Delete Then
                    MenuEdit(cmsTDelete.Name)
                ElseIf e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
                    Select Case sender.name
                        Case DGVAdvance.Name
                            If sender.CurrentCell.OwningColumn.Name = "dgvColAmount" Or sender.CurrentCell.OwningColumn.Name = "dgvColCurrency" Then
                                ' Cash on hand is reversed only if the row has a nonzero amount
                                ' and a positive currency tag. Appending "" makes Val return 0 for
                                ' a Nothing tag. Example: amount 150 with currency tag 3 calls
                                ' ResetCOHGrid(3, currency text, -150).
                                If ObjCls.GetDoubleValue(sender.Item("dgvColAmount", sender.CurrentCell.RowIndex).Value, 2) <> 0 And Val(sender.Item("dgvColCurrency", sender.CurrentCell.RowIndex).Tag & "") > 0 Then
                                    ' Advance amounts are passed negated.
                                    ObjCls.ResetCOHGrid(Val(sender.Item("dgvColCurrency", sender.CurrentCell.RowIndex).Tag & ""), sender.item("dgvColCurrency", sender.CurrentCell.RowIndex).Value, 0 - ObjCls.GetDoubleValue(sender.Item("dgvColAmount", sender.CurrentCell.RowIndex).Value, 2))
                                End If
                            End If
                        Case dgvExchange.Name
                            If sender.CurrentCell.OwningColumn.Name = "dgvColFrAmount" Or sender.CurrentCell.OwningColumn.Name = "dgvColExFrom" Then
                                If ObjCls.GetDoubleValue(sender.Item("dgvColFrAmount", sender.CurrentCell.RowIndex).Value, 2) <> 0 And Val(sender.Item("dgvColExFrom", sender.CurrentCell.RowIndex).Tag & "") > 0 Then
                                    ' The "from" side of an exchange is passed with its sign
                                    ' unchanged, and the "to" side below is negated, so the two
                                    ' sides move in opposite directions.
                                    ObjCls.ResetCOHGrid(Val(sender.Item("dgvColExFrom", sender.CurrentCell.RowIndex).Tag & ""), sender.item("dgvColExFrom", sender.CurrentCell.RowIndex).Value, ObjCls.GetDoubleValue(sender.Item("dgvColFrAmount", sender.CurrentCell.RowIndex).Value, 2))
                                End If
                            Else
                                If sender.CurrentCell.OwningColumn.Name = "dgvColToAmount" Or sender.CurrentCell.OwningColumn.Name = "dgvColExTo" Then
                                    ' Here the currency tag is tested with GetDoubleValue rather
                                    ' than Val, but the call below still reads it with Val.
                                    If ObjCls.GetDoubleValue(sender.Item("dgvColToAmount", sender.CurrentCell.RowIndex).Value, 2) <> 0 And ObjCls.GetDoubleValue(sender.Item("dgvColExTo", sender.CurrentCell.RowIndex).Tag, 2) > 0 Then
                                        ObjCls.ResetCOHGrid(Val(sender.Item("dgvColExTo", sender.CurrentCell.RowIndex).Tag & ""), sender.item("dgvColExTo", sender.CurrentCell.RowIndex).Value, 0 - ObjCls.GetDoubleValue(sender.Item("dgvColToAmount", sender.CurrentCell.RowIndex).Value, 2))
                                    End If
                                End If
                            End If
                        Case dgvExpense.Name
                            If sender.CurrentCell.OwningColumn.Name = "dgvColPymtMode" Or sender.CurrentCell.OwningColumn.Name = "dgvColAmount" Or sender.CurrentCell.OwningColumn.Name = "dgvColCurrency" Then
                                ' Only expense rows whose payment-mode tag equals 7 touch cash on
                                ' hand; other modes clear the cell without any reversal.
                                If ObjCls.GetDoubleValue(sender.Item("dgvColPymtMode", sender.CurrentCell.RowIndex).Tag, 2) = 7 Then
                                    If ObjCls.GetDoubleValue(sender.Item("dgvColAmount", sender.CurrentCell.RowIndex).Value, 2) <> 0 And Val(sender.Item("dgvColCurrency", sender.CurrentCell.RowIndex).Tag & "") > 0 Then
                                        ObjCls.ResetCOHGrid(Val(sender.Item("dgvColCurrency", sender.CurrentCell.RowIndex).Tag & ""), sender.item("dgvColCurrency", sender.CurrentCell.RowIndex).Value, ObjCls.GetDoubleValue(sender.Item("dgvColAmount", sender.CurrentCell.RowIndex).Value, 2))
                                    End If
                                End If
                            End If
                        Case dgvHotel.Name
                            ' Clearing a hotel's name also wipes its address and phone number,
                            ' both value and tag.
                            If sender.CurrentCell.OwningColumn.Name = "dgvColName" Then
                                sender.item("dgvColAdd", sender.CurrentCell.rowindex).value = Nothing
                                sender.item("dgvColAdd", sender.CurrentCell.rowindex).tag = Nothing
                                sender.item("dgvColTelNo", sender.CurrentCell.rowindex).value = Nothing
                                sender.item("dgvColTelNo", sender.CurrentCell.rowindex).tag = Nothing
                            End If
                    End Select
                    ' Clearing a cell counts as a change, so saving becomes available.
                    tsbSave.Enabled = True
                    ' The cell is cleared only after the reversal above has read its old amount
                    ' and tag.
                    sender.CurrentCell.value = Nothing
                    sender.CurrentCell.tag = Nothing
                End If
            End If
        Catch ex As Exception
            ' Failures from the late-bound calls or ResetCOHGrid surface here as a warning
            ' message.
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

End Class
