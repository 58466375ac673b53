' Runs a three-step wizard for importing schedules from a chosen .tts file. Step 1 picks the file.
' Step 2 decrypts it into a temporary file, passes that to ObjCls.attachFile, and offers a
' select-all checkbox over DGV1. Step 3 needs ObjCls.mapScedule to succeed, then shows DGV2, where
' each row gets an action (Create New, Overwrite or Skip) and four part checkboxes. ShowPannel is
' the one navigation path: it checks forward moves, shows the target panel, hides the one recorded
' in SelectedIndex, then updates SelectedIndex and the Prev/Next buttons; grid edits call
' ObjCls.finish, and Finish closes the form with OK only when ObjCls.ScheduleMaster returns True.
Imports System.IO

Public Class frmImport

#Region "Variable Declarations"
    ''' <summary>
    ''' Import logic object, assigned through ClassObject. Moving past step 1, every DGV2 edit
    ''' handler and the Finish button all call into it, so it must be set before the user leaves
    ''' step 1.
    ''' </summary>
    Public ObjCls As clsImport
    ''' <summary>
    ''' Panel currently shown: 0 before load, then 1 to 3. ShowPannel compares it with the requested
    ''' index to tell a forward move from a backward one and to know which panel to hide.
    ''' </summary>
    Public SelectedIndex As Integer
    Public ObjImp As dlgImport
    ''' <summary>
    ''' Declared without a type, so the calls made through it in the F1 handler are late bound.
    ''' </summary>
    Dim mfrm
    ''' <summary>
    ''' Path of the decrypted temporary file. GetXML sets it; ShowPannel passes it to
    ''' ObjCls.attachFile and then deletes the file. The F1 handler declares a local of the same
    ''' name, which shadows this field there.
    ''' </summary>
    Dim strFilePath As String

    ''' <summary>
    ''' The grid's current editing controls are captured here so that their WithEvents handlers
    ''' fire. They are reset to Nothing before each new edit, so only the control for the cell being
    ''' edited raises events.
    ''' </summary>
    Private WithEvents cmbDgvGrid As ComboBox
    Private WithEvents txtDgvGrid As TextBox

#End Region


