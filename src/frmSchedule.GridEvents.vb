' Event handlers shared by seven schedule grids and by the form's Edit menu and date pickers.
' Click and double-click on a grid's content commit the pending edit and copy the "dgvColSelect"
' cell's formatted value into its Tag. Painting keeps column 0 showing each row's 1-based number.
' Double-clicking the "dgvColsno" column toggles a row between full-row selection with its select
' box ticked and cell selection with it cleared. The Edit menu enables its items only when the
' grid on the active tab has a selected row, and changing either date marks the data changed
' unless blnExecute is set.
Partial Public Class frmSchedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sender is typed Object, so every member call below is late-bound and resolved at run time
    ''' against whichever of the seven grids raised the event.
    ''' </summary>
    Private Sub DGVAdvance_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVAdvance.CellContentClick, dgvExchange.CellContentClick, dgvExpense.CellContentClick, dgvFlight.CellContentClick, dgvHotel.CellContentClick, dgvAppointment.CellContentClick, dgvVReport.CellContentClick

        If sender.CurrentCell Is Nothing Then Exit Sub

        ' Committing first makes FormattedValue show the state after the click; for example, a
        ' checkbox clicked from False reads True here rather than its old value.
        sender.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)

        ' Only the select column records its state in Tag, which the double-click row toggle also
        ' writes, so Tag follows the last committed tick.
        If sender.Columns(sender.CurrentCell.ColumnIndex).Name = "dgvColSelect" Then
            sender.CurrentCell.Tag = sender.CurrentCell.FormattedValue
        End If

    End Sub

    ''' <summary>
    ''' Repeats the click handling so that a fast second click on a checkbox also commits and is
    ''' recorded in Tag.
    ''' </summary>
    Private Sub DGVAdvance_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVAdvance.CellContentDoubleClick, dgvExchange.CellContentDoubleClick, dgvExpense.CellContentDoubleClick, dgvFlight.CellContentDoubleClick, dgvHotel.CellContentDoubleClick, dgvAppointment.CellContentDoubleClick, dgvVReport.CellContentDoubleClick

        If sender.CurrentCell Is Nothing Then Exit Sub

        sender.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)

        If sender.Columns(sender.CurrentCell.ColumnIndex).Name = "dgvColSelect" Then
            sender.CurrentCell.Tag = sender.CurrentCell.FormattedValue
        End If

    End Sub

    Private Sub DGVAdvance_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DGVAdvance.CellPainting, dgvExchange.CellPainting, dgvExpense.CellPainting, dgvFlight.CellPainting, dgvHotel.CellPainting, dgvAppointment.CellPainting, dgvVReport.CellPainting
        ' A RowIndex of -1 is the header row and is skipped; only column 0 holds the row number.
        If e.RowIndex >= 0 And e.ColumnIndex = 0 Then
            If sender.item(e.ColumnIndex, e.RowIndex) Is Nothing Then Exit Sub
            ' Written only when it differs: under Mono every write repaints the cell, which would
            ' paint again without end. Mono drops a write to the new row, so it is never written.
            If sender.Rows(e.RowIndex).IsNewRow Then Exit Sub
            ' The value is 1-based: the row at index 4 shows 5.
            If sender.item(e.ColumnIndex, e.RowIndex).value <> e.RowIndex + 1 Then sender.item(e.ColumnIndex, e.RowIndex).value = e.RowIndex + 1
        End If
    End Sub
    ''' <summary>
    ''' Toggles row selection from the serial-number column, keeping the select checkbox, its Tag
    ''' and the grid's selection mode in step.
    ''' </summary>
    Private Sub DGVAdvance_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVAdvance.CellDoubleClick, dgvExchange.CellDoubleClick, dgvExpense.CellDoubleClick, dgvFlight.CellDoubleClick, dgvHotel.CellDoubleClick, dgvAppointment.CellDoubleClick, dgvVReport.CellDoubleClick
        If sender.CurrentCell Is Nothing Then Exit Sub
        If sender.CurrentCell.OwningColumn.Name = "dgvColsno" Then
            ' Selection is cleared only when the row is already selected and the grid is in
            ' full-row mode; any other state goes to the Else branch and selects it.
            If sender.Rows(sender.currentcell.rowindex).Selected And sender.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
                sender.SelectionMode = DataGridViewSelectionMode.CellSelect
                ' Tag is set along with Value so it matches what the click handlers store for this
                ' cell.
                sender.Item("dgvColSelect", sender.currentcell.rowindex).Tag = False
                sender.Item("dgvColSelect", sender.currentcell.rowindex).VALUE = False
                sender.CurrentRow.selected = False

            Else
                ' Switching to full-row mode affects the whole grid, not only this row.
                sender.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                sender.Item("dgvColSelect", sender.currentcell.rowindex).Tag = True
                sender.Item("dgvColSelect", sender.currentcell.rowindex).VALUE = True
                sender.CurrentRow.selected = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enables the Edit menu items just before the menu opens, based on the grid shown on the
    ''' active tab.
    ''' </summary>
    Private Sub mnuEdit_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEdit.DropDownOpening
        Dim X As Integer
        Dim blnSelectedRow As Boolean = False
        ' Any exception is swallowed, leaving the items enabled or disabled as they were before.
        Try
            ' Tab indexes 0 to 6 map to the seven grids; any other index leaves the flag False and
            ' disables every item.
            Select Case TCSchedule.SelectedIndex

                Case 0
                    ' The scan stops at the first selected row; an empty grid leaves the flag
                    ' False.
                    For X = 0 To DGVAdvance.Rows.Count - 1
                        If ObjCls.IsRowSelected(DGVAdvance, X) = True Then
                            blnSelectedRow = True
                            Exit For
                        End If
                    Next

                Case 1
                    For X = 0 To dgvExchange.Rows.Count - 1
                        If ObjCls.IsRowSelected(dgvExchange, X) = True Then
                            blnSelectedRow = True
                            Exit For
                        End If
                    Next

                Case 2
                    For X = 0 To dgvExpense.Rows.Count - 1
                        If ObjCls.IsRowSelected(dgvExpense, X) = True Then
                            blnSelectedRow = True
                            Exit For
                        End If
                    Next

                Case 3
                    For X = 0 To dgvFlight.Rows.Count - 1
                        If ObjCls.IsRowSelected(dgvFlight, X) = True Then
                            blnSelectedRow = True
                            Exit For
                        End If
                    Next

                Case 4
                    For X = 0 To dgvHotel.Rows.Count - 1
                        If ObjCls.IsRowSelected(dgvHotel, X) = True Then
                            blnSelectedRow = True
                            Exit For
                        End If
                    Next
                Case 5
                    For X = 0 To dgvAppointment.Rows.Count - 1
                        If ObjCls.IsRowSelected(dgvAppointment, X) = True Then
                            blnSelectedRow = True
                            Exit For
                        End If
                    Next
                Case 6
                    For X = 0 To dgvVReport.Rows.Count - 1
                        If ObjCls.IsRowSelected(dgvVReport, X) = True Then
                            blnSelectedRow = True
                            Exit For
                        End If
                    Next
            End Select

            ' All six items share one flag, so Paste and Insert Row also need a selected row.
            TsmClear.Enabled = blnSelectedRow
            TsmCut.Enabled = blnSelectedRow
            TsmCopy.Enabled = blnSelectedRow
            TsmPaste.Enabled = blnSelectedRow
            TsmDeleteRow.Enabled = blnSelectedRow
            TsmInsertRow.Enabled = blnSelectedRow
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Both pickers share this handler; the data is marked changed only while blnExecute is False,
    ''' so setting it True lets code change the dates without flagging an edit.
    ''' </summary>
    Private Sub DTPSchFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPSchTo.ValueChanged, DTPSchFrom.ValueChanged
        Try
            If blnExecute = False Then
                ObjCls.DataChange = True
            End If
        Catch ex As Exception
            ' Errors are reported to the user with the "Warning" caption rather than rethrown.
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
End Class
