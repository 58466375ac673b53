''' <summary>
''' Search dialog that lists rows of a DataTable in an unbound grid and returns a number from the
''' first grid column of the chosen row. The caller sets DTData and the semicolon-separated heading
''' and width strings. RefreshGrid then builds the columns once through ArangeGrid and copies rows
''' from the DataView DV into the grid. Entering a cell picks the filter column, and cmdFind
''' replaces DV with a filtered view and refreshes. OK, double-click or Enter put the value in
''' Me.Tag with DialogResult OK, while Cancel or Escape set Tag to 0.
''' </summary>
Public Class frmFind

    ''' <summary>
    ''' Source table; it must be set before RefreshGrid or cmdFind, because both build views over
    ''' it.
    ''' </summary>
    Public DTData As DataTable
    Public DV As DataView
    ''' <summary>
    ''' Semicolon-separated lists read by ArangeGrid, one entry per grid column; a width of 0 hides
    ''' that column.
    ''' </summary>
    Public StrColHeading As String, StrColWidth As String
    ''' <summary>
    ''' Held as Object so the F1 handler can reach the schedule form's help members late-bound.
    ''' </summary>
    Private mfrm1 As Object
    Public Sub RefreshGrid()
        Try
            With dgvGrid
                If .ColumnCount <= 0 Then Call ArangeGrid()
                ' Allowing the new-row placeholder guarantees a row 0 exists after Clear, which
                ' AddCopies needs as its template even when the grid was empty.
                .AllowUserToAddRows = True
                ' Detached during Clear so removing rows does not trigger GetCellData; it is
                ' reattached before AddCopies so new rows can fill when displayed.
                RemoveHandler dgvGrid.RowStateChanged, AddressOf dgvGrid_RowStateChanged
                .Rows.Clear()
                If DV Is Nothing Then DV = New DataView(DTData, "", "", DataViewRowState.CurrentRows)
                AddHandler dgvGrid.RowStateChanged, AddressOf dgvGrid_RowStateChanged
                If DV.Count > 0 Then
                    .Rows.AddCopies(0, DV.Count)
                    ' Mono never marks a row Displayed, so each row is filled here as well.
                    For I As Integer = 0 To DV.Count - 1 : GetCellData(I) : Next
                End If
                lblSelect.Text = CStr(DV.Count) & " Schedule(s) found."
                ' Turning this off removes the placeholder row, leaving exactly DV.Count rows.
                .AllowUserToAddRows = False
            End With
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
    Public Sub GetCellData(ByVal RowIndex As Integer)
        Try
            ' Rows beyond the current view are skipped, so a stale index after a new search does
            ' nothing.
            If DV.Count > RowIndex Then
                For i As Integer = 0 To dgvGrid.ColumnCount - 1
                    dgvGrid.Item(i, RowIndex).Value = DV.Item(RowIndex).Item(i)
                Next
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try

    End Sub
    Private Sub ArangeGrid()
        Dim objColParm As Object = Nothing
        Dim arrHead() As String = Nothing, arrWidth() As String = Nothing
        Try
            If StrColHeading <> "" Then
                arrHead = Split(StrColHeading, ";")
                arrWidth = Split(StrColWidth, ";")
                With dgvGrid
                    ' Padding to one more than the table's column count lets fewer headings or
                    ' widths be given without an index error; missing entries stay Nothing.
                    ReDim Preserve arrHead(0 To DTData.Columns.Count)
                    ReDim Preserve arrWidth(0 To DTData.Columns.Count)
                    ' Table column 0 gets no grid column; the heading and width for table column i
                    ' come from list entry i-1. Example: four table columns with widths
                    ' "200;0;100" give three grid columns, the second hidden.
                    For i As Integer = 1 To DTData.Columns.Count - 1
                        objColParm = New DataGridViewTextBoxColumn
                        With objColParm
                            .HeaderText = arrHead(i - 1)
                            .Name = DTData.Columns(i).ColumnName
                            .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                            If Val(arrWidth(i - 1)) = 0 Then .visible = False
                            .Width = Math.Max(Val(arrWidth(i - 1)), .MinimumWidth)
                            .ReadOnly = True
                        End With
                        .Columns.Add(objColParm)
                    Next i
                    ' The second grid column absorbs spare width, so at least two grid columns are
                    ' needed here.
                    dgvGrid.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                End With
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
            arrHead = Nothing : arrWidth = Nothing
        Finally
            If objColParm IsNot Nothing Then objColParm.Dispose()
        End Try
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click, Cancel_Button.Click
        Try
            With sender
                ' One handler serves both buttons, told apart by the sender's Name.
                If .name = OK_Button.Name Then
                    ' With no current row, Tag keeps whatever it held before.
                    If dgvGrid.CurrentRow IsNot Nothing Then
                        Me.Tag = Val(dgvGrid.Item(0, dgvGrid.CurrentCell.RowIndex).Value)
                    End If
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                ElseIf .name = Cancel_Button.Name Then
                    Me.Tag = 0
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If
            End With
            Me.Close()
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Private Sub dgvGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrid.CellDoubleClick
        Call OK_Button_Click(OK_Button, Nothing)
    End Sub
    Private Sub dgvGrid_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrid.CellEnter
        lblFilter.Text = dgvGrid.Columns(e.ColumnIndex).HeaderText
        ' The filter column is taken as the one left of the current cell; cmdFind reads this name.
        lblFilter.Tag = dgvGrid.Columns(dgvGrid.CurrentCell.ColumnIndex - 1).Name
    End Sub

    Private Sub frmFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, dgvGrid.KeyDown
        Dim strSource As String, strFolder As String
        If e.KeyCode = Keys.Enter Then
            ' Enter on the grid confirms the selection, while Enter elsewhere outside the grid
            ' runs the search.
            If sender.name = dgvGrid.Name Then
                Call OK_Button_Click(OK_Button, Nothing)
            ElseIf Not dgvGrid.ContainsFocus Then
                Call cmdFind_Click(cmdFind, Nothing)
            End If
        End If
        If e.KeyCode = Keys.Escape Then
            Call OK_Button_Click(Cancel_Button, Nothing)
        End If
        If e.KeyCode = Keys.F1 Then
            ' The help file is looked for as TripTotal.chm in the application's startup folder.
            mfrm1 = frmSchedule
            strFolder = Application.StartupPath
            strSource = strFolder & "\" & "TripTotal.chm"
            mfrm1.HelpProvider1.HelpNamespace = strSource
            mfrm1.HelpProvider1.SetHelpNavigator(mfrm1.BTHelp, HelpNavigator.KeywordIndex)
            Help.ShowHelp(Me, strSource, HelpNavigator.Topic, "SearchSchedule.htm")
        End If
    End Sub
    Private Sub cmdFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Try
            If DTData IsNot Nothing Then
                If txtFilter.Text <> "" Then
                    ' With no cell entered yet, searches default to Sch_Name.
                    If lblFilter.Tag Is Nothing Then lblFilter.Tag = "Sch_Name"
                    ' The two Sch_ columns named here match the whole text exactly; any other
                    ' column matches a substring, so "Lon" on Sch_Name becomes "Sch_Name Like
                    ' '%Lon%'".
                    If lblFilter.Tag = "Sch_From" Or lblFilter.Tag = "Sch_To" Then
                        DV = New DataView(DTData, dgvGrid.Columns.Item(lblFilter.Tag).Name & " = '" & _
                                          FormatString(txtFilter.Text) & "'", "", DataViewRowState.CurrentRows)
                    Else
                        DV = New DataView(DTData, dgvGrid.Columns.Item(lblFilter.Tag).Name & " Like '%" & _
                                          FormatString(txtFilter.Text) & "%'", "", DataViewRowState.CurrentRows)
                    End If
                Else
                    ' Empty filter text restores the full, unfiltered view.
                    DV = New DataView(DTData, "", "", DataViewRowState.CurrentRows)
                End If
                Call RefreshGrid()
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
    Private Sub dgvGrid_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgvGrid.RowStateChanged
        ' Rows are filled only when they become displayed, and the index check drops events for
        ' rows outside the grid.
        If e.StateChanged = DataGridViewElementStates.Displayed Then
            If e.Row.Index > -1 And e.Row.Index < sender.rows.count Then
                Call GetCellData(e.Row.Index)
            End If
        End If
    End Sub
End Class