#Region "Bridging Functions"
    ''' <summary>
    ''' Untyped setter. CType makes any value that is not a clsImport throw InvalidCastException at
    ''' assignment, not later at first use.
    ''' </summary>
    Public WriteOnly Property ClassObject()
        Set(ByVal value)
            ObjCls = CType(value, clsImport)
        End Set
    End Property

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' On Clicking the Open Button, opens a browsing dialog, where user can select any 
    ''' .tts file
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Function GetFileNameAndPath() As String
        Dim objOFD As New OpenFileDialog
        Dim mstrFile As String
        Dim mblnDir As Boolean

        Dim mres As DialogResult
        Try
            mstrFile = Trim(Me.txtfile.Text)

            ' A path ending in a backslash is treated as a folder: "*.*" is appended so the dialog
            ' opens there listing every file. For example, "D:\Data\" becomes "D:\Data\*.*". The
            ' empty check also keeps Mid from running on a zero-length string.
            If Trim(Me.txtfile.Text) <> "" Then
                mblnDir = Mid(mstrFile, Len(mstrFile), 1) = "\"
                If mblnDir Then mstrFile += "*.*"

                objOFD.FileName = mstrFile

            Else
                objOFD.FileName = ""
            End If

            objOFD.AddExtension = True
            objOFD.CheckPathExists = True
            ' The dialog accepts a name that does not exist; ShowPannel checks existence with Dir
            ' before step 2.
            objOFD.CheckFileExists = False
            objOFD.Filter = "(*.tts)|*.tts|All files|*.*"
            objOFD.InitialDirectory = "C:\"
            mres = objOFD.ShowDialog
            ' On OK the chosen path is written back to txtfile, which ShowPannel reads. On cancel
            ' or any exception the result is "" and the text box keeps its old value.
            If mres = Windows.Forms.DialogResult.OK Then
                GetFileNameAndPath = objOFD.FileName
                Me.txtfile.Text = GetFileNameAndPath
                objOFD.Dispose()
            Else
                GetFileNameAndPath = ""
            End If
        Catch ex As Exception
            GetFileNameAndPath = ""
        End Try
    End Function

#End Region

#Region "Form Events"

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Calls the help files on pressing F1
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub frmImport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim strFilePath As String
        Dim strFile As String
        ' 112 is the Windows key code for F1. The help file is expected beside the executable. The
        ' code points frmSchedule's HelpProvider1 at it with the index navigator on BTHelp, then
        ' opens the Import Schedule topic directly.
        If e.KeyValue = 112 Then
            mfrm = frmSchedule
            strFile = Application.StartupPath
            strFilePath = strFile & "\" & "TripTotal.chm"
            mfrm.HelpProvider1.HelpNamespace = strFilePath
            mfrm.HelpProvider1.SetHelpNavigator(mfrm.BTHelp, HelpNavigator.Index)
            Help.ShowHelp(Me, strFilePath, HelpNavigator.Topic, "Import Schedule.htm")
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnNext_Click( _
     ByVal sender As Object, _
     ByVal e As System.EventArgs) _
     Handles btnnext.Click, btnPrev.Click


        ' Both buttons share this handler. The late-bound sender.name picks the direction, and the
        ' index moves by one; the range stays 1 to 3 because ShowPannel disables Prev at 1 and
        ' Next at 3.
        Select Case sender.name
            Case btnnext.Name
                ShowPannel(SelectedIndex + 1)
            Case btnPrev.Name
                ShowPannel(SelectedIndex - 1)
        End Select

    End Sub

    ''' <summary>
    ''' The chosen file is decrypted through a late-bound Transformation.DataTransfer into a fixed
    ''' temporary path, and that path is recorded in strFilePath. After any exception the function
    ''' falls off its end, so it returns False (the Boolean default). ShowPannel relies on that to
    ''' stay on step 1.
    ''' </summary>
    Private Function GetXML() As Boolean
        Dim objFD As Object = Nothing

        Try
            objFD = New Transformation.DataTransfer
            objFD.DecryptFile(Me.txtfile.Text, "C:\tt.temp", "<file-decryption-key>")

            strFilePath = "C:\tt.temp"
            Return True
        Catch ex As Exception
            MsgBox("This is not a valid file.")
            If Not objFD Is Nothing Then objFD = Nothing
        End Try
    End Function

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Shows the selected Panel in the dialog body.
    ''' the panel set for non-selected state gets hidden
    ''' </summary>
    ''' <param name="Index">Index represent the index of the panel to be set as active</param>
    ''' --------------------------------------------------------------------------------
    Sub ShowPannel(ByVal Index As Integer)
        Try
            Select Case Index
                ' Any index of 0 or less is shown as step 1.
                Case Is <= 1
                    Panel1.Visible = True
                    chkselect.Visible = False
                    btnFinish.Enabled = False
                Case 2
                    ' File checks run only on a forward move. Coming back from step 3 just shows
                    ' Panel2 again, without decrypting or attaching the file a second time.
                    If SelectedIndex < Index Then
                        If Trim(txtfile.Text) = "" Then
                            MsgBox("Please select a file to proceed.")
                            Exit Sub
                        ElseIf Len(Dir(Trim(txtfile.Text))) <= 0 Then
                            MsgBox("The file name or path not found.")
                            Exit Sub
                        Else
                            ' Order matters here: decrypt, attach, then delete the temporary file.
                            ' Each failed step exits before SelectedIndex changes, so the wizard
                            ' stays on its current panel.
                            If GetXML() = False Then
                                Exit Sub
                            End If

                            If Not ObjCls.attachFile(strFilePath) Then
                                Exit Sub
                            End If
                            File.Delete(strFilePath)
                            Panel2.Visible = True
                            ' Clearing the header checkbox raises chkselect_CheckedChanged, which
                            ' unticks every DGV1 row, so each newly attached file starts with
                            ' nothing selected.
                            chkselect.Checked = False
                        End If
                    Else
                        Panel2.Visible = True
                    End If
                    btnFinish.Enabled = False
                    chkselect.Visible = True

                ' Any index of 3 or more is step 3. ObjCls.mapScedule runs only when arriving from
                ' an earlier step; returning to step 3 would need a forward move anyway.
                Case Is >= 3
                    If SelectedIndex < Index Then
                        If ObjCls.mapScedule() = False Then
                            Exit Sub
                        End If

                        Panel3.Visible = True
                    Else
                        Panel3.Visible = True
                    End If

                    chkselect.Visible = False
            End Select

            ' The old panel is hidden only after the new one is shown, and only if the index
            ' really changed. For example, moving from 2 to 3 shows Panel3, hides Panel2, sets
            ' SelectedIndex to 3, enables Prev and disables Next. On load SelectedIndex is 0, so
            ' nothing is hidden.
            If SelectedIndex <> Index Then
                Select Case SelectedIndex
                    Case 1
                        Panel1.Visible = False
                    Case 2
                        Panel2.Visible = False
                    Case Is >= 3
                        Panel3.Visible = False
                End Select
            End If

            SelectedIndex = Index
            btnPrev.Enabled = Index > 1
            btnnext.Enabled = Index < 3
        Catch ex As Exception

        End Try
    End Sub

    
#End Region

    Private Sub btnopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnopen.Click
        Try
            GetFileNameAndPath()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The result is the lowercase hex MD5 of the file's bytes followed by the file name with
    ''' ".temp" removed. For example, "D:\x\abc.temp" gives 32 hex digits then "abc". On any error
    ''' it shows a message, closes the stream and returns Nothing.
    ''' </summary>
    Private Function GetMD5Hash(ByVal filePath As String) As String
        Dim mvarResult() As Byte

        Dim mobjCSP = Nothing
        Dim mobjFS = Nothing

        Try
            mobjCSP = New System.Security.Cryptography.MD5CryptoServiceProvider
            mobjFS = New System.IO.FileStream(filePath, IO.FileMode.Open, IO.FileAccess.Read)

            mvarResult = mobjCSP.ComputeHash(mobjFS)
            GetMD5Hash = BytetoString(mvarResult)

            ' The last element of a split on backslashes is the file name. The file is split
            ' twice, once for the array and once for its upper bound.
            GetMD5Hash = GetMD5Hash & Trim(filePath.Split("\")(UBound(filePath.Split("\"))).Replace(".temp", String.Empty))

            mobjFS.Close()
            mobjFS = Nothing
        Catch ex As Exception
            MsgBox("This is not a valid file.")

            If Not mobjFS Is Nothing Then
                mobjFS.Close()
                mobjFS = Nothing
            End If

            If Not mobjCSP Is Nothing Then mobjCSP = Nothing

            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Each byte becomes two uppercase hex digits through "X2", and the whole string is then
    ''' lowercased. For example, bytes 0x0A and 0xFF give "0aff". An empty array gives "". The
    ''' capacity passed to the builder is only its starting size.
    ''' </summary>
    Private Function BytetoString(ByVal arrBuffer() As Byte) As String
        Dim mstrBuild As New Text.StringBuilder(arrBuffer.Length)
        Dim intCounter As Integer

        For intCounter = 0 To arrBuffer.Length - 1
            mstrBuild.Append(arrBuffer(intCounter).ToString("X2"))
        Next
        Return mstrBuild.ToString.ToLower
    End Function


    Private Sub DGV2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV2.CellContentClick
        If DGV2.CurrentCell Is Nothing Then
            Exit Sub
        End If

        ' The edit is committed first, so a clicked checkbox's new value is stored in the cell
        ' rather than pending in the editor when ObjCls.finish runs.
        DGV2.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)

        ' A click on any of the four part checkboxes only calls finish. A click in the status
        ' column opens the resolution dialog instead.
        If DGV2.CurrentCell.OwningColumn.Name = "dgvAdvance" Or DGV2.CurrentCell.OwningColumn.Name = "dgvExpense" Or DGV2.CurrentCell.OwningColumn.Name = "dgvExchange" Or DGV2.CurrentCell.OwningColumn.Name = "dgvAppointment" Then
            ObjCls.finish()

        ElseIf DGV2.Columns(DGV2.CurrentCell.ColumnIndex).Name = "dgvStatus" Then

            DGV2.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
            Dim ObjImp As New dlgImport

            ' Trim turns a Nothing status into "", which differs from "None", so an empty status
            ' also opens the dialog.
            If Trim(DGV2.Item("dgvStatus", DGV2.CurrentCell.RowIndex).Value) <> "None" Then
                ' Chr(13) breaks the dialog label onto a second line.
                ObjImp.lblMess.Text = DGV2.CurrentCell.Value & " values do not match with the existing schedule." & Chr(13) _
                                    & "      How would you want to Proceed?"
                ObjImp.ShowDialog(Me)

                ' OK sets the action to "Create New" and leaves an empty, editable name. Yes sets
                ' "Overwrite" with the existing name, locked. Abort sets "Skip", clears the name
                ' and unticks and locks the four parts. Cancel changes nothing.
                Select Case ObjImp.DialogResult
                    Case Windows.Forms.DialogResult.OK

                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).Selected = True
                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).Value = ""

                        DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).Value = True
                        DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).Value = True
                        DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).Value = True
                        DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).Value = True

                        DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).ReadOnly = False

                        DGV2.Item("dgvAction", DGV2.CurrentCell.RowIndex).Value = "Create New"

                        ObjCls.finish()

                    Case Windows.Forms.DialogResult.Yes
                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).ReadOnly = True
                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).Value = DGV2.Item("dgvName", DGV2.CurrentCell.RowIndex).Value
                        DGV2.Item("dgvAction", DGV2.CurrentCell.RowIndex).Value = "Overwrite"

                        DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).Value = True
                        DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).Value = True
                        DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).Value = True
                        DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).Value = True

                        DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).ReadOnly = False

                        ObjCls.finish()

                    Case Windows.Forms.DialogResult.Abort
                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).ReadOnly = True
                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).Value = ""
                        DGV2.Item("dgvAction", DGV2.CurrentCell.RowIndex).Value = "Skip"

                        DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).Value = False
                        DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).Value = False
                        DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).Value = False
                        DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).Value = False

                        DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).ReadOnly = True
                        DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).ReadOnly = True
                        DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).ReadOnly = True
                        DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).ReadOnly = True
                        ObjCls.finish()

                    Case Windows.Forms.DialogResult.Cancel

                End Select
            End If

        End If
    End Sub

    Private Sub DGV2_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV2.CellContentDoubleClick
        If DGV2.CurrentCell Is Nothing Then
            Exit Sub
        End If

        ' Only the status column reacts to a double click. The part checkboxes are handled by the
        ' single-click handler alone.
        If DGV2.Columns(DGV2.CurrentCell.ColumnIndex).Name = "dgvStatus" Then
            DGV2.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
            Dim ObjImp As New dlgImport

            If Trim(DGV2.Item("dgvStatus", DGV2.CurrentCell.RowIndex).Value) <> "None" Then
                ObjImp.lblMess.Text = DGV2.CurrentCell.Value & " values do not match with the existing schedule." & Chr(13) _
                & " How would you want to proceed?"
                ObjImp.ShowDialog(Me)

                ' The dialog results map to row changes exactly as in DGV2_CellContentClick; the
                ' two blocks must be kept in step with each other and with
                ' cmbDgvGrid_SelectedIndexChanged.
                Select Case ObjImp.DialogResult
                    Case Windows.Forms.DialogResult.OK

                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).Selected = True
                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).Value = ""

                        DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).Value = True
                        DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).Value = True
                        DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).Value = True
                        DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).Value = True

                        DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).ReadOnly = False

                        DGV2.Item("dgvAction", DGV2.CurrentCell.RowIndex).Value = "Create New"

                        ObjCls.finish()

                    Case Windows.Forms.DialogResult.Yes
                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).ReadOnly = True
                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).Value = DGV2.Item("dgvName", DGV2.CurrentCell.RowIndex).Value
                        DGV2.Item("dgvAction", DGV2.CurrentCell.RowIndex).Value = "Overwrite"

                        DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).Value = True
                        DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).Value = True
                        DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).Value = True
                        DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).Value = True

                        DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).ReadOnly = False
                        DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).ReadOnly = False

                        ObjCls.finish()

                    Case Windows.Forms.DialogResult.Abort
                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).ReadOnly = True
                        DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).Value = ""
                        DGV2.Item("dgvAction", DGV2.CurrentCell.RowIndex).Value = "Skip"

                        DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).Value = False
                        DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).Value = False
                        DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).Value = False
                        DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).Value = False

                        DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).ReadOnly = True
                        DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).ReadOnly = True
                        DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).ReadOnly = True
                        DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).ReadOnly = True
                        ObjCls.finish()

                    Case Windows.Forms.DialogResult.Cancel

                End Select
            End If
        End If
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click

        Dim blnFlag As Boolean = False

        ' Rows that already exist (dgvExist) and are set to Create New must have a new name that
        ' differs from dgvName after trimming. For example, if row 2 has "Weekly" in both columns,
        ' the message names Row 2, that cell goes into edit mode, the loop stops, and
        ' ScheduleMaster is not called.
        For intRowCount = 0 To DGV2.Rows.Count - 1

            If Trim(DGV2.Item("dgvExist", intRowCount).Value = "Yes") And Trim(DGV2.Item("dgvAction", intRowCount).Value) = "Create New" Then

                If Trim(DGV2.Item("dgvSname", intRowCount).Value) = Trim(DGV2.Item("dgvName", intRowCount).Value) Then
                    blnFlag = True

                    MsgBox("The schedule name in Row " & Str(intRowCount + 1) & "  cannot be same as existing schedule name.")
                    DGV2.Item("dgvSname", intRowCount).Selected = True
                    With DGV2
                        .BeginEdit(True)
                    End With
                    Exit For
                End If
            End If
            ' frmSchedule's tsbPrevious is enabled on each pass of the loop, so it stays disabled
            ' only when DGV2 has no rows.
            If Not frmSchedule.tsbPrevious.Enabled Then
                frmSchedule.tsbPrevious.Enabled = True
            End If
        Next


        If Not blnFlag Then
            ' The form closes with OK only when ObjCls.ScheduleMaster returns True; otherwise it
            ' stays open on step 3.
            If ObjCls.ScheduleMaster Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If


    End Sub

    Private Sub BT_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Close.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting from 0 makes ShowPannel(1) count as a forward move: no panel is hidden, Prev is
        ' disabled and Next is enabled.
        SelectedIndex = 0
        ShowPannel(1)
    End Sub
    
#Region "Flat1 Events"
    Private Sub chkselect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkselect.CheckedChanged
        Dim intRow As Integer

        ' DGV1's content handlers are detached while every row is written and reattached
        ' afterwards. The Handles clause keeps exactly one subscription once AddHandler restores
        ' it.
        RemoveHandler DGV1.CellContentClick, AddressOf DGV1_CellContentClick
        RemoveHandler DGV1.CellContentDoubleClick, AddressOf DGV1_CellContentDoubleClick
        If chkselect.Checked Then

            For intRow = 0 To DGV1.Rows.Count - 1
                DGV1.Item("dgvColSelect", intRow).Value = True
            Next
        ElseIf Not chkselect.Checked Then
            For intRow = 0 To DGV1.Rows.Count - 1
                DGV1.Item("dgvColSelect", intRow).Value = False
            Next
        End If
        AddHandler DGV1.CellContentClick, AddressOf DGV1_CellContentClick
        AddHandler DGV1.CellContentDoubleClick, AddressOf DGV1_CellContentDoubleClick
    End Sub

    ''' <summary>
    ''' The handler counts ticked rows. The clicked row is read from FormattedValue, which reflects
    ''' the checkbox as shown, and the others from Value. All ticked gives Checked, some gives
    ''' Indeterminate, and none gives Unchecked. For example, 3 of 5 ticked gives Indeterminate;
    ''' with no rows the count 0 equals Rows.Count, so the result is Checked.
    ''' </summary>
    Private Sub DGV1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV1.CellContentClick
        Dim intCheckCount As Integer
        Dim intRow As Integer

        If sender.CurrentCell.OwningColumn.Name = "dgvColSelect" Then
            DGV1.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)

            ' chkselect's handler is detached while its state is set, so updating the header does
            ' not rewrite every row.
            RemoveHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged


            For intRow = 0 To DGV1.Rows.Count - 1
                If intRow = e.RowIndex Then
                    If CBool(DGV1.Item("dgvColSelect", intRow).FormattedValue) Then
                        intCheckCount += 1
                    End If
                Else
                    If CBool(DGV1.Item("dgvColSelect", intRow).Value) Then
                        intCheckCount += 1
                    End If
                End If
            Next

            If intCheckCount = DGV1.Rows.Count Then
                chkselect.Checked = True
                chkselect.CheckState = CheckState.Checked
            ElseIf intCheckCount > 0 Then
                chkselect.CheckState = CheckState.Indeterminate
            Else
                chkselect.Checked = False
                chkselect.CheckState = CheckState.Unchecked
            End If
            AddHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
        End If
    End Sub

    ''' <summary>
    ''' This handler repeats the tick count from DGV1_CellContentClick, so that the header checkbox
    ''' also follows the ticks on a double click.
    ''' </summary>
    Private Sub DGV1_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV1.CellContentDoubleClick
        Dim intCheckCount As Integer
        Dim intRow As Integer

        If sender.CurrentCell.OwningColumn.Name = "dgvColSelect" Then
            DGV1.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)

            RemoveHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged


            For intRow = 0 To DGV1.Rows.Count - 1
                If intRow = e.RowIndex Then
                    If CBool(DGV1.Item("dgvColSelect", intRow).FormattedValue) Then
                        intCheckCount += 1
                    End If
                Else
                    If CBool(DGV1.Item("dgvColSelect", intRow).Value) Then
                        intCheckCount += 1
                    End If
                End If
            Next

            If intCheckCount = DGV1.Rows.Count Then
                chkselect.Checked = True
                chkselect.CheckState = CheckState.Checked
            ElseIf intCheckCount > 0 Then
                chkselect.CheckState = CheckState.Indeterminate
            Else
                chkselect.Checked = False
                chkselect.CheckState = CheckState.Unchecked
            End If
            AddHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
        End If
    End Sub

#End Region

#Region "Flat2 Events"

    Private Sub DGV2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV2.CellEnter
        Try
            If DGV2.CurrentCell Is Nothing Then
                Exit Sub
            End If

            ' The captured combo reference is dropped, which detaches its WithEvents handler until
            ' EditingControlShowing captures the control again.
            If Not cmbDgvGrid Is Nothing Then
                cmbDgvGrid = Nothing
            End If

            Select Case DGV2.CurrentCell.OwningColumn.Name
                Case "dgvAction"
                    ' Entering an action cell hands the cell to ObjCls.LoadAction, together with
                    ' whether the row's dgvExist is "No".
                    ObjCls.LoadAction(DGV2.CurrentCell, DGV2.Item("dgvExist", DGV2.CurrentCell.RowIndex).Value = "No")
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub DGV2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV2.CellValueChanged
        Try
            If DGV2.CurrentCell Is Nothing Then
                Exit Sub
            End If

            DGV2.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)

            ' The test uses the current cell's column, not e.ColumnIndex, so a value change calls
            ' finish only while the current cell is in dgvSname.
            If DGV2.CurrentCell.OwningColumn.Name = "dgvSname" Then
                ObjCls.finish()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DGV2_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DGV2.EditingControlShowing
        Try
            ' Both references are cleared first, so events from the previous editing control stop
            ' reaching this form's handlers.
            If Not cmbDgvGrid Is Nothing Then
                cmbDgvGrid = Nothing
            End If

            If Not txtDgvGrid Is Nothing Then
                txtDgvGrid = Nothing
            End If

            If DGV2.CurrentCell Is Nothing Then
                Exit Sub
            End If

            If DGV2.CurrentCell.OwningColumn.Name = "dgvAction" Then

                ' The action combo becomes editable, with suggest-append completion drawn from its
                ' own list items. The column name and the grid name are stored on the control.
                cmbDgvGrid = TryCast(sender.editingcontrol, ComboBox)
                cmbDgvGrid.DropDownStyle = ComboBoxStyle.DropDown
                cmbDgvGrid.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                cmbDgvGrid.AutoCompleteSource = AutoCompleteSource.ListItems
                cmbDgvGrid.Name = sender.CurrentCell.OwningColumn.Name
                cmbDgvGrid.Tag = sender.name

            ElseIf DGV2.CurrentCell.OwningColumn.Name = "dgvSname" Then

                txtDgvGrid = TryCast(sender.editingcontrol, TextBox)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmbDgvGrid_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDgvGrid.SelectedIndexChanged
        Try
            If DGV2.CurrentCell Is Nothing Then
                Exit Sub
            End If

            ' The chosen text is written to the cell at once, without waiting for the edit to end,
            ' so the row rules below read the new action.
            DGV2.CurrentCell.Value = sender.text

            If Trim(cmbDgvGrid.Text) = "Create New" Then

                DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).ReadOnly = False
                ' For Create New the current cell moves to dgvSname in the same row, so the user
                ' can type the new name there. Later lines still use CurrentCell.RowIndex, which
                ' is unchanged.
                DGV2.CurrentCell = DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex)
                DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).Value = ""

                DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).Value = True
                DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).Value = True
                DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).Value = True
                DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).Value = True

                DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).ReadOnly = False
                DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).ReadOnly = False
                DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).ReadOnly = False
                DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).ReadOnly = False

                ObjCls.finish()
            ElseIf Trim(cmbDgvGrid.Text) = "Overwrite" Then

                DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).ReadOnly = True
                DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).Value = DGV2.Item("dgvName", DGV2.CurrentCell.RowIndex).Value

                DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).Value = True
                DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).Value = True
                DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).Value = True
                DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).Value = True

                DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).ReadOnly = False
                DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).ReadOnly = False
                DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).ReadOnly = False
                DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).ReadOnly = False

                ObjCls.finish()
            ElseIf Trim(cmbDgvGrid.Text) = "Skip" Then

                DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).ReadOnly = True
                DGV2.Item("dgvSname", DGV2.CurrentCell.RowIndex).Value = ""

                DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).Value = False
                DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).Value = False
                DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).Value = False
                DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).Value = False

                DGV2.Item("dgvAdvance", DGV2.CurrentCell.RowIndex).ReadOnly = True
                DGV2.Item("dgvExchange", DGV2.CurrentCell.RowIndex).ReadOnly = True
                DGV2.Item("dgvExpense", DGV2.CurrentCell.RowIndex).ReadOnly = True
                DGV2.Item("dgvAppointment", DGV2.CurrentCell.RowIndex).ReadOnly = True

                ObjCls.finish()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub txtDgvGrid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDgvGrid.TextChanged
        Try

            ' Every keystroke in the name editor is copied into the current cell and followed by
            ' ObjCls.finish, so the data follows what is typed before the edit ends.
            DGV2.CurrentCell.Value = sender.text
            ObjCls.finish()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

End Class
