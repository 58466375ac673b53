Partial Public Class frmSchedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the seven grids. The editing control of a combo cell is taken into cmbDgvGrid and
    ''' that of a text cell into TxtDgvGrid; assigning a WithEvents field detaches its handlers
    ''' from the control it held before, as frmImport does for its grid.
    ''' </summary>
    Private Sub DGVAdvance_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DGVAdvance.EditingControlShowing, dgvExchange.EditingControlShowing, dgvExpense.EditingControlShowing, dgvFlight.EditingControlShowing, dgvHotel.EditingControlShowing, dgvAppointment.EditingControlShowing, dgvVReport.EditingControlShowing
        Try
            cmbDgvGrid = Nothing
            TxtDgvGrid = Nothing
            If sender.CurrentCell Is Nothing Then Exit Sub

            If TypeOf e.Control Is ComboBox Then
                mDropDown = False
                cmbDgvGrid = TryCast(e.Control, ComboBox)
                cmbDgvGrid.Name = sender.CurrentCell.OwningColumn.Name
                cmbDgvGrid.Tag = sender.name
            ElseIf TypeOf e.Control Is TextBox Then
                TxtDgvGrid = TryCast(e.Control, TextBox)
                TxtDgvGrid.Name = sender.CurrentCell.OwningColumn.Name
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    ''' <summary>
    ''' The id list that runs in step with the items of a grid combo column (index 0 is
    ''' "&lt;Add New&gt;"), and the master that AddNew opens for it.
    ''' </summary>
    Private Function GridComboIds(ByVal pColumnName As String, ByRef pMasterName As String) As Integer()
        Select Case pColumnName
            Case "dgvColMode"
                pMasterName = "Transaction Mode" : Return ObjCls.ArrTransMode
            Case "dgvColCurrency", "dgvColExFrom", "dgvColExTo"
                pMasterName = "Currency" : Return ObjCls.ArrCurrency
            Case "dgvColCategory"
                pMasterName = "Expense Category" : Return ObjCls.ArrExpCtg
            Case "dgvColPymtMode"
                pMasterName = "Payment Mode" : Return ObjCls.ArrPymtMode
            Case "dgvColFrom", "dgvColLocation"
                pMasterName = "Place" : Return ObjCls.ArrLocation
            Case "dgvColTo"
                pMasterName = "Place" : Return ObjCls.ArrLocTo
            Case "dgvColAirLine"
                pMasterName = "Air Line" : Return ObjCls.ArrAirline
            Case "dgvColDOM", "dgvColPUM"
                pMasterName = "Mode of Pick Up" : Return ObjCls.ArrPUM
            Case "dgvColName"
                pMasterName = "Hotel" : Return ObjCls.ArrHotel
            Case "dgvColRoomType"
                pMasterName = "Room Type" : Return ObjCls.arrRoomType
            Case "dgvColMeetingWith"
                pMasterName = "Personnel" : Return ObjCls.ArrMeetingWith
            Case "dgvColCompany"
                pMasterName = "Others" : Return ObjCls.Arrcompany
        End Select
        pMasterName = ""
        Return Nothing
    End Function

    Private Sub cmbDgvGrid_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDgvGrid.DropDown
        mDropDown = True
    End Sub

    Private Sub cmbDgvGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDgvGrid.KeyDown
        Try
            ' Arrow keys clear the flag so stepping past index 0 does not start an add.
            If e.KeyValue = Keys.Up Or e.KeyValue = Keys.Down Then
                mDropDown = False
            ElseIf e.KeyValue = Keys.Enter Then
                cmbDgvGrid_Leave(sender, Nothing)
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    ''' <summary>
    ''' The chosen item is written into the cell with its id in the cell's Tag (the Save routines
    ''' read the ids from there). "&lt;Add New&gt;" picked from the dropped list adds at once; keyed
    ''' onto, it waits until the list is left.
    ''' </summary>
    Private Sub cmbDgvGrid_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDgvGrid.SelectedIndexChanged
        Dim dgv As DataGridView, arrIds() As Integer, strMaster As String = ""
        Try
            dgv = Me.Controls.Find(sender.Tag & "", True)(0)
            If dgv.CurrentCell Is Nothing Or sender.SelectedIndex < 0 Then Exit Sub
            If sender.SelectedIndex = 0 Then
                If mDropDown Then cmbDgvGrid_Leave(sender, Nothing)
                mDropDown = False
                Exit Sub
            End If
            arrIds = GridComboIds(sender.Name, strMaster)
            If arrIds Is Nothing Then Exit Sub
            dgv.CurrentCell.Tag = arrIds(sender.SelectedIndex)
            ' The payment mode's cash flag goes with the amount, where the cash-on-hand figures
            ' look for it.
            If sender.Name = "dgvColPymtMode" Then dgv.Item("dgvColAmount", dgv.CurrentCell.RowIndex).Tag = ObjCls.Arriscoh(sender.SelectedIndex)
            dgv.CurrentCell.Value = sender.Text
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the list on "&lt;Add New&gt;" opens the master entry for that list; the new entry is
    ''' loaded into the list and chosen.
    ''' </summary>
    Private Sub cmbDgvGrid_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDgvGrid.Leave
        Dim dgv As Object, arrIds() As Integer, strMaster As String = ""
        Dim intSelect As Integer, intRow As Integer, strColumn As String
        Try
            If sender.SelectedIndex <> 0 Then Exit Sub
            dgv = Me.Controls.Find(sender.Tag & "", True)(0)
            If dgv.CurrentCell Is Nothing Then Exit Sub
            strColumn = sender.Name
            intRow = dgv.CurrentCell.RowIndex
            GridComboIds(strColumn, strMaster)
            If strMaster = "" Then Exit Sub
            mDropDown = False
            ' The edit is left first, so "<Add New>" is not written into the cell.
            dgv.CancelEdit()
            dgv.EndEdit()

            intSelect = AddNew(ObjCls, sender, strMaster, True)
            If Not intSelect > 0 Then Exit Sub
            ObjCls.FillComboBox(strMaster)
            arrIds = GridComboIds(strColumn, strMaster)
            If Array.IndexOf(arrIds, intSelect) < 0 Then Exit Sub
            ' As ShowVisitReport does: a value for the new row gets a row of its own first.
            If dgv.Rows(intRow).IsNewRow Then dgv.Rows.Add()
            dgv.Item(strColumn, intRow).Tag = intSelect
            dgv.Item(strColumn, intRow).Value = dgv.Columns(strColumn).Items(Array.IndexOf(arrIds, intSelect))
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    ''' <summary>
    ''' Only a number goes into the amount and rate cells: digits, Backspace and one decimal
    ''' separator.
    ''' </summary>
    Private Sub TxtDgvGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDgvGrid.KeyPress
        Select Case sender.Name
            Case "dgvColAmount", "dgvColFrAmount", "dgvColToAmount", "dgvColExRate", "dgvColRate"
                If Asc(e.KeyChar) = 8 Or Char.IsNumber(e.KeyChar) Then
                    e.Handled = False
                ElseIf e.KeyChar = gChrDecimalSep And InStr(sender.Text, gChrDecimalSep) = 0 Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A change typed into any of the seven grids marks the trip changed and brings the figures
    ''' that follow from it up to date. Fills (blnExecute) change nothing.
    ''' </summary>
    Private Sub DGVAdvance_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVAdvance.CellValueChanged, dgvExchange.CellValueChanged, dgvExpense.CellValueChanged, dgvFlight.CellValueChanged, dgvHotel.CellValueChanged, dgvAppointment.CellValueChanged, dgvVReport.CellValueChanged
        Dim dblRate As Double
        Try
            If blnExecute Or e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If sender.Columns(e.ColumnIndex).Name = "dgvColsno" Then Exit Sub
            ObjCls.DataChange = True

            Select Case sender.Name
                Case dgvExpense.Name
                    Select Case sender.Columns(e.ColumnIndex).Name
                        Case "dgvColCurrency"
                            ' The rate of the chosen currency against the trip's base currency.
                            dblRate = ObjCls.GetCurrencyRate(Val(sender.Item("dgvColCurrency", e.RowIndex).Tag & ""), e.RowIndex)
                            sender.Item("dgvColExRate", e.RowIndex).Value = FormatNumber(IIf(dblRate <= 0, 1, dblRate), 4, TriState.True, TriState.False, TriState.False)
                            ObjCls.RefreshCurrencySummary()
                        Case "dgvColAmount", "dgvColExRate"
                            ' Total in base = amount / rate, as EditExchangeRate figures it.
                            If ObjCls.GetDoubleValue(sender.Item("dgvColExRate", e.RowIndex).Value, 4) > 0 Then
                                sender.Item("dgvColBase", e.RowIndex).Value = FormatNumber(ObjCls.GetDoubleValue(sender.Item("dgvColAmount", e.RowIndex).Value, 2) / ObjCls.GetDoubleValue(sender.Item("dgvColExRate", e.RowIndex).Value, 4), 2, TriState.True, TriState.False, TriState.False)
                            Else
                                sender.Item("dgvColBase", e.RowIndex).Value = Nothing
                            End If
                            ObjCls.CalculateExpTotal()
                            ObjCls.RefreshCurrencySummary()
                        Case "dgvColPymtMode"
                            ObjCls.RefreshCurrencySummary()
                    End Select
                Case DGVAdvance.Name
                    Select Case sender.Columns(e.ColumnIndex).Name
                        Case "dgvColAmount", "dgvColCurrency"
                            ObjCls.RefreshCurrencySummary()
                    End Select
                Case dgvExchange.Name
                    Select Case sender.Columns(e.ColumnIndex).Name
                        Case "dgvColFrAmount", "dgvColToAmount", "dgvColExFrom", "dgvColExTo"
                            ObjCls.RefreshCurrencySummary()
                    End Select
                Case dgvFlight.Name
                    ' The To list leaves out the place the flight starts from.
                    If sender.Columns(e.ColumnIndex).Name = "dgvColFrom" Then
                        ObjCls.ComboChange(sender, e.RowIndex, Val(sender.Item("dgvColFrom", e.RowIndex).Tag & ""))
                    End If
                Case dgvHotel.Name
                    If sender.Columns(e.ColumnIndex).Name = "dgvColName" And Val(sender.Item("dgvColName", e.RowIndex).Tag & "") > 0 Then
                        ObjCls.GetHotelAddressDetails(Val(sender.Item("dgvColName", e.RowIndex).Tag & ""), e.RowIndex)
                    End If
                Case dgvAppointment.Name
                    If sender.Columns(e.ColumnIndex).Name = "dgvColMeetingWith" And Val(sender.Item("dgvColMeetingWith", e.RowIndex).Tag & "") > 0 Then
                        ObjCls.GetPersonalDetails(Val(sender.Item("dgvColMeetingWith", e.RowIndex).Tag & ""), e.RowIndex)
                    End If
            End Select
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    ''' <summary>
    ''' As dgvAdvance_CellValidating: a cash amount changed is kept in the cash-on-hand figures, a
    ''' changed rate may be carried to the later expenses in that currency.
    ''' </summary>
    Private Sub dgvExpense_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvExpense.CellValidating
        Try
            If dgvExpense.CurrentCell Is Nothing Or blnExecute Then Exit Sub
            Select Case dgvExpense.CurrentCell.OwningColumn.Name
                Case "dgvColAmount"
                    ' Only a cash payment (flag 1 in the amount's Tag) spends cash on hand: the
                    ' delta is old minus new.
                    If Val(dgvExpense.Item("dgvColAmount", e.RowIndex).Tag & "") = 1 And ObjCls.GetDoubleValue(e.FormattedValue, 2) <> ObjCls.GetDoubleValue(dgvExpense.Item("dgvColAmount", e.RowIndex).Value, 2) Then
                        Call ObjCls.ResetCOHGrid(Val(dgvExpense.Item("dgvColCurrency", e.RowIndex).Tag & ""), dgvExpense.Item("dgvColCurrency", e.RowIndex).Value & "", ObjCls.GetDoubleValue(dgvExpense.Item("dgvColAmount", e.RowIndex).Value, 2) - ObjCls.GetDoubleValue(e.FormattedValue, 2))
                    End If
                Case "dgvColExRate"
                    If ObjCls.GetDoubleValue(e.FormattedValue, 4) <> ObjCls.GetDoubleValue(dgvExpense.Item("dgvColExRate", e.RowIndex).Value, 4) Then
                        Call ObjCls.EditExchangeRate(e.RowIndex, ObjCls.GetDoubleValue(e.FormattedValue, 4), Val(dgvExpense.Item("dgvColCurrency", e.RowIndex).Tag & ""), CDate(dgvExpense.Item("dgvColDate", e.RowIndex).Value))
                    End If
                Case "dgvColDate"
                    GridDateInPeriod(sender, e, "Expense", 2)
            End Select
        Catch ex As Exception
            Call ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Private Sub dgvFlight_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvFlight.CellValidating, dgvHotel.CellValidating, dgvAppointment.CellValidating, dgvVReport.CellValidating
        Try
            If sender.CurrentCell Is Nothing Or blnExecute Then Exit Sub
            Select Case sender.CurrentCell.OwningColumn.Name
                Case "dgvColDepDate", "dgvColArrDate"
                    GridDateInPeriod(sender, e, "Flight", 3)
                Case "dgvColCheckIn", "dgvColCheckOut"
                    GridDateInPeriod(sender, e, "Hotel", 4)
                Case "dgvColDate"
                    If sender.name = dgvAppointment.Name Then
                        GridDateInPeriod(sender, e, "Appointment", 5)
                    Else
                        GridDateInPeriod(sender, e, "Visit report", 6)
                    End If
            End Select
        Catch ex As Exception
            Call ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    ''' <summary>
    ''' The date check of dgvAdvance_CellValidating for the other grids: with gSMDatePeriod set, a
    ''' date outside the trip is warned of; Cancel keeps the user in the cell.
    ''' </summary>
    Private Sub GridDateInPeriod(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs, ByVal pWhat As String, ByVal pTab As Integer)
        Dim strColumn As String = sender.CurrentCell.OwningColumn.Name
        If IsDate(e.FormattedValue & "") And gSMDatePeriod Then
            If CDate(e.FormattedValue & "").Date < DTPSchFrom.Value.Date Or CDate(e.FormattedValue & "").Date > DTPSchTo.Value.Date Then
                Dim blnCancel As Boolean = ShowMessage(pWhat & " date is not within the schedule period. Do you want to continue?", "YesNo") = Windows.Forms.DialogResult.Cancel
                sender.CurrentCell = sender.Item(strColumn, e.RowIndex)
                e.Cancel = blnCancel
                TCSchedule.SelectedIndex = pTab
                sender.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The "..." button of an appointment opens its visit report (made on the first OK); that of
    ''' a visit report row opens the report itself.
    ''' </summary>
    Private Sub dgvAppointment_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAppointment.CellContentClick, dgvVReport.CellContentClick
        Try
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If sender.Columns(e.ColumnIndex).Name <> "dgvColButton" Then Exit Sub
            If sender.Name = dgvAppointment.Name Then
                ObjCls.ShowVisitReportFromAppointment(e.RowIndex)
            Else
                ObjCls.ShowVisitReport(e.RowIndex)
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

End Class
