' Starts the application and provides the schedule window's row editing for its grids. The
' constructor does the whole start-up before the form appears: an optional installer hand-off from
' the command line, the license check with splash and activation dialogs, loading the default
' employee and currency, and creating the ObjCls scheduler object that the row methods and the
' closing handler call. The row methods call ObjCls before they change grid rows, so the
' scheduler's dataset and the grid stay in step. RowCopy fills the ArrdgvRow buffer and RowPaste
' reads it. Closing asks about unsaved changes and sets AccessConn to Nothing only on the paths
' that let the form close.
Partial Public Class frmSchedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sixteen flags, indexes 0 through 15.
    ''' </summary>
    Dim ArrButtonStatus(15) As Boolean
    ''' <summary>
    ''' Reset to False both here in the constructor and again in the Load handler.
    ''' </summary>
    Public blnExecute As Boolean = False
    Dim CopyDialog As New CopyDialog()

    Public Sub New()
        Dim objSplash As Object
        Dim objActivation As Object
        Dim strRegUser As String = ""
        Dim ActivationInfo As New clsActivation
        Dim UserResult As clsActivation.UserValidityResult
        Dim strArg As String
        Dim strArgs() As String
        Dim strSetupFile As String
        Dim strSystemPath As String
        Dim psiSetup As ProcessStartInfo

        InitializeComponent()

        ' Any exception during start-up shows its message and then ends the process, so the form
        ' never opens half-initialised.
        Try
            strArgs = Environment.GetCommandLineArgs()
            For Each strArg In strArgs
                ' An argument of the form /u=path (the switch is matched case-insensitively) runs
                ' msiexec from the system folder with /i and the quoted path. The process then
                ' ends without checking the license or opening the database.
                If strArg.Split("="c)(0).ToLower() = "/u" Then
                    strSetupFile = strArg.Split("="c)(1)
                    strSystemPath = Environment.GetFolderPath(Environment.SpecialFolder.System)
                    psiSetup = New ProcessStartInfo(strSystemPath & "\msiexec.exe", "/i """ & strSetupFile & """")
                    Process.Start(psiSetup)
                    Me.Close()
                    Application.Exit()
                    End
                End If
            Next

            ' The license state decides which dialogs appear and how they are labelled. The
            ' objects are typed As Object, so members such as lblLic and cmdALater are bound late,
            ' at run time.
            RegisterTTSIcon()
            objSplash = New frmSplash()
            objActivation = New frmActivation()
            objActivation.ClassObject = ActivationInfo
            UserResult = ActivationInfo.CheckUserInfo()
            objActivation.text = "Activate " & My.Resources.ProjectTitle

            ' Only RegisteredProduct skips the activation dialog below. For TrialVersion,
            ' TrialDaysLeft of 0 or less turns the Later button into Quit. For example, 5 days
            ' left keeps both buttons and shows "valid for 5 more days". ExitFromApplication ends
            ' the process here.
            Select Case UserResult
                Case clsActivation.UserValidityResult.RegisteredProduct
                    objSplash.lblLic.text = "Licensed to " & My.Computer.Name
                Case clsActivation.UserValidityResult.ConfigurationNotExists
                    objActivation.lblTrial.Text = "NOTE: No Valid configuration exists. If you have already purchased " & vbCr & "the product contact your vendor"
                    objActivation.cmdALater.Enabled = False
                Case clsActivation.UserValidityResult.CorruptedConfiguration
                    objSplash.lblLic.text = ""
                    objActivation.cmdALater.Text = "Quit"
                    objActivation.lblTrial.Text = "ERROR #1089: Corrupted Configuration. Reconfigure the application " & vbCr & "to solve this problem. If the problem persists contact your Vendor. "
                    objActivation.cmdANow.visible = False
                    objActivation.txtUserkey.text = "XXXX-XXXX-XXXX-XXXX"
                Case clsActivation.UserValidityResult.ExitFromApplication
                    End
                Case clsActivation.UserValidityResult.TrialVersion
                    objSplash.lblLic.text = ""
                    objSplash.lblLic.text = "Licensed to : Trial version"
                    If ActivationInfo.TrialDaysLeft <= 0 Then
                        objActivation.lblTrial.Text = "NOTE: This trial period is expired. Activate now"
                        objActivation.cmdANow.visible = True
                        objActivation.cmdALater.visible = True
                        objActivation.cmdALater.Text = "Quit"
                    Else
                        objActivation.lblTrial.Text = "NOTE: This Trial is valid for " & ActivationInfo.TrialDaysLeft & " more days."
                        objActivation.cmdANow.visible = True
                        objActivation.cmdALater.visible = True
                    End If
            End Select

            objSplash.lblLic.text = ""
            ' The splash is modal with this form as owner. Its DialogResult is read only after the
            ' activation dialog, and it decides whether start-up goes on.
            objSplash.showdialog(Me)

            If Not UserResult = clsActivation.UserValidityResult.RegisteredProduct And Not objActivation Is Nothing Then
                objActivation.ShowDialog()
                ' Cancel on the activation dialog ends the process before any database work.
                If objActivation.dialogresult = DialogResult.Cancel Then End
            End If

            If objSplash.DialogResult = DialogResult.OK Then
                ' ObjCls is created only after the defaults are loaded. It must exist before the
                ' form is shown, because the row methods and FormClosing use it without a Nothing
                ' check.
                If VarifyDefaultData() Then
                    ObjCls = New clsScheduler()
                    ObjCls.LoadForm(Me, 0)
                    ObjCls.FillComboBox("")
                    ObjCls.ClearControls()
                    blnExecute = False
                    Me.Show()
                Else
                    End
                End If
            Else
                End
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
            End
        End Try
    End Sub

    ''' <summary>
    ''' Opens the database (made on the first start) and loads the default employee and home currency
    ''' into the globals. When either is missing, frmStart asks for them; its Cancel returns False.
    ''' </summary>
    Private Function VarifyDefaultData() As Boolean
        Dim dtTable As New DataTable
        Dim dtAdapter As OleDb.OleDbDataAdapter
        VarifyDefaultData = False
        Try
            If Not ConnectDatabase() Then Exit Function
            ' The query has no join condition, so it returns rows only when both a default
            ' employee and a default currency exist. Access stores True as -1, hence the
            ' comparison.
            dtAdapter = New OleDb.OleDbDataAdapter("select Emp_Id,Emp_Name,Emp_CompName,Curr_Id,Curr_Name from EmployeeMaster,CurrencyMaster where Emp_IsDefault=-1 and Curr_IsDefault=-1", AccessConn)
            dtAdapter.Fill(dtTable)
            If dtTable.Rows.Count = 0 Then
                ' frmStart returns an empty string when it is cancelled. Otherwise the same
                ' adapter refills the table. If it is still empty, Rows(0) throws, the catch shows
                ' the message, and the function returns False.
                If New frmStart().Show(Me) = "" Then Exit Function
                dtAdapter.Fill(dtTable)
            End If
            With dtTable.Rows(0)
                gDefltEmpId = .Item("Emp_Id")
                ' The & "" turns a null text column into an empty string. The id columns are
                ' assigned without it.
                gDefltEmpName = .Item("Emp_Name") & ""
                gDefltCompName = .Item("Emp_CompName") & ""
                gDefltCurrId = .Item("Curr_Id")
                gDefltCurrName = .Item("Curr_Name") & ""
            End With
            VarifyDefaultData = True
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    Private Sub RowCopy(ByRef pGrid As DataGridView, ByVal pMode As String)
        'This Function will Copy rows from dgv to the copy buffer
        Try

            ' The buffer starts with one slot and grows by one for each selected row. Each row
            ' goes into the slot before the new last one, so the last slot stays Nothing. For
            ' example, two selected rows give a length of 3: rows at 0 and 1 and Nothing at 2.
            ' RowPaste skips the Nothing entries.
            ReDim ArrdgvRow(0)

            For J As Integer = 0 To pGrid.Rows.Count - 1
                If ObjCls.IsRowSelected(pGrid, J) Then
                    ReDim Preserve ArrdgvRow(UBound(ArrdgvRow) + 1)
                    ArrdgvRow(UBound(ArrdgvRow) - 1) = pGrid.Rows(J)
                End If
            Next
            ' Cut is the same as copy followed by deleting the selected rows through ObjCls and
            ' flagging unsaved data. The buffer still holds the removed DataGridViewRow objects.
            If pMode = TsmCut.Name Or pMode = cmsTCut.Name Then
                ObjCls.DeleteSelectedTrransaction(True)
                ObjCls.DataChange = True
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub RowPaste(ByRef pGrid As DataGridView)
        'This Function will Paste rows from the copy buffer to dgv
        Dim I As Integer
        Dim J As Integer
        Dim Row As Integer

        Try


            If Not (ArrdgvRow Is Nothing) Then
                If Not pGrid.CurrentCell Is Nothing Then
                    ' The current row is remembered so the cursor can be put back at column 1 of
                    ' that row after the pasted rows are appended at the end.
                    Row = pGrid.CurrentCell.RowIndex 'Here I need to get highlighted row index
                Else
                    Row = 0
                End If
                If ArrdgvRow.Length > 0 Then
                    For J = 0 To ArrdgvRow.Length - 1
                        If Not ArrdgvRow(J) Is Nothing Then
                            ' The dataset row is added before the grid row, using the source row's
                            ' index. A cut row has left the grid, and its dataset row with it, so it
                            ' gets none.
                            If ArrdgvRow(J).DataGridView Is pGrid Then ObjCls.AddRowToDataset(pGrid.Name, ArrdgvRow(J).Index)
                            ' The copy is appended, and the writes target Rows.Count - 2, the row
                            ' just before the grid's trailing row. For example, 4 data rows plus
                            ' the trailing row give 5 rows. After AddCopy there are 6 rows, and
                            ' values go into index 4.
                            pGrid.Rows.AddCopy(pGrid.Rows.Count - 1)
                            ' Only columns from index 2 on are copied, with both Value and Tag.
                            ' Columns 0 and 1 keep what AddCopy gave them.
                            For I = 2 To pGrid.ColumnCount - 1
                                pGrid.Item(I, pGrid.Rows.Count - 2).Value = ArrdgvRow(J).Cells(I).Value
                                pGrid.Item(I, pGrid.Rows.Count - 2).Tag = ArrdgvRow(J).Cells(I).Tag
                            Next
                            ' Clearing the select column's Tag on the pasted row keeps it from
                            ' carrying the source row's selection state.
                            pGrid.Item("dgvColSelect", pGrid.Rows.Count - 2).Tag = Nothing
                        End If
                    Next
                End If
                pGrid.CurrentCell = pGrid.Item(1, Row)
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
    Private Sub RowClear(ByRef pGrid As DataGridView)
        'This function wil clear selected row's data in the dgv
        Dim I As Integer
        Dim J As Integer

        Try


            ' The dataset row is cleared before the grid cells. Every column from index 1 loses
            ' its Value and Tag, while column 0 is left untouched, and the row itself stays in the
            ' grid.
            For J = 0 To pGrid.Rows.Count - 1
                If ObjCls.IsRowSelected(pGrid, J) Then
                    ObjCls.ClearRowDataset(pGrid.Name, J)
                    For I = 1 To pGrid.Columns.Count - 1
                        pGrid.Item(I, J).Value = Nothing
                        pGrid.Item(I, J).Tag = Nothing
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    Private Sub RowInsert(ByRef pGrid As DataGridView)
        'This function will insert new row at the selected row in the dgv

        Try
            If Not pGrid.CurrentCell Is Nothing Then
                If pGrid.CurrentCell.RowIndex >= 0 Then
                    ' The dataset row is inserted at the same index before the grid row, so the
                    ' two indexes line up. The grid insert pushes the current row down by one.
                    ' Errors are swallowed, so a failure can leave the two out of step.
                    ObjCls.InsertRowToDataset(pGrid.Name, pGrid.CurrentCell.RowIndex)
                    pGrid.Rows.Insert(pGrid.CurrentCell.RowIndex, 1)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmSchedule_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' With no unsaved changes, the user is still asked to confirm the exit. Any answer but
            ' Yes cancels the close.
            If ObjCls.DataChange Then
                ' Yes saves and closes, No closes without saving, Cancel keeps the form open.
                Dim Answer As DialogResult = ShowMessage("Do you want to save the changes you have made?", "YesNoExit")
                If Answer = DialogResult.OK Then
                    ' A failed save cancels the close, so the unsaved data stays on screen.
                    If Not ObjCls.SaveTransaction(False, False) Then
                        e.Cancel = True
                    Else
                        AccessConn = Nothing
                    End If
                ElseIf Answer = DialogResult.Cancel Then
                    AccessConn = Nothing
                Else
                    e.Cancel = True
                End If
            Else
                If MsgBox("Do you want to exit from TripTotal?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    AccessConn = Nothing
                Else
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            ' An exception here leaves e.Cancel as it was, so the form may still close.
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub frmSchedule_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Key value 112 is F1. The help file is expected as TripTotal.chm in the application's
        ' start-up folder.
        If e.KeyValue = 112 Then
            Dim Str As String = Application.StartupPath
            Dim strHelpFileName As String = Str & "\TripTotal.chm"
            HelpProvider1.HelpNamespace = strHelpFileName
            ' The topic is chosen by the name of the focused control. On the tab control, indexes
            ' 0 through 6 map to the same topics as their grids, and any other index opens no
            ' help. Focus on the menu or tool strip, or on anything unlisted, opens the help file
            ' without a topic.
            If Me.ActiveControl.Name = "dgvCustomer" Then
                HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "CustomerNames.htm")
            ElseIf Me.ActiveControl.Name = "dgvCOH" Then
                HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "CashOnHand.htm")
            ElseIf Me.ActiveControl.Name = "TCSchedule" Then
                If TCSchedule.SelectedIndex = 0 Then
                    HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                    Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "Advance.htm")
                End If
                If TCSchedule.SelectedIndex = 1 Then
                    HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                    Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "ExchangeCurrency.htm")
                End If
                If TCSchedule.SelectedIndex = 2 Then
                    HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                    Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "Expenses.htm")
                End If
                If TCSchedule.SelectedIndex = 3 Then
                    HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                    Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "Flight.htm")
                End If
                If TCSchedule.SelectedIndex = 4 Then
                    HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                    Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "Hotel.htm")
                End If
                If TCSchedule.SelectedIndex = 5 Then
                    HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                    Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "Appointments.htm")
                End If
                If TCSchedule.SelectedIndex = 6 Then
                    HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                    Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "Visit Reports.htm")
                End If
            ElseIf Me.ActiveControl.Name = "DGVAdvance" Then
                HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "Advance.htm")
            ElseIf Me.ActiveControl.Name = "dgvExchange" Then
                HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "ExchangeCurrency.htm")
            ElseIf Me.ActiveControl.Name = "dgvExpense" Then
                HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "Expenses.htm")
            ElseIf Me.ActiveControl.Name = "dgvFlight" Then
                HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "Flight.htm")
            ElseIf Me.ActiveControl.Name = "dgvHotel" Then
                HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "Hotel.htm")
            ElseIf Me.ActiveControl.Name = "dgvAppointment" Then
                HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "Appointments.htm")
            ElseIf Me.ActiveControl.Name = "dgvVReport" Then
                HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, strHelpFileName, HelpNavigator.Topic, "Visit Reports.htm")
            ElseIf Me.ActiveControl.Name = "MenuStrip1" Or Me.ActiveControl.Name = "ToolStrip1" Then
                HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, strHelpFileName)
            Else
                HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, strHelpFileName)
            End If
        End If
    End Sub

    Private Sub frmSchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Tab index 2 is the one that F1 maps to the expenses topic. The flags are cleared
            ' again here, after the constructor has already set up ObjCls.
            TCSchedule.SelectedIndex = 2
            dgvExpense.Enabled = True
            txtSchNo.Focus()
            ChkHide.Checked = True
            blnFromGrid = False
            blnExecute = False
            txtTotal.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
