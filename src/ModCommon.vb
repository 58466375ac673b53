' Shared helpers for a Windows Forms app that keeps its data in a password-protected Jet database.
' ConnectDatabase opens the single global AccessConn and loads the base currency, the default
' narration and the locale decimal separator into module globals. Later helpers such as
' GetEmployeeCode and DoubleValue rely on those globals, so ConnectDatabase must succeed first.
' Form helpers clear controls recursively, build DataGridView columns from string tables, fill
' combo boxes alongside a parallel id array, and set toolbar buttons for a transaction mode.
' ShowMessage sizes and shows a modal message form, and most other helpers catch their exceptions
' and report them through it instead of rethrowing.
Imports System.Data.OleDb
Imports Microsoft.Win32
Module ModCommon
    ''' <summary>
    ''' Single shared connection, opened by ConnectDatabase and used directly by GetEmployeeCode; it
    ''' stays Nothing until a connect attempt reaches the point of creating it.
    ''' </summary>
    Public AccessConn As OleDbConnection = Nothing
    ''' <summary>
    ''' Mode codes that EnableButtons compares its Index against; Viewdata and NewData share one
    ''' button layout there.
    ''' </summary>
    Public Enum TransMode
        Update = 0
        Viewdata = 1
        NewData = 2
    End Enum
    Public Const cntCashPrmId As Integer = 7
    ''' <summary>
    ''' Filled once by ConnectDatabase from the currency flagged as default; left unchanged if no
    ''' currency carries the flag.
    ''' </summary>
    Public gStrBaseCurrency As String
    Public StrAddNewName As String
    Public gStrNarration As String
    Public ArrChildForm() As Object
    Public StrConnectionString As String
    Public gDefltCompId As Integer
    Public gDefltEmpId As Integer
    Public gDefltEmpName As String
    Public gDefltCompName As String
    Public gDefltCurrId As Integer
    Public gDefltCurrName As String
    Public gReportPath As String
    Public gStrDateFormat As String
    Public Const cntHelpFile As String = "\TripTotal.chm"
    Public gSMCashInHand As Boolean
    Public gSMDatePeriod As Boolean
    ''' <summary>
    ''' Reset to 0 by SelectRecord before the find dialog opens.
    ''' </summary>
    Public gSelectedRecordID As Integer
    Public gUserKey As String
    Public gActivationKey As String
    Private blnActiveExport As Boolean
    Public gChrThousendSep As String
    ''' <summary>
    ''' Decimal separator of the current locale, derived in ConnectDatabase; DoubleValue returns 0
    ''' for every input until it is set.
    ''' </summary>
    Public gChrDecimalSep As String

    ''' <summary>
    ''' Opens the add-new dialog that matches pMasterName and returns whatever that dialog's Show
    ''' returns. Employee and Company open frmStart with page codes 1 and 2 and leave the result at
    ''' 0. Any unmatched name opens nothing and also returns 0.
    ''' </summary>
    Public Function AddNew(ByRef pClsObj As Object, ByRef pCmb As Object, ByVal pMasterName As String, Optional ByVal GridCombo As Boolean = False) As Integer
        Dim ObjMaster As Object
        ' Global cleared at the start of every call so a value left from an earlier call does not
        ' survive into this one.
        StrAddNewName = ""
        Select Case pMasterName
            Case "Employee"
                ObjMaster = frmStart
                ObjMaster.Show(pClsObj.mfrm, 1, 0)
            Case "Company"
                ObjMaster = frmStart
                ObjMaster.Show(pClsObj.mfrm, 2, 0)
            Case "Currency", "Employee"
                ObjMaster = New DEntryMaster
                AddNew = ObjMaster.Show(pClsObj.mfrm, pMasterName, Nothing, "")
            ' All parameter-style masters share one DEntryMaster screen opened in "Parameter"
            ' mode, with the specific master name passed as the fourth argument.
            Case "Mode of Pick Up", "Room Type", "Payment Mode", _
                    "Expense Category", "Transaction Mode", "Place", _
                    "Hotel", "Air Line", "Personnel", _
                    "Others"
                ObjMaster = New DEntryMaster
                ' Only this branch accepts a Nothing pClsObj; the other branches read pClsObj.mfrm
                ' unconditionally and would throw.
                If Not (pClsObj Is Nothing) Then
                    AddNew = ObjMaster.Show(pClsObj.mfrm, "Parameter", Nothing, pMasterName)
                Else
                    AddNew = ObjMaster.Show(Nothing, "Parameter", Nothing, pMasterName)
                End If
        End Select
    End Function

    '--------------------------The Function is used for Clear Controls-----------------------------------
    Public Sub ClearControls(ByVal PForm As Object) 'this helps to clear all the fields in the respective forms
        ' Resets each input control on the form to an empty state and recurses into Panel,
        ' GroupBox, TabControl and TabPage so nested controls are reached. A TabControl's Controls
        ' collection holds its TabPages, so the recursion goes through the pages and then into
        ' their contents.
        Dim ctrl As Object
        ' Any exception ends the whole pass silently, so controls after the failing one keep their
        ' values.
        Try
            For Each ctrl In PForm.Controls
                If TypeOf (ctrl) Is DataGridView Then
                    ctrl.Rows.clear()
                ElseIf TypeOf (ctrl) Is TextBox Then
                    ' Tags NUMBER and DECNUMBER both reset to the text "0" rather than blank; Trim
                    ' of a Nothing tag gives "" in VB, so untagged boxes fall to the blank branch.
                    If UCase(Trim(ctrl.tag)) = "NUMBER" Then
                        ctrl.Text = Format(0, "0")
                    ElseIf UCase(Trim(ctrl.tag)) = "DECNUMBER" Then
                        ctrl.Text = Format(0, "0")
                    Else
                        ctrl.Text = ""
                    End If
                ElseIf TypeOf (ctrl) Is RichTextBox Then
                    ctrl.Text = ""
                ElseIf TypeOf (ctrl) Is ComboBox Then
                    ctrl.SelectedIndex = -1
                    ctrl.Text = ""
                ElseIf TypeOf (ctrl) Is CheckBox Then
                    ctrl.Checked = False
                ElseIf TypeOf (ctrl) Is ListView Then
                    ctrl.Items.Clear()
                ElseIf TypeOf (ctrl) Is DateTimePicker Then
                    ' Date pickers are reset to the current date and time, not emptied.
                    ctrl.value = Date.Now
                ElseIf TypeOf (ctrl) Is Label Then
                    ' Only labels tagged VALUE are cleared, so caption labels keep their text.
                    If UCase(Trim(ctrl.tag)) = "VALUE" Then ctrl.text = ""
                ElseIf TypeOf (ctrl) Is Panel Or TypeOf (ctrl) Is GroupBox Or TypeOf (ctrl) Is TabControl Or TypeOf (ctrl) Is TabPage Then
                    ClearControls(ctrl)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Connects only when CreateNewDatabase returns True; otherwise it returns False without
    ''' touching AccessConn. On success it opens Data.ttd in the current working directory through
    ''' Jet 4.0 and loads the startup globals. On any error it shows the message and returns False,
    ''' which can leave AccessConn created but not open, or open with the globals only partly
    ''' filled.
    ''' </summary>
    Public Function ConnectDatabase() As Boolean
        Dim strPassword As String, StrConnect As String, mAdap As OleDbDataAdapter = Nothing
        Dim StrDbPath As String
        Dim mDtTemp As DataTable = Nothing
        Try
            ConnectDatabase = False
            If CreateNewDatabase() = True Then
                AccessConn = New OleDbConnection
                strPassword = "<database-password>"
                StrDbPath = My.Computer.FileSystem.CurrentDirectory & "\Data.ttd"
                StrConnect = "Provider=MicroSoft.Jet.OLEDB.4.0;User ID=Admin;Data Source=" & StrDbPath & ";Jet OLEDB:Database Password=" & strPassword
                StrConnectionString = StrConnect
                AccessConn.ConnectionString = StrConnect
                AccessConn.Open()
                mDtTemp = New DataTable
                ' Jet stores True as -1, so this selects the currency flagged as default; only the
                ' first such row is used, and the & "" on the next line turns a Null name into an
                ' empty string.
                mAdap = New OleDbDataAdapter("select Curr_Name from CurrencyMaster where Curr_IsDefault=-1", AccessConn)
                mAdap.Fill(mDtTemp)
                If mDtTemp.Rows.Count > 0 Then gStrBaseCurrency = mDtTemp.Rows(0).Item("Curr_Name") & ""
                mDtTemp.Dispose()
                mDtTemp = New DataTable
                ' Only the first DefaultData row is read. gSMCashInHand is set False whatever the
                ' table holds, and gSMDatePeriod comes from SM_DTPeriod, so a Null there fails the
                ' Boolean conversion and lands in the Catch.
                mAdap = New OleDbDataAdapter("select * from DefaultData ", AccessConn)
                mAdap.Fill(mDtTemp)
                If mDtTemp.Rows.Count > 0 Then
                    gStrNarration = mDtTemp.Rows(0).Item("Narration") & ""
                    gSMCashInHand = False
                    gSMDatePeriod = mDtTemp.Rows(0).Item("SM_DTPeriod")
                End If
                mDtTemp.Dispose()
                ' FormatNumber renders 1 with two decimals in the current locale, for example
                ' "1.00" in en-US or "1,00" in de-DE, and the second character is taken as the
                ' decimal separator; StrConnect is only reused as scratch text here.
                StrConnect = FormatNumber(1, 2, TriState.True, TriState.False, TriState.False)
                gChrDecimalSep = Mid(StrConnect, 2, 1)
                gReportPath = My.Computer.FileSystem.CurrentDirectory
                ConnectDatabase = True
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        Finally
            ' Runs on success and failure alike; disposing mDtTemp again after the Try already did
            ' so has no further effect.
            If mAdap IsNot Nothing Then
                mAdap.Dispose()
                mAdap = Nothing
            End If
            If mDtTemp IsNot Nothing Then
                mDtTemp.Dispose()
                mDtTemp = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Converts locale-formatted text to Double by stripping the current culture's group separator,
    ''' swapping gChrDecimalSep for "." and parsing with Val, which always reads "." as the decimal
    ''' point. In de-DE, "1.234,5" becomes "1234,5", then "1234.5", giving 1234.5. Non-numeric or
    ''' blank text gives 0.
    ''' </summary>
    Public Function DoubleValue(ByVal Str1 As String) As Double
        ' IsNumeric already honours the current culture, so "1.234,5" passes it in de-DE before
        ' the rewrite below.
        If IsNumeric(Str1) And Trim(Str1) <> "" Then
            If gChrDecimalSep <> "" Then DoubleValue = Val(Replace(Replace(Str1, System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator, ""), gChrDecimalSep, "."))
        Else
            DoubleValue = 0
        End If
    End Function

    ''' <summary>
    ''' Refills a combo box from pDT and rebuilds ArrId so that ArrId(index) holds the id of the
    ''' item at that combo index. With pWithId, column 1 is shown and column 0 is stored as the id;
    ''' without it, column 0 is shown and ArrId stays all zeros. With pAddNew, "&lt;Add New&gt;"
    ''' occupies index 0 and ids shift up by one. For 3 rows the items are then &lt;Add New&gt;, r0,
    ''' r1 and r2, and ArrId(1) to ArrId(3) hold their ids. Any error shows a warning and returns
    ''' False.
    ''' </summary>
    Public Function LoadComboBox(ByVal pCmbObj As Object, ByVal pDT As DataTable, _
                                 ByRef ArrId() As Integer, _
                                 Optional ByVal pWithId As Boolean = False, _
                                 Optional ByVal pAddNew As Boolean = False) As Boolean
        Dim I As Integer, mTxt As String

        Try
            ' The previous text is captured first so the same entry can be reselected after the
            ' reload; an object whose Text cannot be read yields "".
            mTxt = pCmbObj.Text
        Catch ex As Exception
            mTxt = ""
        End Try
        Try
            pCmbObj.Items.Clear()
            If pAddNew = True Then
                pCmbObj.Items.add("<Add New>")
                ' ReDim sets an upper bound, so in both branches the array ends up one slot longer
                ' than the item list.
                ReDim ArrId(pDT.Rows.Count + 1)
            Else
                ReDim ArrId(pDT.Rows.Count)
            End If
            If pWithId = True Then
                For I = 0 To pDT.Rows.Count - 1
                    pCmbObj.Items.add(pDT.Rows(I).Item(1) & "")
                    ' The id cell is concatenated to a string and then converted to Integer on
                    ' assignment, so a non-numeric id throws and the method returns False.
                    ArrId(I + IIf(pAddNew = True, 1, 0)) = pDT.Rows(I).Item(0) & ""
                Next
            Else
                For I = 0 To pDT.Rows.Count - 1
                    pCmbObj.Items.add(pDT.Rows(I).Item(0) & "")
                Next
            End If
            ' IndexOf returns -1 when the old text is no longer in the list, which leaves nothing
            ' selected.
            If mTxt <> "" And pCmbObj.Items.count > 0 Then
                pCmbObj.selectedIndex = pCmbObj.Items.Indexof(mTxt)
            End If
            LoadComboBox = True
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
            LoadComboBox = False
        End Try
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a SQL string literal; for example,
    ''' it's becomes it''s.
    ''' </summary>
    Public Function FormatString(ByVal pValue As String) As String
        FormatString = Replace(pValue, "'", "''")
    End Function

    ''' <summary>
    ''' Returns one more than the current maximum of pFieldName in pTableName. It uses the caller's
    ''' command, so it runs on that command's connection and on any transaction already set on it. A
    ''' maximum of 41 gives 42. For an empty table ExecuteScalar gives DBNull, which becomes "", and
    ''' Val("") is 0, so the result is 1. On error it shows a warning and returns 0.
    ''' </summary>
    Public Function GetNewRecordId(ByVal Cmd As OleDbCommand, _
                       ByVal pTableName As String, _
                       ByVal pFieldName As String) As Integer
        Try
            Cmd.CommandText = " Select max(" & pFieldName & ") from " & pTableName
            GetNewRecordId = Val(Cmd.ExecuteScalar & "") + 1
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    ''' <summary>
    ''' Looks up Emp_Code for one employee on the shared AccessConn, so ConnectDatabase must have
    ''' succeeded first. An unknown id makes ExecuteScalar return Nothing, which concatenates to "",
    ''' and any error also returns "" without a message.
    ''' </summary>
    Public Function GetEmployeeCode(ByVal EmpId As Integer) As String
        Dim Cmd As OleDb.OleDbCommand = Nothing
        GetEmployeeCode = ""
        Try
            Cmd = New OleDb.OleDbCommand
            Cmd.Connection = AccessConn
            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = "select Emp_Code from employeeMaster where Emp_Id=" & EmpId
            GetEmployeeCode = Cmd.ExecuteScalar & ""
        Catch ex As Exception
        Finally
            If Not Cmd Is Nothing Then Cmd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Shows frmFind modally over Dt and, when the user confirms with OK, returns the form's Tag
    ''' converted by Val. Cancelling, or a Tag without leading digits, gives 0. The heading and
    ''' width strings are handed to the form unchanged before RefreshGrid is called.
    ''' </summary>
    Public Function SelectRecord(ByVal Dt As DataTable, ByVal pHeading As String, ByVal pWidth As String) As Integer
        Dim mFrm As New frmFind
        mFrm.DTData = Dt
        mFrm.StrColHeading = pHeading
        mFrm.StrColWidth = pWidth
        ' The global is cleared before the dialog opens, and this method does not set it again
        ' afterwards.
        gSelectedRecordID = 0
        mFrm.RefreshGrid()
        mFrm.ShowDialog()
        If mFrm.DialogResult = Windows.Forms.DialogResult.OK Then
            SelectRecord = Val(mFrm.Tag)
        Else
            SelectRecord = 0
        End If
        mFrm.Dispose()
        mFrm = Nothing
    End Function

    ''' <summary>
    ''' Sets toolbar button states on a form through late binding. pFrm must expose a ButtonStatus
    ''' indexed property and a TsmSave item, plus Tsbdelete for the Viewdata and NewData case; a
    ''' missing member raises an error that is shown as a warning. Select Case takes the first
    ''' matching Case, so if gFind, gSave or gCancel equals a TransMode value, the earlier case
    ''' wins. An Index that matches no case changes nothing.
    ''' </summary>
    Public Sub EnableButtons(ByVal pFrm As Object, ByVal Index As Integer)
        Dim mFrm As Object
        Try
            mFrm = pFrm
            Select Case Index
                ' Viewdata and NewData are the only modes that turn Next off and disable the
                ' Tsbdelete item.
                Case TransMode.Viewdata, TransMode.NewData
                    mFrm.ButtonStatus("tsbNew") = True
                    mFrm.ButtonStatus("tsbSave") = False
                    mFrm.ButtonStatus("tsbPrint") = True
                    mFrm.ButtonStatus("tsbReport") = True
                    mFrm.ButtonStatus("tsbDelete") = True
                    mFrm.ButtonStatus("tsbFind") = True
                    mFrm.ButtonStatus("tsbPrevious") = True
                    mFrm.ButtonStatus("tsbNext") = False
                    pFrm.TsmSave.enabled = False
                    pFrm.Tsbdelete.enabled = False
                Case gFind
                    mFrm.ButtonStatus("tsbNew") = True
                    mFrm.ButtonStatus("tsbSave") = False
                    mFrm.ButtonStatus("tsbPrint") = True
                    mFrm.ButtonStatus("tsbReport") = True
                    mFrm.ButtonStatus("tsbDelete") = True
                    mFrm.ButtonStatus("tsbFind") = True
                    mFrm.ButtonStatus("tsbPrevious") = True
                    mFrm.ButtonStatus("tsbNext") = True
                    pFrm.TsmSave.enabled = False
                ' gSave leaves exactly the same states as gFind.
                Case gSave
                    mFrm.ButtonStatus("tsbNew") = True
                    mFrm.ButtonStatus("tsbSave") = False
                    mFrm.ButtonStatus("tsbPrint") = True
                    mFrm.ButtonStatus("tsbReport") = True
                    mFrm.ButtonStatus("tsbDelete") = True
                    mFrm.ButtonStatus("tsbFind") = True
                    mFrm.ButtonStatus("tsbPrevious") = True
                    mFrm.ButtonStatus("tsbNext") = True
                    pFrm.TsmSave.enabled = False
                Case gCancel
                    mFrm.ButtonStatus("tsbNew") = True
                    mFrm.ButtonStatus("tsbSave") = False
                    ' gCancel is the only case that disables Print, Report and Delete.
                    mFrm.ButtonStatus("tsbPrint") = False
                    mFrm.ButtonStatus("tsbReport") = False
                    mFrm.ButtonStatus("tsbDelete") = False
                    mFrm.ButtonStatus("tsbFind") = True
                    mFrm.ButtonStatus("tsbPrevious") = True
                    mFrm.ButtonStatus("tsbNext") = True
                    pFrm.TsmSave.enabled = False
            End Select
            mFrm = Nothing

        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a frmMessage for pMsg, sizes it to the text for the Warning, YesNo and YesNoExit
    ''' types, sets up its buttons by type, shows it modally and returns its DialogResult. Every
    ''' other type shows a single Ok button at the form's designed size. If anything fails it falls
    ''' back to MsgBox and returns DialogResult.None, the function's default.
    ''' </summary>
    Public Function ShowMessage(ByVal pMsg As Object, Optional ByVal pType As String = "") As Windows.Forms.DialogResult
        Dim I As Integer, Mlen As Integer, MFrm As Object
        Try
            MFrm = New frmMessage
            MFrm.StrMsgType = pType
            MFrm.LblMessage.Text = pMsg
            If pType = "Warning" Or pType = "YesNo" Or pType = "YesNoExit" Then
                ' Text with carriage returns is sized by line count. The loop counts vbCr
                ' characters, restarting InStr one past each hit, so a, b, c, d and e joined by
                ' vbCr give I = 4 and the height is set from the label's bottom; three or fewer
                ' breaks keep the default size.
                If InStr(1, pMsg, vbCr) > 0 Then
                    Mlen = 1
                    I = 0
                    Do While Mlen < Len(pMsg)
                        Mlen = InStr(Mlen, pMsg, vbCr)
                        If Mlen > 0 Then
                            I = I + 1
                            Mlen = Mlen + 1
                        Else
                            Exit Do
                        End If
                    Loop
                    If I > 3 Then
                        MFrm.Height = MFrm.LblMessage.Top + MFrm.LblMessage.Height + 45
                        MFrm.Width = 137
                    End If
                Else
                    ' Single-line text over 80 characters gets a 650-wide form and 13 more pixels
                    ' of label height per 80 characters. Assigning the quotient to an Integer
                    ' rounds half to even, so 200 characters give 2.5, then I = 2 and a label
                    ' height of 18 + 26 = 44.
                    If Len(pMsg) > 80 Then
                        I = (Len(pMsg) / 80)
                        MFrm.LblMessage.Height = 18 + (I * 13)
                        MFrm.LblMessage.Width = 600
                        MFrm.LblMessage.textalign = ContentAlignment.TopLeft
                        MFrm.Height = MFrm.LblMessage.Top + MFrm.LblMessage.Height + 100
                        MFrm.Width = 650
                    Else
                        MFrm.LblMessage.textalign = ContentAlignment.MiddleLeft
                        ' Short text is sized at 40 pixels per 5 characters, with rounding. For
                        ' example, 30 characters give 6 * 40 = 240, while 10 characters give 80,
                        ' which the next line raises to the 200 minimum.
                        MFrm.Width = System.Math.Round(Len(pMsg) / 5, 0) * 40
                        If MFrm.Width < 200 Then MFrm.Width = 200
                        MFrm.LblMessage.Width = MFrm.Width - 10
                    End If
                End If
            End If
            ' ChkShow appears only for the Currency and Date types.
            MFrm.ChkShow.Visible = (pType = "Currency" Or pType = "Date")
            If pType = "YesNo" Then
                MFrm.Ok_Button.Text = "Yes"
                MFrm.Cancel_Button.Text = "No"
                MFrm.Exit_button.visible = False
                ' With the Exit button hidden, the button panel is shifted 66 pixels to the right.
                MFrm.TableLayoutPanel1.left = MFrm.TableLayoutPanel1.left + 66
            ElseIf pType = "YesNoExit" Then
                MFrm.Ok_Button.Text = "Yes"
                MFrm.Cancel_Button.Text = "No"
                MFrm.Exit_Button.Text = "&Cancel"
                MFrm.Exit_Button.visible = True
                MFrm.ChkShow.visible = False
            Else
                ' Single-button messages reuse Cancel_Button, relabelled Ok, and hide the other
                ' two buttons.
                MFrm.Cancel_Button.Text = "Ok"
                MFrm.ok_Button.Visible = False
                MFrm.Exit_button.visible = False
                MFrm.TableLayoutPanel1.left = MFrm.TableLayoutPanel1.left + 66
            End If
            MFrm.Showdialog()
            ShowMessage = MFrm.DialogResult
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If MFrm IsNot Nothing Then MFrm.Dispose()
            MFrm = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Marks a cell of a late-bound grid as a "..." cell with a fixed back colour; GrdKey must
    ''' expose Cell(Row, Col) with Text and BackColor.
    ''' </summary>
    Public Sub MakeButtonCell(ByVal GrdKey As Object, ByVal Row As Integer, ByVal Col As Integer)
        With GrdKey
            .Cell(Row, Col).Text = "..."
            .Cell(Row, Col).BackColor = -2147483633
        End With
    End Sub

    'Add Columns to Data GrdView
    Public Sub addColumns(ByVal dgv As DataGridView, ByVal ArrCol(,) As String, ByVal ArrName(,) As String)
        ' Rebuilds dgv's columns from two parallel 2-D arrays read with the same row i. ArrCol(i,
        ' 0) is the column kind and ArrCol(i, 1) the header text. For the kinds that read it,
        ' ArrName(i, 0) is the column name and ArrName(i, 1) the width, where 0 or non-numeric
        ' text hides the column. The loop runs to ArrCol's upper bound, so ArrName needs at least
        ' as many rows. Unknown kinds add nothing, and an error stops the build partway and shows
        ' Err.Description.
        Try
            'add columns- name datatype caption
            Dim col1 As Object
            dgv.SelectionMode = DataGridViewSelectionMode.CellSelect
            dgv.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            dgv.GridColor = SystemColors.MenuBar
            dgv.BackgroundColor = SystemColors.Window
            dgv.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            dgv.MultiSelect = False
            dgv.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv.RowTemplate.Height = 19
            dgv.ReadOnly = False
            dgv.Enabled = True
            ' Existing columns are dropped first, so repeated calls rebuild the grid rather than
            ' append to it.
            dgv.Columns.Clear()
            dgv.ShowCellToolTips = True
            Dim i As Integer
            For i = 0 To UBound(ArrCol)
                Select Case ArrCol(i, 0)
                    Case "ColId"
                        col1 = New System.Windows.Forms.DataGridViewTextBoxColumn
                        ' ColId columns are always hidden and take no header, name or width from
                        ' the arrays.
                        col1.Name = "dgvColId"
                        col1.Visible = False
                        col1.Width = col1.MinimumWidth
                        dgv.Columns.Add(col1)
                    Case "ColSno"
                        col1 = New System.Windows.Forms.DataGridViewTextBoxColumn
                        col1.Name = "dgvColsno"
                        col1.ReadOnly = True
                        col1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        col1.DefaultCellStyle.BackColor = System.Drawing.SystemColors.Control
                        col1.DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.Control
                        col1.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
                        If col1.InheritedAutoSizeMode = DataGridViewAutoSizeColumnMode.None Then
                            col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                            col1.MinimumWidth = 20
                        Else
                            col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                            col1.Width = 30
                        End If
                        col1.HeaderText = ArrCol(i, 1)
                        col1.ReadOnly = True
                        col1.SortMode = DataGridViewColumnSortMode.Programmatic
                        dgv.Columns.Add(col1)
                    Case "ColSelect"
                        col1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
                        col1.HeaderText = ArrCol(i, 1)
                        ' ColSelect falls back to the name dgvColSelect and a width of 20 when
                        ' ArrName gives none; a width entry of "0" or "" yields 20.
                        col1.Name = IIf(Trim(ArrName(i, 0)) <> "", ArrName(i, 0), "dgvColSelect")
                        col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        col1.Width = IIf(Val(ArrName(i, 1)) > 0, Val(ArrName(i, 1)), 20)
                        col1.SortMode = DataGridViewColumnSortMode.Programmatic
                        dgv.Columns.Add(col1)
                    Case "Button"
                        col1 = New System.Windows.Forms.DataGridViewButtonColumn
                        col1.HeaderText = ArrCol(i, 1)
                        col1.Name = "dgvColButton"
                        col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        col1.Width = 20
                        col1.SortMode = DataGridViewColumnSortMode.Programmatic
                        dgv.Columns.Add(col1)
                    Case "TextBox"
                        col1 = New System.Windows.Forms.DataGridViewTextBoxColumn
                        col1.Name = ArrName(i, 0)
                        col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        If Val(ArrName(i, 1)) = 0 Then
                            col1.visible = False
                        Else
                            col1.Width = Val(ArrName(i, 1))
                        End If
                        col1.MaxInputLength = 127
                        col1.HeaderText = ArrCol(i, 1)
                        col1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        col1.SortMode = DataGridViewColumnSortMode.Programmatic
                        dgv.Columns.Add(col1)
                    Case "NTextBox"
                        col1 = New System.Windows.Forms.DataGridViewTextBoxColumn
                        col1.Name = ArrName(i, 0)
                        col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        If Val(ArrName(i, 1)) = 0 Then
                            col1.visible = False
                        Else
                            col1.Width = Val(ArrName(i, 1))
                        End If
                        col1.MaxInputLength = 127
                        col1.HeaderText = ArrCol(i, 1)
                        ' NTextBox differs from TextBox only in right-aligning its cells.
                        col1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        col1.SortMode = DataGridViewColumnSortMode.Programmatic
                        dgv.Columns.Add(col1)
                    Case "ComboBox"
                        col1 = New System.Windows.Forms.DataGridViewComboBoxColumn
                        col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        col1.Name = ArrName(i, 0)
                        col1.DisplayStyleForCurrentCellOnly = True
                        If Val(ArrName(i, 1)) = 0 Then
                            col1.visible = False
                        Else
                            col1.Width = Val(ArrName(i, 1))
                        End If
                        col1.HeaderText = ArrCol(i, 1)
                        col1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        col1.SortMode = DataGridViewColumnSortMode.Programmatic
                        dgv.Columns.Add(col1)
                    Case "Date"
                        col1 = New CalendarColumn
                        col1.Name = ArrName(i, 0)
                        If col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet Then
                            col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        Else
                            col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                            col1.MinimumWidth = 40
                        End If
                        col1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        col1.HeaderText = ArrCol(i, 1)
                        col1.SortMode = DataGridViewColumnSortMode.Programmatic
                        dgv.Columns.Add(col1)
                        ' For the date kinds, width and visibility are applied after the column is
                        ' added to the grid, unlike the text kinds above.
                        If Val(ArrName(i, 1)) = 0 Then
                            col1.visible = False
                        Else
                            col1.Width = Val(ArrName(i, 1))
                        End If
                    Case "DateTime"
                        col1 = New CalendarWithTimeColumn
                        col1.Name = ArrName(i, 0)
                        If col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet Then
                            col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        Else
                            col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                            col1.MinimumWidth = 40
                        End If
                        col1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        col1.HeaderText = ArrCol(i, 1)
                        col1.SortMode = DataGridViewColumnSortMode.Programmatic
                        dgv.Columns.Add(col1)
                        If Val(ArrName(i, 1)) = 0 Then
                            col1.visible = False
                        Else
                            col1.Width = Val(ArrName(i, 1))
                        End If
                    Case "TimeBox"
                        col1 = New System.Windows.Forms.DataGridViewTextBoxColumn
                        col1.Name = ArrName(i, 0)
                        col1.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        ' TimeBox also uses the width as its minimum width, so a visible TimeBox
                        ' column cannot be dragged narrower than its starting width.
                        col1.MinimumWidth = Val(ArrName(i, 1))
                        If Val(ArrName(i, 1)) = 0 Then
                            col1.visible = False
                        Else
                            col1.Width = Val(ArrName(i, 1))
                        End If
                        col1.MaxInputLength = 127
                        col1.HeaderText = ArrCol(i, 1)
                        col1.SortMode = DataGridViewColumnSortMode.Programmatic
                        dgv.Columns.Add(col1)
                End Select
            Next
        Catch ex As Exception
            ShowMessage(Err.Description, "Warning")
        End Try
    End Sub

    ''' <summary>
    ''' Registers a DefaultIcon for the .tts extension under HKEY_CLASSES_ROOT, pointing at tts.ico
    ''' in the startup folder, but only when no .tts key exists yet; an existing key is left as it
    ''' is. Opening with write access or creating keys there can fail without enough rights, and any
    ''' such error is swallowed.
    ''' </summary>
    Public Sub RegisterTTSIcon()
        'registers logo to windows Registry
        Try
            Dim mKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(".tts", True)
            If mKey Is Nothing Then
                Using mTts As RegistryKey = Registry.ClassesRoot.CreateSubKey(".tts", RegistryKeyPermissionCheck.ReadWriteSubTree)
                    Using mIcon As RegistryKey = mTts.CreateSubKey("DefaultIcon", RegistryKeyPermissionCheck.ReadWriteSubTree)
                        ' An empty value name writes the key's default value.
                        mIcon.SetValue("", Application.StartupPath & "\tts.ico")
                    End Using
                End Using
            Else
                mKey.Close()
            End If
        Catch
        End Try
    End Sub

End Module
