Imports System.Data.OleDb

Public Class frmStart
    ''' <summary>
    ''' Zero means no employee row exists yet, so saving inserts one; above zero it is the Emp_Id
    ''' that saving updates.
    ''' </summary>
    Private lngEmpId As Integer
    ''' <summary>
    ''' Zero means no home currency row was found, so saving inserts one instead of updating.
    ''' </summary>
    Private lngCurrId As Integer
    ''' <summary>
    ''' True while Show fills the boxes, so the TextChanged handler does not treat loaded values as
    ''' user edits.
    ''' </summary>
    Private blnExecute As Boolean = False
    Private mfrm1 As Object

    ''' <summary>
    ''' One handler serves both buttons and tells them apart by the sender's Name.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click, OK_Button.Click
        Try
            Select Case sender.name
                Case OK_Button.Name
                    ' Save the employee first; on failure the message is already shown and the
                    ' dialog stays open with the globals unchanged.
                    If Not SaveEmployeeDetails() Then Exit Sub

                    StrAddNewName = TxtName.Text
                    gDefltEmpName = TxtName.Text
                    gDefltCompName = txtCompany.Text
                    gDefltEmpId = lngEmpId

                    ' The employee row and globals are already written here, so a failure keeps
                    ' the dialog open but does not undo them.
                    If Not SaveHomeCurrency() Then Exit Sub

                    gDefltCurrName = TxtCurrency.Text
                    gDefltCurrId = lngCurrId
                    ' Only Cancel_Button has a DialogResult in the designer, so OK sets it here
                    ' before closing.
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                Case Cancel_Button.Name
                    StrAddNewName = ""
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                    Me.Close()
            End Select
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try

    End Sub

    ''' <summary>
    ''' Hides Form.Show. EmpId above zero loads that employee for editing; otherwise the form starts
    ''' empty in new-employee mode. Returns the entered name on OK and "" on cancel or error.
    ''' </summary>
    Public Function Show(ByRef Owener As Object, Optional ByVal CompId As Integer = 0, Optional ByVal EmpId As Integer = 0) As String
        Dim dtTable As DataTable = Nothing
        Dim dtAdapter As OleDbDataAdapter = Nothing
        Dim strRet As String = ""
        Dim strSql As String
        Try
            lngEmpId = 0
            ' Set before any box is filled so the loads below do not enable OK.
            blnExecute = True
            If EmpId > 0 Then
                lngEmpId = EmpId
                dtTable = New DataTable
                dtAdapter = New OleDbDataAdapter("select * from EmployeeMaster where Emp_Id=" & EmpId, AccessConn)
                dtAdapter.Fill(dtTable)
                If dtTable.Rows.Count > 0 Then
                    ' Appending "" turns a DBNull column into an empty string.
                    txtEmpCode.Text = dtTable.Rows(0)("Emp_Code") & ""
                    TxtName.Text = dtTable.Rows(0)("Emp_Name") & ""
                    txtCompany.Text = dtTable.Rows(0)("Emp_CompName") & ""
                    TxtAdd1.Text = dtTable.Rows(0)("Emp_Address1") & ""
                    TxtAdd2.Text = dtTable.Rows(0)("Emp_Address2") & ""
                    TxtAdd3.Text = dtTable.Rows(0)("Emp_Address3") & ""
                    TxtCity.Text = dtTable.Rows(0)("Emp_City") & ""
                    TxtState.Text = dtTable.Rows(0)("Emp_State") & ""
                    TxtPin.Text = dtTable.Rows(0)("Emp_Zip") & ""
                    TxtCountry.Text = dtTable.Rows(0)("Emp_Country") & ""
                    TxtPhoneNo.Text = dtTable.Rows(0)("Emp_PhoneNo") & ""
                    TxtmobileNo.Text = dtTable.Rows(0)("Emp_MobileNo") & ""
                    TxtEmail.Text = dtTable.Rows(0)("Emp_Email") & ""
                    ' Access stores True as -1, so any nonzero value counts as checked.
                    ChkDefault.Checked = IIf(dtTable.Rows(0)("Emp_IsDefault") = 0, False, True)
                End If
                dtTable.Dispose()
                dtAdapter.Dispose()

                dtTable = New DataTable
                ' The home currency is the row flagged -1; if there is none, the box stays empty.
                dtAdapter = New OleDbDataAdapter("select * from CurrencyMaster where Curr_IsDefault=-1", AccessConn)
                dtAdapter.Fill(dtTable)
                If dtTable.Rows.Count > 0 Then
                    lngCurrId = dtTable.Rows(0)("Curr_Id")
                    TxtCurrency.Text = dtTable.Rows(0)("Curr_Name") & ""
                End If
                dtTable.Dispose()
                dtAdapter.Dispose()
                ChkShow.Visible = False
                Cancel_Button.Text = "&Close"
                ChkDatePeriod.Checked = gSMDatePeriod
                dtTable = New DataTable
                dtAdapter = New OleDbDataAdapter("Select Narration from DefaultData", AccessConn)
                dtAdapter.Fill(dtTable)
                If dtTable.Rows.Count > 0 Then
                    txtNarration.Text = dtTable.Rows(0)("Narration")
                End If
                dtTable.Dispose()
                dtAdapter.Dispose()
            Else
                ChkShow.Visible = False
                ChkDefault.Checked = True
                ChkDefault.Enabled = False
                ChkDatePeriod.Checked = gSMDatePeriod
                ' In new-employee mode OK stays disabled until the user types into one of the
                ' boxes watched by the TextChanged handler.
                OK_Button.Enabled = False
                Cancel_Button.Enabled = True
                Cancel_Button.Visible = True
                Cancel_Button.Text = "&Cancel"
          End If
            ' Cleared before the dialog opens so user edits from here on enable OK.
            blnExecute = False
            ShowDialog(Owner)

            If Me.DialogResult = Windows.Forms.DialogResult.OK Then
                strRet = TxtName.Text
            Else
                strRet = ""
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        Finally
            If Not dtTable Is Nothing Then
                dtTable.Dispose()
                dtTable = Nothing
            End If
            If Not dtAdapter Is Nothing Then
                dtAdapter.Dispose()
                dtAdapter = Nothing
            End If
            strSql = ""
            blnExecute = False
        End Try
        Return strRet
    End Function

    ''' <summary>
    ''' Returns False if validation or any command fails, after showing a message. An update or an
    ''' insert is chosen by lngEmpId.
    ''' </summary>
    Private Function SaveEmployeeDetails() As Boolean
        Dim cmdCommon As OleDbCommand = Nothing
        Dim intNewRecId As Integer
        Dim dtTable As DataTable = Nothing
        Dim dtAdapter As OleDbDataAdapter = Nothing
        Dim strSql As String
        Try
            SaveEmployeeDetails = False
            If ValidateEmployee() Then
                cmdCommon = New OleDbCommand
                cmdCommon.Connection = AccessConn
                cmdCommon.CommandType = CommandType.Text
                If lngEmpId > 0 Then
                    ' OleDb binds "?" by position, so AddEmployeeParameters must add its 13 values
                    ' in this column order.
                    strSql = "update EmployeeMaster Set Emp_Code=?," & _
                             "Emp_Name=?," & _
                             "Emp_CompName=?," & _
                             "Emp_Address1=?," & _
                             "Emp_Address2=?," & _
                             "Emp_Address3=?," & _
                             "Emp_City=?," & _
                             "Emp_State=?," & _
                             "Emp_Zip=?," & _
                             "Emp_Country=?," & _
                             "Emp_PhoneNo=?," & _
                             "Emp_MobileNo=?," & _
                             "Emp_Email=?," & _
                             "Emp_IsDefault=" & IIf(Not ChkDefault.Checked, 0, -1) & "," & _
                             "ModifiedBy=1,ModifiedDate='" & Now() & "'" & _
                             " where Emp_Id=" & lngEmpId
                    cmdCommon.CommandText = strSql
                    cmdCommon.Parameters.Clear()
                    AddEmployeeParameters(cmdCommon)
                    cmdCommon.ExecuteNonQuery()
                Else
                    intNewRecId = GetNewRecordId(cmdCommon, "EmployeeMaster", "Emp_Id")
                    strSql = "Insert into EmployeeMaster (Emp_Id,Emp_Code,Emp_Name,Emp_CompName,Emp_Address1,Emp_Address2,Emp_Address3,Emp_City,Emp_State,Emp_Zip,Emp_Country,Emp_PhoneNo,Emp_MobileNo,Emp_Email,Emp_IsDefault,ModifiedBy,ModifiedDate) values(" & intNewRecId & _
                             ",?,?,?,?,?,?,?,?,?,?,?,?,?," & _
                             IIf(Not ChkDefault.Checked, 0, -1) & ",1,'" & Now() & "')"
                    cmdCommon.CommandText = strSql
                    cmdCommon.Parameters.Clear()
                    AddEmployeeParameters(cmdCommon)
                    cmdCommon.ExecuteNonQuery()
                    ' Kept only after a successful insert, so a later save updates this row
                    ' instead of inserting another.
                    lngEmpId = intNewRecId
                    dtTable = New DataTable
                    dtAdapter = New OleDbDataAdapter("Select * from DefaultData ", AccessConn)
                    dtAdapter.Fill(dtTable)
                    If dtTable.Rows.Count > 0 Then
                        ' The registration names are filled from the first saved employee only
                        ' while RegUsrName is blank; later employees leave them as they are.
                        If Trim(dtTable.Rows(0)("RegUsrName") & "") = "" Then
                            cmdCommon.CommandText = "Update DefaultData set RegUsrName=?," & _
                                        "RegCompName=?"
                            cmdCommon.Parameters.Clear()
                            cmdCommon.Parameters.AddWithValue("?", Trim(TxtName.Text))
                            cmdCommon.Parameters.AddWithValue("?", Trim(txtCompany.Text))
                            cmdCommon.ExecuteNonQuery()
                        End If
                    End If
                    dtAdapter.Dispose()
                    dtTable.Dispose()
                End If
                ' There is no WHERE clause, so every DefaultData row gets the narration. It is
                ' saved for both new and existing employees.
                cmdCommon.CommandText = "Update DefaultData set Narration=?"
                cmdCommon.Parameters.Clear()
                cmdCommon.Parameters.AddWithValue("?", Trim(txtNarration.Text))
                cmdCommon.ExecuteNonQuery()
                gStrNarration = Trim(txtNarration.Text)
                If ChkDefault.Checked Then
                    gDefltEmpId = lngEmpId
                    gDefltEmpName = Trim(TxtName.Text)
                    ' Only one employee stays default: clearing the flag on all other rows keeps
                    ' that rule.
                    strSql = "Update EmployeeMaster Set Emp_IsDefault=0 where Emp_Id<>" & lngEmpId
                    cmdCommon.CommandText = strSql
                    cmdCommon.Parameters.Clear()
                    cmdCommon.ExecuteNonQuery()
                End If
                SaveEmployeeDetails = True
            End If
        Catch ex As Exception
            ' Duplicates are recognised from the provider's message text, so the field to focus is
            ' chosen by the column name that appears in it.
            If InStr(1, UCase(ex.Message), "DUPLICATE") > 0 Then
                If InStr(1, UCase(ex.Message), "EMP_CODE") > 0 Then
                    ShowMessage("Employee Id already exists.", "Warning")
                    txtEmpCode.Focus()
                ElseIf InStr(1, UCase(ex.Message), "EMP_NAME") > 0 Then
                    ShowMessage("Employee name already exists.", "Warning")
                    TxtName.Focus()
                Else
                    ShowMessage(ex.Message, "Warning")
                End If
            Else
                ShowMessage(ex.Message, "Warning")
            End If
        Finally
            cmdCommon = Nothing
            strSql = ""
        End Try
    End Function

    ''' <summary>
    ''' The order must match the "?" placeholders in both the update and the insert text in
    ''' SaveEmployeeDetails.
    ''' </summary>
    Private Sub AddEmployeeParameters(ByVal cmd As OleDbCommand)
        cmd.Parameters.AddWithValue("?", Trim(txtEmpCode.Text))
        cmd.Parameters.AddWithValue("?", Trim(TxtName.Text))
        cmd.Parameters.AddWithValue("?", Trim(txtCompany.Text))
        cmd.Parameters.AddWithValue("?", Trim(TxtAdd1.Text))
        cmd.Parameters.AddWithValue("?", Trim(TxtAdd2.Text))
        cmd.Parameters.AddWithValue("?", Trim(TxtAdd3.Text))
        cmd.Parameters.AddWithValue("?", Trim(TxtCity.Text))
        cmd.Parameters.AddWithValue("?", Trim(TxtState.Text))
        cmd.Parameters.AddWithValue("?", Trim(TxtPin.Text))
        cmd.Parameters.AddWithValue("?", Trim(TxtCountry.Text))
        cmd.Parameters.AddWithValue("?", Trim(TxtPhoneNo.Text))
        cmd.Parameters.AddWithValue("?", Trim(TxtmobileNo.Text))
        cmd.Parameters.AddWithValue("?", Trim(TxtEmail.Text))
    End Sub

    ''' <summary>
    ''' Saves the home currency at rate 1 and the warning flags. Returns False on blank or duplicate
    ''' names and on errors.
    ''' </summary>
    Private Function SaveHomeCurrency() As Boolean
        Dim cmdCommon As OleDbCommand = Nothing
        Dim intNewRecId As Integer
        Dim strSql As String
        Try
            SaveHomeCurrency = False
            If Trim(TxtCurrency.Text) = "" Then
                ShowMessage("Home currency cannot be blank.", "Warning")
                TxtCurrency.Focus()
                Exit Function
            End If
            cmdCommon = New OleDbCommand
            cmdCommon.Connection = AccessConn
            cmdCommon.CommandType = CommandType.Text
            ' Excludes the row being edited. With lngCurrId 0, every row is compared.
            strSql = "Select 'x' from CurrencyMaster where Curr_Name=? and Curr_Id <>" & lngCurrId
            cmdCommon.CommandText = strSql
            cmdCommon.Parameters.Clear()
            cmdCommon.Parameters.AddWithValue("?", TxtCurrency.Text)
            ' ExecuteScalar gives Nothing when no row matches, and appending "" turns it into "",
            ' so only a real match reads "x".
            If cmdCommon.ExecuteScalar() & "" = "x" Then
                ShowMessage("Currency name already exists.", "Warning")
                TxtCurrency.Focus()
                Exit Function
            End If
            If lngCurrId > 0 Then
                ' The home currency is the base, so its rate is always 1.
                strSql = "Update CurrencyMaster set Curr_Name=?,Curr_Rate=1,Curr_IsDefault=-1,ModifiedBy=1,ModifiedDate='" & Now() & "' where Curr_Id=" & lngCurrId
                cmdCommon.CommandText = strSql
                cmdCommon.Parameters.Clear()
                cmdCommon.Parameters.AddWithValue("?", Trim(TxtCurrency.Text))
                cmdCommon.ExecuteNonQuery()
            Else
                cmdCommon.Parameters.Clear()
                intNewRecId = GetNewRecordId(cmdCommon, "CurrencyMaster", "Curr_Id")
                strSql = "Insert into CurrencyMaster (Curr_Id,Curr_Name,Curr_Rate,Curr_IsDefault,ModifiedBy,ModifiedDate) values(" & intNewRecId & _
                         ",?,1,-1,1,'" & Now() & "')"
                cmdCommon.CommandText = strSql
                cmdCommon.Parameters.Clear()
                cmdCommon.Parameters.AddWithValue("?", Trim(TxtCurrency.Text))
                cmdCommon.ExecuteNonQuery()
            End If
            ' The cash-in-hand flag is forced off on every save here and written as 0.
            gSMCashInHand = False
            gSMDatePeriod = ChkDatePeriod.Checked
            strSql = _
              "Update DefaultData set SM_ICB=" & IIf(gSMCashInHand, -1, 0) & "," & _
              " SM_DTPeriod=" & IIf(gSMDatePeriod, -1, 0)
            cmdCommon.CommandText = strSql
            cmdCommon.Parameters.Clear()
            cmdCommon.ExecuteNonQuery()

            SaveHomeCurrency = True
        Catch ex As Exception
            ' Catches a uniqueness failure from the database when the check above did not catch
            ' the duplicate.
            If InStr(1, UCase(ex.Message), "UNIQUE ") > 0 Then
                ShowMessage("Currency name already exists.", "Warning")
                TxtCurrency.Focus()
            Else
                ShowMessage(ex.Message, "Warning")
            End If
        Finally
            cmdCommon = Nothing
            strSql = ""
        End Try
    End Function

    ''' <summary>
    ''' Only name and email are required here; home currency is checked in SaveHomeCurrency.
    ''' </summary>
    Private Function ValidateEmployee() As Boolean
        ValidateEmployee = False
        If Trim(TxtName.Text) = "" Then
            ShowMessage("Enter your name and continue.", "Warning")
            TxtName.Focus()
        ElseIf Trim(TxtEmail.Text) = "" Then
            ShowMessage("Enter your Email id and continue.", "Warning")
            TxtEmail.Focus()
        Else
            ValidateEmployee = True
        End If
    End Function

    Private Sub frmStart_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Dim cmdCommon As OleDbCommand = Nothing
        Try
            ' The ShowStart flag is written only while ChkShow is visible, and Show hides it in
            ' both paths. Because this runs on dispose, the flag is stored even after Cancel.
            If ChkShow.Visible Then
                cmdCommon = New OleDbCommand
                cmdCommon.Connection = AccessConn
                cmdCommon.CommandType = CommandType.Text
                cmdCommon.CommandText = "Update DefaultData set ShowStart=" & IIf(Not ChkShow.Checked, 0, -1)
                cmdCommon.ExecuteNonQuery()
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        Finally
            If Not cmdCommon Is Nothing Then
                cmdCommon.Dispose()
            End If
        End Try

    End Sub

    Private Sub TxtCurrency_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCurrency.GotFocus
        ' Upper casing takes effect the first time the box gets focus. With MaxLength 3, it holds
        ' a short code like the "eg. USD" hint.
        TxtCurrency.CharacterCasing = CharacterCasing.Upper
    End Sub

    ''' <summary>
    ''' txtNarration is not in this list, so editing only the narration does not enable OK.
    ''' </summary>
    Private Sub txtEmpCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmpCode.TextChanged, TxtName.TextChanged, txtCompany.TextChanged, TxtAdd1.TextChanged, TxtAdd2.TextChanged, TxtAdd3.TextChanged, TxtCity.TextChanged, TxtState.TextChanged, TxtPin.TextChanged, TxtCountry.TextChanged, TxtPhoneNo.TextChanged, TxtmobileNo.TextChanged, TxtEmail.TextChanged, TxtCurrency.TextChanged
        Try

            If blnExecute Then Exit Sub

            OK_Button.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These limits are set at load time. Only TxtCurrency's limit is also set in the designer.
        txtEmpCode.MaxLength = 25
        TxtCurrency.MaxLength = 3
        TxtName.MaxLength = 127
        txtCompany.MaxLength = 127
        TxtAdd1.MaxLength = 127
        TxtAdd2.MaxLength = 127
        TxtAdd3.MaxLength = 127
        TxtCity.MaxLength = 127
        TxtState.MaxLength = 127
        TxtPin.MaxLength = 25
        TxtCountry.MaxLength = 127
        TxtPhoneNo.MaxLength = 127
        TxtmobileNo.MaxLength = 127
        TxtEmail.MaxLength = 127
    End Sub

    Private Sub frmStart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim strHelp As String
        ' KeyPreview is on, so F1 reaches the form even when a child control has focus.
        If e.KeyValue = Keys.F1 Then
            ' The help file is expected in the application's startup folder. F1 opens its
            ' Personal.htm topic.
            strHelp = Application.StartupPath & "\TripTotal.chm"
            HelpProvider1.HelpNamespace = strHelp
            HelpProvider1.SetHelpNavigator(BTHelp, HelpNavigator.Topic)
            Help.ShowHelp(Me, strHelp, HelpNavigator.Topic, "Personal.htm")
        End If
    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click

    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub
End Class
