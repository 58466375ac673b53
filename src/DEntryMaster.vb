' Modal editor for one Currency or Parameter record: Show picks a layout from the master name and
' optional row, ShowDialog blocks, and the OK handler validates, rejects duplicate names, inserts
' or updates through the shared AccessConn and stores the saved id in lngRecId, which Show then
' returns. For parameters, the chosen group drives both the layout, set in the group combo's
' SelectedIndexChanged handler, and how the extra fields are packed into Prm_Description with
' Chr(157) separators, a format Show splits again when editing. strMasterName and lngRecId are
' read by every handler, and the company combo's add-new flow spans the DropDown,
' SelectedIndexChanged and Leave handlers.
Imports System.Data.OleDb

Public Class DEntryMaster
    ''' <summary>
    ''' strMasterName selects the mode in Show, the OK handler, Load, GotFocus and F1 help. lngRecId
    ''' is 0 for a new record and the edited id otherwise; the OK handler overwrites it with the
    ''' saved id so Show can return it.
    ''' </summary>
    Dim strMasterName As String, lngRecId As Int32
    Dim DAAdapter As OleDbDataAdapter = Nothing
    ''' <summary>
    ''' Id arrays that the code indexes in step with the combo items, so SelectedIndex n maps to
    ''' arrGroup(n) or ArrCompany(n), and Array.IndexOf maps an id back to a combo position.
    ''' </summary>
    Dim arrGroup() As Int32, ArrCompany() As Int32   ' 23/01/2009
    ''' <summary>
    ''' Set when either combo opens its list, so a selection of company index 0 made from the open
    ''' list starts the add-new flow at once rather than on Leave.
    ''' </summary>
    Dim mDropDown As Boolean
    ''' <summary>
    ''' Declared without a type, so the help members used through it are late-bound.
    ''' </summary>
    Dim mfrm1

    ''' <summary>
    ''' Returns the saved record id when the dialog ends with OK and 0 otherwise. A master name
    ''' other than Currency or Parameter exits before the dialog is shown, returning the Cancel
    ''' value assigned at the start.
    ''' </summary>
    Public Overloads Function Show(ByVal Owner As Object, ByVal pMasterName As String, Optional ByVal pDataRow As DataRow = Nothing, Optional ByVal pGroup As String = "") As System.Windows.Forms.DialogResult

        Dim arrDesc() As String, dtblMask As DataTable = Nothing   ' 23/01/2009

        strMasterName = pMasterName


        Show = DialogResult.Cancel

        Txtdescription.MaxLength = 255
        TxtMobile.MaxLength = 127
        TxtTelNo.MaxLength = 127
        TxtName.MaxLength = 127
        TxtRate.MaxLength = 15
        chktocash.Visible = False
        ' A supplied row means edit mode; its dgvColId becomes the id that the duplicate checks
        ' exclude and the update targets.
        If Not pDataRow Is Nothing Then
            lngRecId = pDataRow.Item("dgvColId")
            Me.Text = "Edit " & pMasterName
        Else
            lngRecId = 0
            Me.Text = "New " & pMasterName
        End If

        Select Case pMasterName
            Case "Currency"
                Me.Height = 150
                Txtdescription.Visible = False
                lblRate.Visible = False
                lblCompanyNm.Text = "Currency Name"
                If Not pDataRow Is Nothing Then
                    TxtName.Text = pDataRow.Item("dgvColName")
                    ' Four decimals, the same limit the TxtRate key filter enforces on typing.
                    TxtRate.Text = FormatNumber(pDataRow.Item("dgvColRate"), 4)
                    ChkDefault.Checked = pDataRow.Item("Curr_IsDefault")
                Else
                    ChkDefault.Checked = False
                End If
                ' Overridden by the Load handler, which runs during ShowDialog after this setup
                ' and sets 3 for Currency.
                TxtName.MaxLength = 10

                TxtRate.Visible = True
                TxtRate.TextAlign = HorizontalAlignment.Right
                lblRate.Visible = True
                ' ChkDefault stays hidden, so its value from Curr_IsDefault is passed through
                ' unchanged to the OK handler, which uses it to decide the default currency.
                ChkDefault.Visible = False
                ChkDefault.Left = TxtName.Left

                CmbGroup.Visible = False
                CmbCompany.Visible = False
                TxtTelNo.Visible = False
                TxtMobile.Visible = False
                Txtdescription.Visible = False
                lblCompany.Visible = False
                lblTelNo.Visible = False
                lblMobile.Visible = False
                lblCtrEnter1.Visible = False
                TxtRate.MaxLength = 15                              ' 23/12/2014
                If ChkDefault.Checked = False Then                  ' 20050101
                    ChkDefault.Enabled = False
                Else
                    ChkDefault.Enabled = True
                End If

            Case "Parameter"


                '*********************************************
                ' 23/01/2009
                dtblMask = New DataTable
                ' Only groups flagged editable (-1, the True value the code writes elsewhere) are
                ' offered, ordered by description.
                DAAdapter = New OleDbDataAdapter("select PrmG_Id,PrmG_Description from ParameterGroupMaster " & _
                   " where PrmG_Editable=-1 order by PrmG_Description", AccessConn)
                DAAdapter.Fill(dtblMask)

                ' Fills CmbGroup and arrGroup together; the group lookups below and in the OK
                ' handler rely on both staying aligned.
                LoadComboBox(CmbGroup, dtblMask, arrGroup, True, False)

                dtblMask.Dispose()
                DAAdapter.Dispose()
                ' 23/01/2009
                '*********************************************

                Txtdescription.MaxLength = 255
                TxtMobile.MaxLength = 127
                TxtTelNo.MaxLength = 127

                lblCompanyNm.Text = "Parameter Name"
                TxtRate.Visible = False
                TxtRate.TextAlign = HorizontalAlignment.Right
                lblRate.Visible = True
                lblRate.Text = "Group"
                ChkDefault.Visible = False
                CmbGroup.Visible = True
                lblCtrEnter1.Visible = False
                If Not pDataRow Is Nothing Then
                    TxtName.Text = pDataRow.Item("dgvColName")
                    ' Appending "" turns a null GroupId into an empty string, which Val reads as
                    ' 0, so a missing group leaves the combo unselected.
                    If Val(pDataRow.Item("GroupId") & "") > 0 Then
                        ' Setting SelectedIndex raises SelectedIndexChanged, which lays out the
                        ' group's controls and, for PERSONNEL, loads CmbCompany before the field
                        ' parsing below needs its items.
                        CmbGroup.SelectedIndex = Array.IndexOf(arrGroup, pDataRow.Item("GroupId"))
                    Else
                        CmbGroup.SelectedIndex = -1
                    End If
                End If
                ' A caller-supplied group name wins over the row's group and locks the combo, so
                ' the record can only be saved under that group.
                If pGroup <> "" Then
                    CmbGroup.SelectedIndex = CmbGroup.Items.IndexOf(pGroup)
                    CmbGroup.Enabled = False
                End If

                '*******************************************************************************
                ' 23/01/2009 -- Visible property --> True in design
                Select Case UCase(Trim(CmbGroup.Text))
                    Case "PERSONNEL"
                        If Not pDataRow Is Nothing Then
                            If pDataRow.Item("dgvColDesc") <> "" Then
                                ' Appending a separator before splitting guarantees at least two
                                ' elements, and ReDim Preserve pads to five, so the fixed indexes
                                ' below are always in range. For example, "555" splits to {"555",
                                ' ""}, is padded to five entries, and leaves the mobile field
                                ' empty.
                                arrDesc = Split(pDataRow.Item("dgvColDesc") & Chr(157), Chr(157))
                                ReDim Preserve arrDesc(4)
                                TxtTelNo.Text = arrDesc(0)
                                TxtMobile.Text = arrDesc(1)
                                ' The saved company name is placed as text first, then matched to
                                ' an item; a name no longer in the list leaves SelectedIndex at
                                ' -1.
                                CmbCompany.Text = arrDesc(2)
                                If Trim(arrDesc(2)) <> "" Then
                                    CmbCompany.SelectedIndex = CmbCompany.Items.IndexOf(arrDesc(2))
                                Else
                                    CmbCompany.SelectedIndex = -1
                                End If
                            End If
                        End If
                    Case "HOTEL"
                        If Not pDataRow Is Nothing Then
                            If pDataRow.Item("dgvColDesc") <> "" Then
                                arrDesc = Split(pDataRow.Item("dgvColDesc") & Chr(157), Chr(157))
                                ReDim Preserve arrDesc(2)
                                Txtdescription.Text = arrDesc(0)
                                TxtTelNo.Text = arrDesc(1)
                            End If
                        End If
                        lblCtrEnter1.Visible = True
                    Case "MEMBERSHIP CARD"
                        If Not pDataRow Is Nothing Then
                            If pDataRow.Item("dgvColDesc") <> "" Then
                                arrDesc = Split(pDataRow.Item("dgvColDesc") & Chr(157), Chr(157))
                                ReDim Preserve arrDesc(4)
                                TxtTelNo.Text = arrDesc(0)
                                TxtMobile.Text = arrDesc(1)
                            End If
                        End If
                    Case "PAYMENT MODE"
                        If Not pDataRow Is Nothing Then
                            ' PAYMENT MODE keeps a single flag in the description, the 1 or 0 that
                            ' the OK handler writes from chktocash.
                            If Val(pDataRow.Item("dgvColDesc") & "") = "1" Then
                                chktocash.Checked = True
                            Else
                                chktocash.Checked = False
                            End If
                        End If
                        lblCompany.Visible = False
                        CmbCompany.Visible = False
                        lblTelNo.Visible = False
                        TxtTelNo.Visible = False
                        lblMobile.Visible = False
                        TxtMobile.Visible = False
                        Txtdescription.Visible = False
                        chktocash.Top = 75
                        chktocash.Visible = True
                        Me.Height = 170
                    Case Else
                        lblCompany.Visible = False
                        CmbCompany.Visible = False
                        lblTelNo.Visible = False
                        TxtTelNo.Visible = False
                        lblMobile.Visible = False
                        TxtMobile.Visible = False
                        Txtdescription.Visible = False
                        Me.Height = 150
                End Select

            Case Else
                Exit Function
        End Select
        ' Blocks until the OK handler or the Escape key closes the form; lngRecId holds the saved
        ' id by then.
        Me.ShowDialog(Owner)
        ' A cancelled or escaped dialog yields 0 even when editing an existing record.
        Return IIf(Me.DialogResult = Windows.Forms.DialogResult.OK, lngRecId, 0)

    End Function


    Private Sub cmbCompany_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbGroup.DropDown, CmbCompany.DropDown
        '20080803
        mDropDown = True

    End Sub

    ''' <summary>
    ''' Company index 0 is treated as a command rather than a company: leaving the combo on it runs
    ''' ModCommon.AddNew, reloads the list and selects the new entry.
    ''' </summary>
    Private Sub cmbCompany_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbCompany.Leave
        '20080803
        Dim rCount As Integer
        Try
            If CmbCompany.SelectedIndex = 0 Then
                ' 23/01/2009
                Dim dtblMask As DataTable

                dtblMask = Nothing
                ' Cleared first so the combo no longer sits on index 0; the SelectedIndexChanged
                ' this raises sees -1 and does not re-enter this handler.
                CmbCompany.SelectedIndex = -1

                ' The result is looked up in ArrCompany after the reload, so a positive value is
                ' treated as the new record's id; zero or less leaves the combo empty.
                rCount = ModCommon.AddNew(Nothing, CmbCompany, "Others", False)
                If rCount > 0 Then
                    dtblMask = New DataTable

                    DAAdapter = New OleDbDataAdapter("select Prm_Id,Prm_Name from ParameterMaster " & _
                       " where Prm_PrmGId=12" & _
                       " order by Prm_Name", AccessConn)
                    DAAdapter.Fill(dtblMask)

                    ' Reloads the same group-12 query used when PERSONNEL is chosen, so the new
                    ' entry appears in its sorted position before being selected.
                    LoadComboBox(CmbCompany, dtblMask, ArrCompany, True, True)

                    CmbCompany.SelectedIndex = Array.IndexOf(ArrCompany, rCount)
                End If
                ' 23/01/2009
            Else
                ' 23/12/2014
                If CmbCompany.SelectedIndex < 0 Then
                    ' Typed text that matches no item is discarded, so only listed companies can
                    ' be saved.
                    CmbCompany.Text = ""
                    CmbCompany.SelectedIndex = -1
                End If
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    ''' <summary>
    ''' Both combos share this handler, so the sender's name picks the branch. A company change only
    ''' acts on index 0 picked from an open list; a group change rebuilds the layout for the group.
    ''' </summary>
    Private Sub cmbCompany_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbGroup.SelectedIndexChanged, CmbCompany.SelectedIndexChanged
        ' 20080716 
        Try
            Select Case sender.name
                Case CmbCompany.Name
                    If sender.SelectedIndex = 0 And mDropDown Then
                        ' Calls the Leave logic directly so that picking the add-new entry from
                        ' the list takes effect without waiting for focus to move.
                        cmbCompany_Leave(sender, Nothing)
                        mDropDown = False

                    End If
                Case CmbGroup.Name
                    ' 23/12/2014
                    Dim dtblMask As DataTable = Nothing

                    Try
                        ' Reset before every group layout so a ctrl-enter hint or cash checkbox
                        ' from the previous group never stays visible.
                        lblCtrEnter1.Visible = False
                        chktocash.Visible = False
                        Select Case UCase(Trim(CmbGroup.Text))
                            Case "PERSONNEL"
                                ' 23/01/2009
                                dtblMask = New DataTable
                                ' PERSONNEL is the only group that needs CmbCompany, so its items
                                ' and ArrCompany are loaded only here.
                                DAAdapter = New OleDbDataAdapter("select Prm_Id,Prm_Name from ParameterMaster " & _
                                   " where Prm_PrmGId=12" & _
                                   " order by Prm_Name", AccessConn)
                                DAAdapter.Fill(dtblMask)

                                LoadComboBox(CmbCompany, dtblMask, ArrCompany, True, True)
                                dtblMask.Dispose()
                                DAAdapter.Dispose()

                                lblCompany.Visible = True
                                CmbCompany.Visible = True
                                lblTelNo.Visible = True
                                TxtTelNo.Visible = True
                                lblMobile.Visible = True
                                TxtMobile.Visible = True
                                lblCompanyNm.Visible = True
                                Txtdescription.Visible = False
                                chktocash.Visible = False
                                lblCompany.Top = 70
                                CmbCompany.Top = 70
                                lblTelNo.Top = 97
                                TxtTelNo.Top = 97
                                lblMobile.Top = 124
                                TxtMobile.Top = 124
                                lblCompany.Text = "Company"
                                lblMobile.Text = "Mobile"
                                lblTelNo.Text = "Tel No."
                                TxtMobile.MaxLength = 100
                                TxtTelNo.MaxLength = 100
                                Me.Height = 225

                            Case "MEMBERSHIP CARD"
                                lblTelNo.Visible = True
                                TxtTelNo.Visible = True
                                lblMobile.Visible = True
                                TxtMobile.Visible = True
                                lblCompany.Visible = False
                                Txtdescription.Visible = False
                                lblMobile.Text = "Number"
                                lblTelNo.Text = "Type"
                                chktocash.Visible = False
                                lblTelNo.Top = 70
                                TxtTelNo.Top = 70
                                lblMobile.Top = 97
                                TxtMobile.Top = 97
                                TxtMobile.MaxLength = 100
                                TxtTelNo.MaxLength = 100
                                Me.Height = 200
                            Case "HOTEL"
                                lblCompany.Visible = True
                                CmbCompany.Visible = False
                                lblTelNo.Visible = True
                                TxtTelNo.Visible = True
                                lblMobile.Visible = False
                                TxtMobile.Visible = False
                                lblCompanyNm.Visible = True
                                Txtdescription.Visible = True
                                ' HOTEL places the telephone row 53 pixels below the multi-line
                                ' description instead of at a fixed top.
                                lblTelNo.Top = Txtdescription.Top + 53
                                TxtTelNo.Top = lblTelNo.Top
                                lblCtrEnter1.Visible = True
                                lblCompany.Text = "Address"
                                chktocash.Visible = False
                                lblCtrEnter1.Visible = True
                                lblTelNo.Text = "Tel No."
                                Txtdescription.MaxLength = 195
                                TxtTelNo.MaxLength = 20
                                Me.Height = 220
                            Case "PAYMENT MODE"
                                lblCompany.Visible = False
                                CmbCompany.Visible = False
                                lblTelNo.Visible = False
                                TxtTelNo.Visible = False
                                lblMobile.Visible = False
                                TxtMobile.Visible = False
                                Txtdescription.Visible = False
                                chktocash.Top = 75
                                chktocash.Visible = True
                                Me.Height = 170

                            Case Else

                                lblCompany.Visible = False
                                CmbCompany.Visible = False
                                lblTelNo.Visible = False
                                TxtTelNo.Visible = False
                                lblMobile.Visible = False
                                TxtMobile.Visible = False
                                Txtdescription.Visible = False
                                chktocash.Visible = False
                                Me.Height = 150
                        End Select


                    Catch ex As Exception
                        ShowMessage(ex.Message, "Warning")
                    Finally
                        If Not dtblMask Is Nothing Then
                            dtblMask.Dispose()
                            dtblMask = Nothing
                        End If
                    End Try
            End Select

            ' Cleared after every change so a later keyboard selection of index 0 waits for Leave
            ' instead of adding at once.
            mDropDown = False
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try

    End Sub

    ''' <summary>
    ''' Shared by OK and Cancel, told apart by the sender's name. A validation failure exits with
    ''' the dialog still open; an exception is reported and also skips Close, so the user can
    ''' correct and retry.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click, Cancel_Button.Click
        Dim cmdMaster As OleDbCommand = Nothing
        Dim mId As Integer, strSql As String, strDesc As String

        Try
            Select Case sender.name
                Case OK_Button.Name
                    cmdMaster = New OleDbCommand
                    cmdMaster.Connection = AccessConn
                    cmdMaster.CommandType = CommandType.Text
                    Select Case strMasterName
                        Case "Currency"
                            If Trim(TxtName.Text) = "" Then
                                ShowMessage("Enter the currency name and continue.", "Warning")
                                TxtName.Focus()
                                Exit Sub
                            End If
                            If Trim(TxtRate.Text) = "" Then
                                ShowMessage("Enter the currency rate And continue.", "Warning")
                                TxtRate.Focus()
                                Exit Sub
                            End If
                            ' Text that CDbl cannot parse throws here and is reported by the outer
                            ' Catch; zero or negative rates are replaced by 1.
                            If CDbl(TxtRate.Text) <= 0 Then
                                TxtRate.Text = 1
                            End If
                            '20080924
                            strSql = "Select 'x' from CurrencyMaster where Curr_Name='" & ModCommon.FormatString(TxtName.Text) & "' and Curr_Id <>" & CStr(lngRecId)
                            cmdMaster.CommandText = strSql

                            ' ExecuteScalar yields nothing when no row matches; appending "" makes
                            ' that an empty string so the comparison is safe.
                            If cmdMaster.ExecuteScalar() & "" = "x" Then
                                ShowMessage("Currency name already exists.", "Warning")
                                TxtName.Focus()
                                Exit Sub
                            End If
                            ' The id decides update versus insert; new ids come from max + 1
                            ' rather than the database.
                            If lngRecId > 0 Then
                                ' 20080517
                                strSql = "Update CurrencyMaster Set Curr_Name ='" & ModCommon.FormatString(TxtName.Text) & "'," _
                                & "Curr_Rate='" & CDbl(TxtRate.Text) & "'," _
                                & "Curr_IsDefault=" & IIf(ChkDefault.Checked = True, -1, 0) _
                                & " where Curr_Id =" & lngRecId
                                mId = lngRecId

                            Else
                                cmdMaster.CommandText = "select max(curr_id) from CurrencyMaster"

                                ' On an empty table max returns null, Val("") is 0, and the first
                                ' id becomes 1.
                                mId = Val(cmdMaster.ExecuteScalar & "") + 1

                                strSql = "Insert into CurrencyMaster (Curr_Id,Curr_Name,Curr_Rate, Curr_IsDefault,ModifiedBy,ModifiedDate) values(" _
                                & CStr(mId) & ",'" & ModCommon.FormatString(TxtName.Text) & "','" & CDbl(TxtRate.Text) & "'," _
                                 & IIf(ChkDefault.Checked = True, -1, 0) _
                                 & "," & "1,#" & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#)"

                            End If
                            cmdMaster.CommandText = strSql
                            cmdMaster.ExecuteNonQuery()
                            ' Stored before the default-currency logic so Show returns the new id
                            ' whichever branch runs below.
                            lngRecId = mId
                            ' A checked default becomes the only default: the globals are updated
                            ' and every other row is cleared.
                            If ChkDefault.Checked = True Then
                                gDefltCurrId = mId
                                gDefltCurrName = TxtName.Text
                                ' 20080731 -- update rest Curr_isdefault = 0 where curr <> deflt
                                strSql = " update CurrencyMaster set Curr_IsDefault=0 where Curr_Id<>" & mId
                                cmdMaster.CommandText = strSql
                                cmdMaster.ExecuteNonQuery()
                                ' 20050101
                                gStrBaseCurrency = ModCommon.FormatString(TxtName.Text)
                            Else
                                ' 20080821 -- if no deflt curr then set current inserted/ edited record as deflt curr
                                strSql = "Select Curr_Id from CurrencyMaster where Curr_IsDefault=-1"
                                cmdMaster.CommandText = strSql
                                ' When no row is flagged default, the record just saved is
                                ' promoted, so the table always ends up with a default currency.
                                If Val(cmdMaster.ExecuteScalar() & "") <= 0 Then
                                    strSql = "Update CurrencyMaster set Curr_IsDefault=-1 where Curr_Id=" & mId
                                    gDefltCurrId = mId
                                    gDefltCurrName = TxtName.Text
                                    cmdMaster.CommandText = strSql
                                    cmdMaster.ExecuteNonQuery()
                                    ' 20050101
                                    gStrBaseCurrency = ModCommon.FormatString(TxtName.Text)

                                End If
                            End If
                        Case "Parameter"
                            If Trim(TxtName.Text) = "" Then
                                ShowMessage("Enter the parameter name and continue.", "Warning")
                                TxtName.Focus()
                                Exit Sub
                            End If
                            If CmbGroup.SelectedIndex < 0 Then
                                ShowMessage("Select any parameter group and continue.", "Warning")
                                CmbGroup.Focus()
                                Exit Sub
                            End If
                            ' Group-specific fields are packed into Prm_Description, mirroring the
                            ' unpacking in Show. For PERSONNEL, tel 123, mobile 456 and company X
                            ' at index 3 with ArrCompany(3) = 7 give 123, 456, X and 7 joined by
                            ' Chr(157).
                            If UCase(Trim(CmbGroup.Text)) = "PERSONNEL" Then
                                ' The company name is stored only for indexes above 0, because
                                ' index 0 is the add-new entry.
                                strDesc = ModCommon.FormatString(TxtTelNo.Text) & Chr(157) & ModCommon.FormatString(TxtMobile.Text) & Chr(157) & IIf(CmbCompany.SelectedIndex > 0, ModCommon.FormatString(CmbCompany.Text), "")
                                If CmbCompany.SelectedIndex > -1 Then
                                    strDesc = strDesc & Chr(157) & ArrCompany(CmbCompany.SelectedIndex)
                                End If
                            Else
                                If UCase(Trim(CmbGroup.Text)) = "MEMBERSHIP CARD" Then
                                    strDesc = ModCommon.FormatString(TxtTelNo.Text) & Chr(157) & ModCommon.FormatString(TxtMobile.Text)
                                Else
                                    If UCase(Trim(CmbGroup.Text)) = "PAYMENT MODE" Then
                                        ' IIf treats any non-zero CheckState as True, so a checked
                                        ' box stores 1 and an unchecked one stores 0.
                                        strDesc = IIf(chktocash.CheckState, 1, 0)
                                    Else
                                        If UCase(Trim(CmbGroup.Text)) = "HOTEL" Then
                                            strDesc = ModCommon.FormatString(Txtdescription.Text) & Chr(157) & ModCommon.FormatString(TxtTelNo.Text)
                                        Else
                                            strDesc = ModCommon.FormatString(Txtdescription.Text)
                                        End If
                                    End If

                                End If

                            End If
                            ' Names only have to be unique within a group; the same name may exist
                            ' under another group.
                            strSql = "Select 'x' from ParameterMaster where Prm_Name='" & ModCommon.FormatString(TxtName.Text) & "' and Prm_PrmGId=" & arrGroup(CmbGroup.SelectedIndex) _
                            & " and Prm_Id <>" & CStr(lngRecId)

                            cmdMaster.CommandText = strSql
                            If cmdMaster.ExecuteScalar() & "" = "x" Then
                                ShowMessage(CmbGroup.Text & " already exists.", "Warning")
                                TxtName.Focus()
                                Exit Sub
                            End If
                            If lngRecId > 0 Then

                                mId = lngRecId
                                ' Edited parameters are always saved as editable and may move to
                                ' another group through the combo's id.
                                strSql = "Update ParameterMaster Set Prm_Name ='" & ModCommon.FormatString(TxtName.Text) & "',Prm_Description='" & strDesc & "',Prm_PrmGId=" & arrGroup(CmbGroup.SelectedIndex) _
                                & ",Prm_Editable=-1 " _
                                & " where Prm_Id =" & lngRecId
                            Else
                                cmdMaster.CommandText = "select max(Prm_id) from ParameterMaster "
                                mId = Val(cmdMaster.ExecuteScalar & "") + 1
                                strSql = "Insert into ParameterMaster  (Prm_Id,Prm_Name,Prm_Description,Prm_PrmGId, Prm_Editable,ModifiedBy,ModifiedDate) values(" _
                                & CStr(mId) & ",'" & ModCommon.FormatString(TxtName.Text) & "','" & strDesc & "'," & arrGroup(CmbGroup.SelectedIndex) _
                                & ",-1,1,#" & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#)"

                            End If

                            cmdMaster.CommandText = strSql
                            cmdMaster.ExecuteNonQuery()
                            lngRecId = mId
                    End Select
                    ' Set to the saved name on OK and cleared on Cancel, so callers can read what
                    ' was just added.
                    StrAddNewName = TxtName.Text
                    Me.DialogResult = Windows.Forms.DialogResult.OK

                Case Cancel_Button.Name
                    StrAddNewName = ""
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel

            End Select
            ' Reached only after a successful save or a cancel; every failure path exits or throws
            ' before it.
            Me.Close()


        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try

    End Sub

    Private Sub TxtRate_KeyPress(ByVal KeyAscii As Integer)
        Select Case strMasterName
            Case "Currency"
        End Select
    End Sub

    Private Sub DEntryMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim Str, StrPath As String

        ' Escape cancels just like the Cancel button but leaves StrAddNewName unchanged.
        If e.KeyValue = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
        If e.KeyValue = Keys.F1 Then
            ' Help runs through frmSchedule's HelpProvider1 and BTHelp, pointed at TripTotal.chm
            ' in the startup folder, and the topic for the current master name is opened directly
            ' with Help.ShowHelp.
            mfrm1 = frmSchedule
            Str = Application.StartupPath
            StrPath = Str + "\TripTotal.chm"
            mfrm1.HelpProvider1.HelpNamespace = StrPath

            Select Case strMasterName
                Case "Currency"
                    mfrm1.HelpProvider1.SetHelpNavigator(mfrm1.BTHelp, HelpNavigator.Topic)
                    mfrm1.HelpProvider1.SetHelpKeyword(mfrm1.BTHelp, "Currency List")

                    Help.ShowHelp(Me, StrPath, HelpNavigator.Topic, "Currency List.htm")
                Case "Parameter"

                    mfrm1.HelpProvider1.SetHelpNavigator(mfrm1.BTHelp, HelpNavigator.Topic)
                    mfrm1.HelpProvider1.SetHelpKeyword(mfrm1.BTHelp, "Parameter List")
                    Help.ShowHelp(Me, StrPath, HelpNavigator.Topic, "Parameter List.htm")
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Limits TxtRate to digits, one decimal separator (gChrDecimalSep) and at most four digits
    ''' after it.
    ''' </summary>
    Private Sub TxtRate_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtRate.KeyPress
        Dim IPKT As Integer, Test_Car As Integer

        ' Backspace (code 8) always passes so the user can delete.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
            Exit Sub
        End If

        If Char.IsNumber(e.KeyChar) = True Then
            ' 29/12/2005
            e.Handled = False

            ' InStr gives the separator's 1-based position, or 0 when none has been typed; the
            ' caret position is 0-based, so caret minus that position counts the digits between
            ' the separator and the caret.
            IPKT = InStr(sender.Text, gChrDecimalSep)   'seek offset of decimal sep
            Test_Car = sender.SelectionStart
            ' With "19999.123" the separator is at 6; a caret at the end (9) gives 3 and the digit
            ' is accepted, but once the text is "19999.1234" a caret at 10 gives 4 and the digit
            ' is rejected.
            If Test_Car - IPKT >= 4 And IPKT > 0 Then    '19999.1234 key in NOT allowed
                e.Handled = True
                Exit Sub
            End If
            ' Once a separator exists, a digit typed after the separator overwrites the
            ' character at the caret instead of inserting. For example, "1.2345" with the caret
            ' after the separator becomes "1.9345" when 9 is typed. At the end, the digit is
            ' appended.
            If Test_Car >= IPKT And IPKT > 0 Then
                If Len(sender.text) <= Test_Car Then
                    sender.text = sender.text & e.KeyChar
                Else
                    Mid(sender.text, Test_Car + 1, 1) = e.KeyChar
                End If
                sender.SelectionStart = Test_Car + 1
                e.Handled = True
            End If

        Else
            ' A separator is accepted only if none exists; any other key is swallowed and the
            ' caret jumps just after the existing separator, or to the start when there is none.
            ' For "12.5", InStr returns 3 and SelectionStart 3 is right after the separator.
            If e.KeyChar = gChrDecimalSep And InStr(sender.Text, gChrDecimalSep) = 0 Then
                e.Handled = False
            Else
                TxtRate.SelectionStart = InStr(sender.Text, gChrDecimalSep)
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub DEntryMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs during ShowDialog, after Show has configured the controls, so these limits replace
        ' the ones set there.
        If strMasterName = "Currency" Then
            TxtName.MaxLength = 3
        Else
            TxtName.MaxLength = 127
        End If
    End Sub

    Private Sub TxtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtName.GotFocus
        If strMasterName = "Currency" Then
            ' Set on focus, so currency names are typed in upper case.
            TxtName.CharacterCasing = CharacterCasing.Upper
        End If

    End Sub
End Class
