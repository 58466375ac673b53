' Routes the schedule form's menu, toolbar and grid context-menu commands, and guards changes to
' the base currency. Menu items are matched by the sender's Name: file items are forwarded to
' CommandButton_Click with the matching toolbar button as sender, and edit items go to MenuEdit,
' which picks the grid from the selected tab. Record work (save, navigate, find, delete, import,
' reports) is handed to ObjCls, while ObjCls.DataChange, tsbSave.Enabled, blnExecute and blnAddNew
' carry state between handlers. Every master-list command follows the same order: offer to save,
' open the form, refill the combo boxes, reassign the controls, then refresh the base-currency
' captions.
Imports System.Data.OleDb
Partial Public Class frmSchedule
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Changes to the base currency are refused while any cash-on-hand row or the total still holds
    ''' amounts in it. blnExecute is saved first so it can be restored when the change is accepted
    ''' or refused.
    ''' </summary>
    Private Sub CmbBaseCurrency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBaseCurrency.SelectedIndexChanged
        ' The entry value of blnExecute is restored on each exit below, so a change made while it
        ' was already True stays marked as programmatic.
        Dim blnOldValue As Boolean = blnExecute
        Try
            Dim intLoop As Integer
            ' Index 0 is handled separately in the ElseIf below, and only while mDropDown is set.
            If CmbBaseCurrency.SelectedIndex > 0 Then

                ' The guard runs only when the chosen currency id differs from the stored one and
                ' a base currency has already been set. Otherwise the Else branch below records
                ' the first selection.
                If StrBaseCurrId <> ObjCls.ArrCurrency(CmbBaseCurrency.SelectedIndex) And StrBaseCurrancy <> "" Then
                    blnExecute = True
                    ' Each cash-on-hand row is checked for a currency tag and a total that is
                    ' non-zero after rounding to two places. Either test blocks the change.
                    For intLoop = 0 To dgvCOH.Rows.Count - 1
                        If Val(dgvCOH.Item("dgvColCurrency", intLoop).Tag & "") And ObjCls.GetDoubleValue(dgvCOH.Item("dgvColTotal", intLoop).Value(), 2) <> 0 Then
                            ModCommon.ShowMessage("You cannot change the base currency unless you delete its transactions.", "Warning")
                            ' Putting the old index back raises this event again. On re-entry the
                            ' id matches StrBaseCurrId and StrBaseCurrancy is not empty, so
                            ' neither branch changes anything and the captions are refreshed.
                            CmbBaseCurrency.SelectedIndex = Array.IndexOf(ObjCls.ArrCurrency, StrBaseCurrId)
                            blnExecute = blnOldValue
                            Exit Sub
                        End If
                    Next
                    ' A positive overall total also blocks the change, even when no single row
                    ' did.
                    If Val(txtTotal.Text & "") > 0 Then
                        ModCommon.ShowMessage("You cannot change the base currency unless you delete its transactions.", "Warning")
                        CmbBaseCurrency.SelectedIndex = Array.IndexOf(ObjCls.ArrCurrency, StrBaseCurrId)
                        blnExecute = blnOldValue
                        Exit Sub
                    End If

                    ' No check blocked the change, so the new base is stored.
                    StrBaseCurrancy = CmbBaseCurrency.Text
                    StrBaseCurrId = ObjCls.ArrCurrency(CmbBaseCurrency.SelectedIndex)
                    ' The record is marked changed only when blnExecute was False on entry. A
                    ' selection that code makes while blnExecute is True does not count as an
                    ' edit.
                    If blnOldValue <> True Then
                        ObjCls.DataChange = True
                    End If

                    blnExecute = blnOldValue
                Else
                    ' On the first selection, while no base currency is stored yet, the choice is
                    ' taken without any transaction check.
                    If StrBaseCurrancy = "" Then

                        StrBaseCurrancy = CmbBaseCurrency.Text
                        StrBaseCurrancy.ToUpper()
                        StrBaseCurrId = ObjCls.ArrCurrency(CmbBaseCurrency.SelectedIndex)
                    End If
                End If


            ElseIf sender.SelectedIndex = 0 And mDropDown = True Then
                For intLoop = 0 To dgvCOH.Rows.Count - 1
                    If Val(dgvCOH.Item("dgvColCurrency", intLoop).Tag & "") And ObjCls.GetDoubleValue(dgvCOH.Item("dgvColTotal", intLoop).Value(), 2) <> 0 Then
                        ModCommon.ShowMessage("You cannot change the base currency unless you delete its transactions.", "Warning")
                        CmbBaseCurrency.SelectedIndex = Array.IndexOf(ObjCls.ArrCurrency, StrBaseCurrId)
                        Exit Sub
                    End If
                Next
                If Val(txtTotal.Text & "") > 0 Then
                    ModCommon.ShowMessage("You cannot change the base currency unless you delete its transactions.", "Warning")
                    CmbBaseCurrency.SelectedIndex = Array.IndexOf(ObjCls.ArrCurrency, StrBaseCurrId)
                    Exit Sub
                End If

                CmbBaseCurrency_Leave(sender, Nothing)
                mDropDown = False
            End If

            ' Both captions are rebuilt from StrBaseCurrancy on every path that does not exit
            ' early.
            Label11.Text = ("Total in " & StrBaseCurrancy & "")

            Me.dgvExpense.Columns("dgvColBase").HeaderText = "Total in " & StrBaseCurrancy & ""


        Catch ex As Exception
            ModCommon.ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Private Sub CmbEmployee_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbEmployee.SelectedIndexChanged
        Try
            ' Picking an employee only asks ObjCls to update its employee code. Nothing on the
            ' form is refreshed here.
            ObjCls.setEmployeeCode()

        Catch ex As Exception
            ModCommon.ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
    Private Sub mnuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmNew.Click, TsmImport.Click, TsmDeleteRow.Click, TsmInsertRow.Click, TsmSaveAs.Click, TsmSave.Click, TsmClear.Click, TsmCopy.Click, TsmPaste.Click, TsmCut.Click, TsmExit.Click
        Try

            With sender
                ' Edit commands are passed to MenuEdit by name, so the same code serves the menu
                ' and the grid context menu.
                If .name = TsmCut.Name OrElse .name = TsmCopy.Name OrElse .name = TsmPaste.Name OrElse .name = TsmDeleteRow.Name OrElse .name = TsmInsertRow.Name OrElse .name = TsmClear.Name Then
                    MenuEdit(sender.name)
                ElseIf .name = TsmNew.Name Then
                    ' The toolbar button is passed as sender because CommandButton_Click
                    ' dispatches on sender's Name.
                    CommandButton_Click(tsbNew, e)
                ElseIf (.name = TsmSave.Name) Then
                    CommandButton_Click(tsbSave, e)
                ElseIf (.name = TsmSaveAs.Name) Then
                    ' Save As passes the menu item itself, because CommandButton_Click checks for
                    ' TsmSaveAs.Name rather than for a toolbar button.
                    CommandButton_Click(TsmSaveAs, e)
                ElseIf (.name = TsmImport.Name) Then
                    CommandButton_Click(TSBImport, e)
                ElseIf .name = TsmExit.Name Then
                    Me.Close()
                End If
            End With
        Catch ex As Exception
            ModCommon.ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
    Private Sub CMSgrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsTClear.Click, cmsTDelete.Click, cmsTPaste.Click, cmsTCopy.Click, cmsTCut.Click, cmsTInsert.Click
        Try
            ' Each context-menu item's Name is one of the cmsT cases that MenuEdit recognises.
            MenuEdit(sender.name)
        Catch ex As Exception
            ModCommon.ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Private Sub mnuMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmParameterList.Click, mnuContents.Click, mnuIndex.Click, mnuSearch.Click, TsmCurrencyList.Click, TsmAboutTripTotal.Click, TsmPersonalInformation.Click
        Dim objForm As Object = Nothing
        Dim strPath, strChmPath As String

        Dim strPathIndex, strindex As String
        Try

            With sender
                If (.Name = TsmPersonalInformation.Name) Then
                    ' Pending edits are offered for saving first. A failed save aborts the
                    ' command, while declining continues without saving.
                    If tsbSave.Enabled = True Then
                        If ModCommon.ShowMessage("Do you want to save the changes you have made?", "YesNo") = Windows.Forms.DialogResult.OK Then
                            If ObjCls.SaveTransaction(False, False) = False Then Exit Sub
                        End If
                    End If
                    objForm = New frmStart
                    ' objForm is typed Object, so this Show overload is resolved at run time
                    ' against frmStart.
                    objForm.Show(Me, 0, ModCommon.gDefltEmpId)
                    ObjCls.FillComboBox("Employee")

                    ' Resetting the employee selection can raise CmbEmployee_SelectedIndexChanged,
                    ' which updates ObjCls's employee code.
                    CmbEmployee.SelectedIndex = 0

                    ObjCls.FillComboBox("Currency")
                    ObjCls.AssignControlls()
                    ' The base currency is read back from the combo after AssignControlls, so the
                    ' captions show what was reloaded.
                    StrBaseCurrancy = CmbBaseCurrency.Text

                    Label11.Text = ("Total in " & StrBaseCurrancy & "")
                    Me.dgvExpense.Columns("dgvColBase").HeaderText = "Total in " & StrBaseCurrancy & ""
                    ' The save button is disabled after the reload, which leaves nothing pending.
                    tsbSave.Enabled = False

                ElseIf .Name = TsmCurrencyList.Name Then
                    If tsbSave.Enabled = True Then
                        If ModCommon.ShowMessage("Do you want to save the changes you have made?", "YesNo") = Windows.Forms.DialogResult.OK Then
                            If ObjCls.SaveTransaction(False, False) = False Then Exit Sub
                        End If
                    End If
                    objForm = New frmMasterList
                    objForm.Show(Me, "Currency")

                    ObjCls.FillComboBox("Currency")

                    ObjCls.AssignControlls()
                    StrBaseCurrancy = CmbBaseCurrency.Text

                    Label11.Text = ("Total in " & StrBaseCurrancy & "")
                    Me.dgvExpense.Columns("dgvColBase").HeaderText = "Total in " & StrBaseCurrancy & ""
                    tsbSave.Enabled = False
                ElseIf .Name = TsmParameterList.Name Then
                    If tsbSave.Enabled = True Then
                        If ModCommon.ShowMessage("Do you want to save the changes you have made?", "YesNo") = Windows.Forms.DialogResult.OK Then
                            If ObjCls.SaveTransaction(False, False) = False Then Exit Sub
                        End If
                    End If
                    objForm = New frmMasterList
                    objForm.Show(Me, "Parameter")

                    ' An empty argument is passed to FillComboBox here, whereas the currency and
                    ' employee commands name a single list.
                    ObjCls.FillComboBox("")
                    ObjCls.AssignControlls()
                    tsbSave.Enabled = False

                ElseIf (.Name = TsmAboutTripTotal.Name) Then
                    objForm = New frmAbout
                    objForm.ShowDialog(Me)
                ElseIf (.Name = mnuContents.Name) Then

                    strPath = Application.StartupPath
                    ' All three help commands open the same .chm in the application's startup
                    ' folder and differ only in the navigator used.
                    strChmPath = strPath & "\TripTotal.chm"

                    HelpProvider1.HelpNamespace = strChmPath
                    ' The HelpProvider settings apply to F1 on BTHelp. The window itself is opened
                    ' by the Help.ShowHelp call below.
                    HelpProvider1.SetHelpNavigator(Me.BTHelp, HelpNavigator.KeywordIndex)


                    Windows.Forms.Help.ShowHelp(Me, strChmPath)

                ElseIf (.Name = mnuIndex.Name) Then


                    strPathIndex = Application.StartupPath
                    strindex = strPathIndex & "\TripTotal.chm"

                    HelpProvider1.HelpNamespace = strindex
                    HelpProvider1.SetHelpNavigator(Me.BTHelp, HelpNavigator.KeywordIndex)
                    HelpProvider1.SetHelpKeyword(Me.BTHelp, "")

                    ' Opens the same file on its index tab.
                    Windows.Forms.Help.ShowHelpIndex(Me, strindex)

                ElseIf (.Name = mnuSearch.Name) Then


                    Dim strPathSearch, strSearch As String
                    strPathSearch = Application.StartupPath
                    strSearch = strPathSearch & "\TripTotal.chm"
                    HelpProvider1.HelpNamespace = strSearch
                    HelpProvider1.SetHelpNavigator(Me.BTHelp, HelpNavigator.Find)
                    HelpProvider1.SetHelpKeyword(Me.BTHelp, " ")

                    ' HelpNavigator.Find opens the file's search page with an empty query.
                    Windows.Forms.Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.Find, "")
                End If
            End With
        Catch ex As Exception
            ModCommon.ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click
        ' The toolbar help button reuses the Contents menu handler through PerformClick.
        mnuContents.PerformClick()
    End Sub

    Private Sub TsmCheckforUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsmCheckforUpdates.Click
        Dim objUpdate As New clsUpdate
        objUpdate.Show(Me)
    End Sub

    Public Sub CommandButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNew.Click, tsbNext.Click, tsbPrevious.Click, tsbSave.Click, tsbPrint.Click, tsbFind.Click, tsbDelete.Click, tsbReport.Click, TSBImport.Click

        Try
            ' The wait cursor is reset in Finally, which also runs on each Exit Sub inside this
            ' Try.
            Me.Cursor = Cursors.WaitCursor
            With sender
                If (.name = tsbNew.Name) Then
                    ' New asks about saving only when ObjCls.DataChange is set. The menu handlers
                    ' above check tsbSave.Enabled instead.
                    If ObjCls.DataChange = True Then
                        If ModCommon.ShowMessage("Do you want to save the changes you have made?", "YesNo") = Windows.Forms.DialogResult.OK Then
                            If ObjCls.SaveTransaction(False, False) = False Then Exit Sub
                        End If
                    End If
                    ObjCls.ClearControls()
                    ModCommon.EnableButtons(Me, TransMode.Viewdata)
                    ' After clearing, PreviousRecord is called on ObjCls, and focus then goes to
                    ' the schedule number box.
                    ObjCls.PreviousRecord()
                    txtSchNo.Focus()
                ElseIf (.name = tsbDelete.Name) Then

                    ObjCls.DeleteRecord(0)
                ElseIf (.name = tsbFind.Name) Then
                    ' blnAddNew is True only for the length of the find call, and the same pattern
                    ' is used for navigation below.
                    blnAddNew = True
                    ObjCls.FindRecord()
                    blnAddNew = False

                ElseIf (.name = tsbSave.Name) Then
                    ' The toolbar buttons are updated only when the save reports success.
                    If ObjCls.SaveTransaction(True, False) = True Then
                        ModCommon.EnableButtons(Me, gSave)

                    End If
                ElseIf (.name = TsmSaveAs.Name) Then
                    CopyDialog.ShowDialog(Me)
                    ' Save As copies the schedule number entered in CopyDialog into txtSchNo
                    ' before saving, with the second save argument set to True, then reloads the
                    ' controls.
                    If CopyDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                        txtSchNo.Text = CopyDialog.txtSchNo.Text
                        If ObjCls.SaveTransaction(True, True) = True Then
                            ObjCls.AssignControlls()
                            ModCommon.EnableButtons(Me, gSave)
                        End If
                    End If
                ElseIf (.name = tsbPrevious.Name) Or (.name = tsbNext.Name) Then
                    blnAddNew = True
                    ObjCls.NavigateRecord(sender.name)
                    blnAddNew = False
                ElseIf (.name = tsbReport.Name) Or (.name = tsbPrint.Name) Then



                    ' Print and Report only save pending edits here, and a failed save stops the
                    ' command. The reports themselves are opened from the tsbm drop-down items
                    ' below.
                    If tsbSave.Enabled = True Then
                        If ObjCls.SaveTransaction(False, False) = False Then
                            Exit Sub
                        End If
                    End If
                ElseIf (.name = TSBImport.Name) Then
                    Dim objImport As New clsImport()
                    ' The import is given the id of the selected employee, taken from ArrEmpId at
                    ' the combo's index. The combos and controls are refreshed only when the
                    ' import returns True.
                    If objImport.arrangeImportGrid(ObjCls.ArrEmpId(CmbEmployee.SelectedIndex)) = True Then
                        ObjCls.FillComboBox("")
                        ObjCls.AssignControlls()
                    End If
                End If
            End With
        Catch ex As Exception
            ModCommon.ShowMessage(ex.Message, "Warning")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub tsbmRExpenses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbmRAppointments.Click, tsbmRAdvance.Click, tsbmRBalanceSummary.Click, tsbmRVisitReport.Click, tsbmRExchangeCurrenncy.Click, tsbmRHotel.Click, tsbmRFlight.Click, tsbmRExpenses.Click
        Try

            ' The item's Name tells ShowReport which report to produce. Items with the tsbmR
            ' prefix print directly.
            ObjCls.ShowReport(sender.Name, "Print")

        Catch ex As Exception
            ModCommon.ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Private Sub tsbmPExpenses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbmPAdvance.Click, tsbmPBalanceSummary.Click, tsbmPVisitReport.Click, tsbmPAppointments.Click, tsbmPHotel.Click, tsbmPFlight.Click, tsbmPExpenses.Click, tsbmPExchangeCurrenncy.Click
        Try
            ' Items with the tsbmP prefix produce the same reports in preview mode.
            ObjCls.ShowReport(sender.Name, "Preview")
        Catch ex As Exception
            ModCommon.ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Private Sub TxtNarration_Change()
        ObjCls.DataChange = True
    End Sub
    Private Sub MenuEdit(ByVal pMode As String)
        ' pMode is a menu item's Name, and menu-bar and context-menu items share each case.
        Select Case pMode
            Case TsmCut.Name, TsmCopy.Name, cmsTCut.Name, cmsTCopy.Name
                ' Tab index selects the grid: 0 advance, 1 exchange, 2 expense, 3 flight, 4 hotel,
                ' 5 appointment, 6 visit report. Any other index does nothing.
                Select Case TCSchedule.SelectedIndex
                    Case 0
                        RowCopy(DGVAdvance, pMode)
                    Case 1
                        RowCopy(dgvExchange, pMode)
                    Case 2
                        RowCopy(dgvExpense, pMode)
                    Case 3
                        RowCopy(dgvFlight, pMode)
                    Case 4
                        RowCopy(dgvHotel, pMode)
                    Case 5
                        RowCopy(dgvAppointment, pMode)
                    Case 6
                        RowCopy(dgvVReport, pMode)

                End Select
                ' Only cut marks the record changed, because copy leaves the grid as it was.
                If pMode = TsmCut.Name Or pMode = cmsTCut.Name Then ObjCls.DataChange = True
            Case TsmPaste.Name, cmsTPaste.Name
                Select Case TCSchedule.SelectedIndex
                    Case 0
                        RowPaste(DGVAdvance)
                    Case 1
                        RowPaste(dgvExchange)
                    Case 2
                        RowPaste(dgvExpense)
                    Case 3
                        RowPaste(dgvFlight)
                    Case 4
                        RowPaste(dgvHotel)
                    Case 5
                        RowPaste(dgvAppointment)
                    Case 6
                        RowPaste(dgvVReport)
                End Select
                ' Paste marks the record changed whatever the tab index is, even when no grid
                ' matched.
                ObjCls.DataChange = True
            Case TsmClear.Name, cmsTClear.Name
                Select Case TCSchedule.SelectedIndex
                    Case 0
                        RowClear(DGVAdvance)
                    Case 1
                        RowClear(dgvExchange)
                    Case 2
                        RowClear(dgvExpense)
                    Case 3
                        RowClear(dgvFlight)
                    Case 4
                        RowClear(dgvHotel)
                    Case 5
                        RowClear(dgvAppointment)
                    Case 6
                        RowClear(dgvVReport)

                End Select
            Case TsmDeleteRow.Name, cmsTDelete.Name
                ' Row deletion goes to ObjCls without a tab check, so ObjCls works out which grid
                ' is involved.
                ObjCls.DeleteSelectedTrransaction(False)
            Case TsmInsertRow.Name, cmsTInsert.Name
                ' Inserting uses the same tab-to-grid mapping as cut, copy, paste and clear.
                Select Case TCSchedule.SelectedIndex
                    Case 0
                        RowInsert(DGVAdvance)
                    Case 1
                        RowInsert(dgvExchange)
                    Case 2
                        RowInsert(dgvExpense)
                    Case 3
                        RowInsert(dgvFlight)
                    Case 4
                        RowInsert(dgvHotel)
                    Case 5
                        RowInsert(dgvAppointment)
                    Case 6
                        RowInsert(dgvVReport)
                End Select
        End Select

    End Sub
End Class
