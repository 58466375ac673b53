Option Explicit On
Imports System.Data.OleDb

Public Class frmMasterList
    ''' <summary>
    ''' Remembers the current master name. It picks which query LoadList runs, which branches
    ''' MenuList and DeleteRecord take, and which help topic F1 opens.
    ''' </summary>
    Dim strMasterName As String
    ''' <summary>
    ''' Holds the owner passed to Show and is used late-bound. DeleteRecord calls its ObjCls usage
    ''' checks, and the F1 handler sets its HelpProvider1 and BTHelp.
    ''' </summary>
    Public mParent
    Public mfrm
    ''' <summary>
    ''' Default indexed property over ArrButtonStatus. The setter always stores False for slots 5
    ''' and 6 whatever value is given, and stores the value for every other slot. Index must fall
    ''' within 0 to 11, or the array access throws.
    ''' </summary>
    Default Public Property ButtonStatus(ByVal Index As Integer) As Boolean
        Get
            ButtonStatus = ArrButtonStatus(Index)
        End Get
        Set(ByVal Value As Boolean)
            If Index = 6 Or Index = 5 Then
                ArrButtonStatus(Index) = False
            Else
                ArrButtonStatus(Index) = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Twelve flags, indices 0 through 11, read and written only through ButtonStatus.
    ''' </summary>
    Dim ArrButtonStatus(11) As Boolean

    ''' <summary>
    ''' Returns Cancel unless the modal dialog runs to the end, in which case it returns the form's
    ''' DialogResult. If loading or showing throws, the message is shown and the result stays
    ''' Cancel.
    ''' </summary>
    Function Show(ByRef Owener As Object, ByVal pMasterName As String) As System.Windows.Forms.DialogResult
        Show = Windows.Forms.DialogResult.Cancel
        Try
            mParent = Owener
            Me.Text = pMasterName & " List"
            strMasterName = pMasterName
            ' The grid is filled before the modal loop starts, so rows already exist when the form
            ' first appears.
            Call LoadList(pMasterName)
            Me.ShowDialog(Owner)
            Show = Me.DialogResult
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function
    ''' <summary>
    ''' DAList and DTList are shared by the whole form. DTList rows are in the same order as the
    ''' grid rows. RowStateChanged, ReturnRowIndex, DeleteRecord and the Edit branch of MenuList all
    ''' index DTList by grid row index.
    ''' </summary>
    Dim DAList As OleDb.OleDbDataAdapter = Nothing
    Dim DTList As DataTable = Nothing
    ''' <summary>
    ''' Re-runs the master's query into a fresh DTList, then rebuilds the grid with one blank row
    ''' per table row. Cell values are only written later by RowStateChanged as rows get displayed.
    ''' Columns are built only when there is no current row, so a reload keeps the existing columns
    ''' and puts the selection back on the old row index.
    ''' </summary>
    Private Sub LoadList(ByVal pMasterName As String)
        Try
            Me.Text = pMasterName & " List"
            strMasterName = pMasterName
            ' RowIndex stays -1 when the grid is empty or has no current row. That -1 is the
            ' signal to build the columns; any other value is the position to restore after the
            ' reload.
            Dim RowIndex As Int32 = -1
            With dgvList
                If .RowCount > 0 Then
                    If .CurrentRow IsNot Nothing Then RowIndex = .CurrentRow.Index
                End If
                Dim strSelect As String
                Dim ArrCol(,) As String
                Select Case pMasterName
                    Case "Currency"
                        ' The UNION labels the default currency 'Home Currency' and gives
                        ' non-default rows an empty label. GroupId is fixed at 0, so every
                        ' currency row gets Tag "0".
                        strSelect = "select Curr_Id as dgvColId,0 as GroupId,Curr_Name as dgvColName,Curr_Rate as dgvColRate,Curr_IsDefault,'Home Currency' as IsDefault" & _
                                        " from  CurrencyMaster where Curr_Isdefault<>0 UNION " & _
                                        "select Curr_Id,0 as GroupId,Curr_Name,Curr_Rate,Curr_IsDefault,'' as IsDefault from  CurrencyMaster where Curr_Isdefault=0 "

                        DTList = New DataTable
                        DAList = New OleDb.OleDbDataAdapter(strSelect, AccessConn)
                        DAList.Fill(DTList)
                        ' addColumns gives every data column Fill sizing, so the rate column is
                        ' switched back to a fixed 120 px and right-aligned afterwards.
                        If RowIndex < 0 Then
                            ReDim ArrCol(1, 1)
                            ArrCol(0, 0) = "dgvColName"
                            ArrCol(0, 1) = "Currency Name"

                            ArrCol(1, 0) = "dgvColRate"
                            ArrCol(1, 1) = "Last Exchange Rate"

                            Call addColumns(dgvList, ArrCol)
                            dgvList.Columns("dgvColRate").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                            dgvList.Columns("dgvColRate").Width = 120
                            dgvList.Columns("dgvColRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                    Case "Parameter"
                        ' Only parameters whose group has PrmG_editable nonzero are listed, sorted
                        ' by group description and then by name. GroupId here is the real group
                        ' id, which later picks the description format and DeleteRecord's usage
                        ' check.
                        strSelect = "select Prm_Id as dgvColId,Prm_PrmGId as GroupId,Prm_Name as dgvColName,PrmG_Description as dgvColGroup,Prm_Description as dgvColDesc,Prm_Editable" & _
                                    " from  ParameterMaster A inner join ParameterGroupMaster B on  A.Prm_PrmGId=B.PrmG_Id where PrmG_editable<>0" & _
                                    " order by PrmG_Description,Prm_Name"
                        DTList = New DataTable
                        DAList = New OleDb.OleDbDataAdapter(strSelect, AccessConn)
                        DAList.Fill(DTList)
                        If RowIndex < 0 Then
                            ReDim ArrCol(2, 1)
                            ArrCol(0, 0) = "dgvColName"
                            ArrCol(0, 1) = "Parameter Name"

                            ArrCol(1, 0) = "dgvColGroup"
                            ArrCol(1, 1) = "Group"

                            ArrCol(2, 0) = "dgvColDesc"
                            ArrCol(2, 1) = "Description"

                            Call addColumns(dgvList, ArrCol)
                        End If

                    Case "Employee"
                        ' Every employee is listed, sorted by name, with GroupId fixed at 0.
                        strSelect = "select Emp_Id as dgvColId,0 as GroupId,Emp_Name as dgvColName,Emp_Code as dgvColCode,Emp_IsDefault" & _
                                    " from  EmployeeMaster order by Emp_Name"
                        DTList = New DataTable
                        DAList = New OleDb.OleDbDataAdapter(strSelect, AccessConn)
                        DAList.Fill(DTList)
                        If RowIndex < 0 Then
                            ReDim ArrCol(1, 1)

                            ArrCol(0, 0) = "dgvColName"
                            ArrCol(0, 1) = "Employee Name"

                            ArrCol(1, 0) = "dgvColCode"
                            ArrCol(1, 1) = "Employee Id"

                            Call addColumns(dgvList, ArrCol)
                        End If
                    ' An unknown master name returns before the rows are cleared, so the grid
                    ' keeps whatever it showed.
                    Case Else
                        Exit Sub
                End Select
                .Rows.Clear()

                ' While AllowUserToAddRows is True, the cleared grid still has its new-row
                ' placeholder at index 0, which AddCopies copies. Turning the setting off removes
                ' the placeholder. For example, 5 table rows give the placeholder plus 5 copies,
                ' which leaves 5 rows.
                .AllowUserToAddRows = True
                .Rows.AddCopies(0, DTList.Rows.Count)
                .AllowUserToAddRows = False
                ' Column 2 is the first data column (dgvColName) in all three layouts. The old
                ' index is restored only if it still exists: a current row of 7 after a delete
                ' leaves 7 rows, RowCount is not greater than 7, and nothing is selected.
                If .RowCount > RowIndex And RowIndex >= 0 Then .CurrentCell = .Item(2, RowIndex)
            End With
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try

    End Sub
    ''' <summary>
    ''' Passes the typed character and the current row's column 1 value to ReturnRowIndex. The grid
    ''' only scrolls and moves the current cell when the returned row is not already displayed.
    ''' Having no current row throws, and the message box shows the error.
    ''' </summary>
    Private Sub dgvList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvList.KeyPress
        Try
            Dim rInd As Integer = ReturnRowIndex(e.KeyChar, dgvList.Item(1, dgvList.CurrentRow.Index).Value)
            If Not dgvList.Rows(rInd).Displayed Then
                dgvList.FirstDisplayedScrollingRowIndex = rInd
                If rInd >= 0 And rInd < dgvList.Rows.Count Then dgvList.CurrentCell = dgvList.Item("dgvColName", rInd)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Finds the row to jump to when a character is typed, using DataTable.Select filters on
    ''' dgvcolname. The result is 0 when no name starts with strChr, since an Integer function
    ''' defaults to 0.
    ''' </summary>
    Function ReturnRowIndex(ByVal strChr As String, ByVal StrValue As String) As Integer
        Try
            ' Apostrophes are doubled in both inputs so they stay inside the quoted literals of
            ' the filter expression.
            strChr = Replace(strChr, "'", "''")

            If DTList.Select("dgvcolname > '" & StrValue.Replace("'", "''") & "' AND dgvcolname like '" & strChr & "%'").Length > 0 Then

                If StrValue <> "" Then
                    ' Takes the first row whose name sorts after StrValue and starts with strChr.
                    ' For example, with Alpha, Apple, Avocado, Banana, a current value of Apple
                    ' and a typed "a", the filter gives Avocado at index 2, which is returned at
                    ' once.
                    ReturnRowIndex = DTList.Rows.IndexOf(DTList.Select("dgvcolname > '" & StrValue.Replace("'", "''") & "' AND dgvcolname like '" & strChr & "%'")(0))
                    ' A found index of 0 is not accepted here; control falls through to the
                    ' prefix-only search below.
                    If ReturnRowIndex > 0 Then Exit Function
                End If

                ReturnRowIndex = DTList.Rows.IndexOf(DTList.Select("dgvcolname like '" & strChr & "%'")(0))
            End If

            ' This runs even after the assignment above, so unless the function returned early,
            ' the result is the first row starting with strChr. With the current value Avocado and
            ' "a" typed, nothing sorts after it, so Alpha at index 0 is returned and the search
            ' wraps around.
            If DTList.Select("dgvcolname like '" & strChr & "%'").Length > 0 Then ReturnRowIndex = DTList.Rows.IndexOf(DTList.Select("dgvcolname like '" & strChr & "%'")(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Sets grid behaviour, clears the old columns, then adds a "No" column, a hidden dgvColId
    ''' column, and one Fill column per ArrCol row. Data columns therefore always start at index 2,
    ''' which LoadList and RowStateChanged rely on.
    ''' </summary>
    Private Sub addColumns(ByVal dgv As DataGridView, ByVal ArrCol(,) As String)
        Try

            dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgv.BackgroundColor = SystemColors.Window
            dgv.MultiSelect = False
            dgv.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv.RowTemplate.Height = 19


            ' With EditProgrammatically, the user cannot start editing a cell by typing; code
            ' still writes cell values in RowStateChanged.
            dgv.EditMode = DataGridViewEditMode.EditProgrammatically
            dgv.ReadOnly = False
            dgv.Enabled = True
            ' A reload with no current row builds the columns again, so the old ones go first.
            dgv.Columns.Clear()

            Dim DVC
            DVC = New DataGridViewTextBoxColumn
            With DVC
                .Name = "dgvColsno"
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.BackColor = SystemColors.Control
                .DefaultCellStyle.SelectionBackColor = SystemColors.Control
                .DefaultCellStyle.SelectionForeColor = Color.Black
                ' Both branches use DisplayedCells sizing; they differ only in setting a 20 px
                ' minimum width or a 30 px width.
                If .InheritedAutoSizeMode = DataGridViewAutoSizeColumnMode.None Then
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                    .MinimumWidth = 20

                Else
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                    .Width = 30
                End If
                .HeaderText = "No"
                .ReadOnly = True
            End With
            dgv.Columns.Add(DVC)


            DVC = New DataGridViewTextBoxColumn
            With DVC
                ' The hidden Id column carries the record id that MenuList and DeleteRecord read
                ' through Val.
                .Name = "dgvColId"
                .Visible = False
                .Width = .MinimumWidth
            End With
            dgv.Columns.Add(DVC)

            ' UBound returns the upper bound of the first dimension, so ReDim ArrCol(1, 1) yields
            ' 2 data columns and ReDim ArrCol(2, 1) yields 3.
            For j As Integer = 0 To UBound(ArrCol)
                DVC = New DataGridViewTextBoxColumn
                With DVC
                    .Name = ArrCol(j, 0)
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    .Width = 200

                    .HeaderText = ArrCol(j, 1)
                End With
                dgv.Columns.Add(DVC)
            Next j
        Catch ex As Exception
            ShowMessage(Err.Description, "Warning")
        End Try
    End Sub
    ''' <summary>
    ''' Takes integer key codes and is not bound by a Handles clause. Delete goes through MenuList
    ''' and Escape closes the form.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal KeyCode As Integer, ByVal Shift As Integer)
        If KeyCode = System.Windows.Forms.Keys.Delete Then
            Call MenuList("Delete")
        ElseIf KeyCode = System.Windows.Forms.Keys.Escape Then

            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Only indices 1, 2 and 8 do anything; every other index is ignored.
    ''' </summary>
    Sub CmdAction_Click(ByVal Index As Integer)
        Try
            Select Case Index
                Case 1
                    'new
                    Call MenuList("New")
                Case 2
                    'edit
                    Call MenuList("Edit")
                Case 8
                    'delete
                    Call MenuList("Delete")

            End Select
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
    ''' <summary>
    ''' Each case accepts both the plain word and the tsm item name, so callers may pass a menu
    ''' item's Text or its Name. Employee and Company open frmStart through GetDefaultData(kind,
    ''' id), where kind is 1 for Employee and 2 for Company and id is 0 for new; those branches do
    ''' not reload the list.
    ''' </summary>
    Sub MenuList(ByVal pMenuName As String)
        Dim frm
        Select Case pMenuName
            Case "New", "tsmNew"
                If strMasterName = "Employee" Then
                    frm = frmStart
                    frm.GetDefaultData(1, 0)
                    frm.Showdialog(Me)
                ElseIf strMasterName = "Company" Then
                    frm = frmStart
                    frm.GetDefaultData(2, 0)
                    frm.Showdialog(Me)
                Else
                    frm = New DEntryMaster
                    ' DEntryMaster.Show returning a value above 0 is taken as a saved change,
                    ' which triggers a reload.
                    If frm.Show(Me, strMasterName) > 0 Then
                        Call LoadList(strMasterName)
                    End If
                End If
            Case "Edit", "tsmEdit"

                If dgvList.CurrentCell IsNot Nothing Then
                    If strMasterName = "Company" Then
                        frm = frmStart
                        ' Val turns a blank or non-numeric id cell into 0.
                        frm.GetDefaultData(2, Val(dgvList.Item("dgvColId", dgvList.CurrentRow.Index).Value))
                        frm.Showdialog(Me)

                    ElseIf strMasterName = "Employee" Then
                        frm = frmStart
                        frm.GetDefaultData(1, Val(dgvList.Item("dgvColId", dgvList.CurrentRow.Index).Value))
                        frm.Showdialog(Me)
                    Else


                        frm = New DEntryMaster
                        ' Passes the DTList row at the grid's current index, which relies on the
                        ' grid and table rows sharing one order.
                        If frm.Show(Me, strMasterName, DTList.Rows(dgvList.CurrentRow.Index)) > 0 Then

                            Call LoadList(strMasterName)
                        End If
                    End If
                Else
                    ShowMessage("Select any one record and continue.", "Warning")
                End If

            Case "Delete", "tsmDelete"
                ' The list is reloaded only when DeleteRecord reports that a delete command
                ' actually ran.
                If DeleteRecord() = False Then Exit Sub
                Call LoadList(strMasterName)
            Case "Refresh", "tsmRefresh"
                Call LoadList(strMasterName)

        End Select
    End Sub

    ''' <summary>
    ''' Returns True only after the DELETE executes. It needs a current cell, an id above 0 and a
    ''' confirmation, where ShowMessage returns OK for Yes. Each master's guard check exits with
    ''' False when it blocks the delete.
    ''' </summary>
    Private Function DeleteRecord() As Boolean
        Dim ObjCls As OleDb.OleDbCommand = Nothing
        Dim strCommand As String
        Dim used As Boolean = False
        DeleteRecord = False
        Try
            If dgvList.CurrentCell IsNot Nothing Then

                Dim intId As Integer = 0

                ' intId stays 0 for a blank or non-numeric id cell, and then nothing further
                ' happens.
                If Val(dgvList.Item("dgvColId", dgvList.CurrentCell.RowIndex).Value) > 0 Then intId = Val(dgvList.Item("dgvColId", dgvList.CurrentCell.RowIndex).Value)
                If intId > 0 Then
                    If ShowMessage("Are you sure you want to delete this " & strMasterName & " ?", "YesNo") = Windows.Forms.DialogResult.OK Then
                        Select Case strMasterName
                            Case "Currency"
                                ObjCls = New OleDbCommand
                                ObjCls.Connection = AccessConn
                                ' ExecuteScalar returns 'x' only for the default currency.
                                ' Appending "" turns Nothing or DBNull into an empty string, so an
                                ' empty result means the currency is not the default.
                                ObjCls.CommandText = " select 'x' from currencymaster where curr_Id=" & Val(dgvList.Item("dgvColId", dgvList.CurrentCell.RowIndex).Value) & " and Curr_IsDefault=True"
                                If ObjCls.ExecuteScalar() & "" <> "" Then

                                    ShowMessage("You cannot delete the default currency.", "Warning")
                                    ObjCls.Dispose()
                                    Exit Function
                                End If
                                ObjCls.Dispose()
                                If CType(mParent.ObjCls.CurrencyUsed(intId), Boolean) Then
                                    ShowMessage("You cannot delete this currency unless you delete its transactions.", "Warning")
                                    Exit Function
                                End If


                                strCommand = "Delete from CurrencyMaster where Curr_Id=" & intId
                            Case "Parameter"

                                ' Prm_Editable is compared as text, so a boolean False from the
                                ' database reads as "False" and blocks the delete; any other value
                                ' passes.
                                If Trim(DTList.Rows(dgvList.CurrentCell.RowIndex).Item("Prm_Editable") & "") = "False" Then
                                    ShowMessage("You cannot delete system parameters.", "Warning")
                                    Exit Function
                                End If
                                ' The Tag holds the GroupId that RowStateChanged wrote when the
                                ' row was displayed, and it picks the usage check. A group outside
                                ' 3 to 12 counts as used and blocks the delete. A row never filled
                                ' has no Tag, so Val gives 0 and it also counts as used.
                                Select Case Val((dgvList.Item("dgvColName", dgvList.CurrentCell.RowIndex).Tag) & "")
                                    Case 3
                                        used = CType(mParent.ObjCls.PaymentModeUsed(intId), Boolean)
                                    Case 4
                                        used = CType(mParent.ObjCls.CategoryUsed(intId), Boolean)
                                    Case 5
                                        used = CType(mParent.ObjCls.TransactionModeUsed(intId), Boolean)
                                    Case 6
                                        used = CType(mParent.ObjCls.LocationUsed(intId), Boolean)
                                    Case 7
                                        used = CType(mParent.ObjCls.AirLineUsed(intId), Boolean)
                                    Case 8
                                        used = CType(mParent.ObjCls.HotelNameUsed(intId), Boolean)
                                    Case 9
                                        used = CType(mParent.ObjCls.ModeofPickUpUsed(intId), Boolean)
                                    Case 10
                                        used = CType(mParent.ObjCls.RoomTypeUsed(intId), Boolean)
                                    Case 11
                                        used = CType(mParent.ObjCls.PersonalsUsed(intId), Boolean)
                                    Case 12
                                        used = CType(mParent.ObjCls.OthersUsed(intId), Boolean)
                                    Case Else
                                        used = True
                                End Select
                                If used Then
                                    ShowMessage("You cannot delete this parameter unless you delete its transactions.", "Warning")
                                    Exit Function
                                End If

                                strCommand = "Delete from ParameterMaster where Prm_Id=" & intId
                            Case "Employee"
                                ' Employees are deleted without any usage check.
                                strCommand = "Delete from EmployeeMaster where Emp_Id=" & intId
                            Case Else
                                Exit Function

                        End Select

                        ObjCls = New OleDbCommand
                        ObjCls.Connection = AccessConn
                        ObjCls.CommandText = strCommand
                        ObjCls.ExecuteNonQuery()
                        DeleteRecord = True
                    End If
                End If
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Function

    ''' <summary>
    ''' Uses the clicked item's late-bound Text, which must match one of the MenuList cases.
    ''' </summary>
    Private Sub cmsList_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNew.Click, tsmEdit.Click, tsmDelete.Click, tsmRefresh.Click
        Call MenuList(sender.text)
    End Sub

    ''' <summary>
    ''' Edit and Delete are enabled only when the grid has rows and a current cell; otherwise both
    ''' stay disabled.
    ''' </summary>
    Private Sub cmsList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmsList.MouseDown
        tsmEdit.Enabled = False
        tsmDelete.Enabled = False

        If dgvList.Rows.Count > 0 Then

            If dgvList.CurrentCell IsNot Nothing Then
                tsmEdit.Enabled = True
                tsmDelete.Enabled = True
            End If
        End If
    End Sub

    Private Sub dgvList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellDoubleClick
        Try
            If dgvList.CurrentCell IsNot Nothing Then
                ' tsmEdit.Name is routed to the "tsmEdit" case in MenuList. Any exception is
                ' swallowed without a message.
                MenuList(tsmEdit.Name)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Every key reloads the list, not only Delete. The reload keeps the current row index where it
    ''' still exists.
    ''' </summary>
    Private Sub dgvList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown
        If e.KeyValue = Keys.Delete Then DeleteRecord()
        Call LoadList(strMasterName)

    End Sub

    Private Sub DGVList_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgvList.RowStateChanged

        Try

            ' Cells are filled lazily, the first time a row is displayed. Column 2 still being
            ' Nothing marks a row not yet filled, so each row is read from DTList only once per
            ' load. Mono reports Displayed together with Visible in one event.
            If (e.StateChanged And DataGridViewElementStates.Displayed) = DataGridViewElementStates.Displayed Then
                ' Column 0 gets a 1-based row number, and the name cell's Tag gets GroupId as
                ' text. Each grid column from index 1 onward is copied from the DTList column of
                ' the same name, so every such grid column must exist as a query alias.
                If e.Row.Index > -1 And e.Row.Index < sender.rows.count Then
                    If sender.item(2, e.Row.Index).value Is Nothing Then

                        ' DTList is Nothing until the first LoadList, and row events can come
                        ' before that.
                        If DTList Is Nothing Then Exit Sub
                        If DTList.Rows.Count > e.Row.Index Then
                            dgvList.Item(0, e.Row.Index).Value = e.Row.Index + 1
                            dgvList.Item("dgvColName", e.Row.Index).Tag = DTList.Rows(e.Row.Index).Item("GroupId") & ""
                            For j As Integer = 1 To dgvList.Columns.Count - 1
                                Select Case dgvList.Columns(j).Name
                                    Case "dgvColRate"
                                        If IsNumeric(DTList.Rows(e.Row.Index).Item(dgvList.Columns(j).Name)) Then
                                            ' Rates are shown with 4 decimals, a leading digit,
                                            ' negatives in parentheses and no digit grouping. For
                                            ' example, 1234.5 becomes 1234.5000 and -2 becomes
                                            ' (2.0000); a non-numeric rate shows 0.0000.
                                            dgvList.Item(j, e.Row.Index).Value = FormatNumber(DTList.Rows(e.Row.Index).Item(dgvList.Columns(j).Name), 4, TriState.True, TriState.True, TriState.False)
                                        Else
                                            dgvList.Item(j, e.Row.Index).Value = FormatNumber(0, 4, TriState.True, TriState.False, TriState.False)
                                        End If
                                    Case "dgvColDate"
                                        If IsDate(DTList.Rows(e.Row.Index).Item(dgvList.Columns(j).Name) & "") Then
                                            dgvList.Item(j, e.Row.Index).Value = CDate(DTList.Rows(e.Row.Index).Item(dgvList.Columns(j).Name) & "")
                                        Else
                                            dgvList.Item(j, e.Row.Index).Value = Nothing
                                        End If

                                    Case "dgvColDesc"

                                        ' Group 11 descriptions are split on Chr(157) as a
                                        ' separator. ReDim Preserve to five elements makes parts 0
                                        ' to 2 exist even when fewer were stored. The parts are
                                        ' shown as company (part 2), Tel.No (part 0) and Mobile.No
                                        ' (part 1). For example, parts 111, 222 and Co give "
                                        ' Company :Co Tel.No :111 Mobile.No :222".
                                        If DTList.Rows(e.Row.Index).Item("GroupId") = 11 Then
                                            Dim arrDesc() As String = Split(DTList.Rows(e.Row.Index).Item("dgvColDesc"), Chr(157))
                                            ReDim Preserve arrDesc(4)
                                            Dim strTransDesc As String = ""

                                            If Trim(arrDesc(2)) <> "" Then strTransDesc = " Company :" & arrDesc(2)
                                            If Trim(arrDesc(0)) <> "" Then strTransDesc = strTransDesc & " Tel.No :" & arrDesc(0)
                                            If Trim(arrDesc(1)) <> "" Then strTransDesc = strTransDesc & " Mobile.No :" & arrDesc(1)

                                            dgvList.Item(j, e.Row.Index).Value = strTransDesc
                                        ElseIf DTList.Rows(e.Row.Index).Item("GroupId") = 8 Then
                                            ' Group 8 replaces every separator with " Tel.No :",
                                            ' so a stored name, separator and 555 show as "name
                                            ' Tel.No :555".
                                            Dim strTransDesc As String = Replace(DTList.Rows(e.Row.Index).Item("dgvColDesc") & "", Chr(157), " Tel.No :")
                                            dgvList.Item(j, e.Row.Index).Value = strTransDesc
                                        Else
                                            dgvList.Item(j, e.Row.Index).Value = Trim(DTList.Rows(e.Row.Index).Item(dgvList.Columns(j).Name) & "")
                                        End If
                                    Case Else
                                        dgvList.Item(j, e.Row.Index).Value = Trim(DTList.Rows(e.Row.Index).Item(dgvList.Columns(j).Name) & "")
                                End Select
                            Next j

                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try

    End Sub

    ''' <summary>
    ''' F1 points the parent's help provider at the .chm file in the startup folder. A topic opens
    ''' only for the Currency and Parameter lists; for any other master the key only sets the
    ''' namespace.
    ''' </summary>
    Private Sub frmMasterList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyValue = Keys.F1 Then
            Dim ConfigDir As String = System.Windows.Forms.Application.StartupPath
            Dim CurDirList As String = ConfigDir & "\TripTotal.chm"
            mParent.HelpProvider1.HelpNamespace = CurDirList
            If strMasterName = "Currency" Then
                mParent.HelpProvider1.SetHelpNavigator(mParent.BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, CurDirList, HelpNavigator.Topic, "Currency List.htm")
            ElseIf strMasterName = "Parameter" Then
                mParent.HelpProvider1.SetHelpNavigator(mParent.BTHelp, HelpNavigator.KeywordIndex)
                Help.ShowHelp(Me, CurDirList, HelpNavigator.Topic, "Parameter List.htm")
            End If
        End If
    End Sub
End Class
