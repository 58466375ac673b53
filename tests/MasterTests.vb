''' <summary>The Masters menu: personal information, the currency list and the parameter list.</summary>
<Collection("UI")>
Public Class MasterTests

    ''' <summary>Opens the list from the Masters menu and, once shown, runs the action on it and closes it.</summary>
    Private Shared Sub OnList(ByVal ui As Ui, ByVal pMenu As ToolStripMenuItem, ByVal act As Action(Of TripTotal.frmMasterList))
        ' The handler runs the action while the list is shown and then closes it, so the list
        ' never stays open after the action. The action must answer any dialogs it opens itself.
        ui.Answer(Of TripTotal.frmMasterList)(Sub(f)
                                                   act(f)
                                                   f.Close()
                                               End Sub)
        pMenu.PerformClick()
    End Sub

    ''' <summary>Lets the list paint (its rows fill as they show, as the user sees them), makes the row whose name
    ''' cell shows pName current and clicks the context menu item.</summary>
    Private Shared Sub ClickOn(ByVal f As TripTotal.frmMasterList, ByVal pName As String, ByVal pItem As ToolStripMenuItem)
        ' Pending paint messages run first, so the rows are filled before their name cells are
        ' read.
        Application.DoEvents()
        ' Every row is compared, so if two rows show pName the last one becomes current. Appending
        ' "" turns a Nothing cell value into "", so the comparison never meets Nothing.
        For i As Integer = 0 To f.dgvList.Rows.Count - 1
            If f.dgvList.Item("dgvColName", i).Value & "" = pName Then f.dgvList.CurrentCell = f.dgvList.Item("dgvColName", i)
        Next
        ' If no row matched, the current row stays as it was, and this assertion fails with the
        ' wanted name before any menu item is clicked.
        Assert.Equal(pName, f.dgvList.CurrentRow.Cells("dgvColName").Value)
        pItem.PerformClick()
    End Sub

    ''' <summary>Answers the next frmMessage with its Ok/No button, keeping its text.</summary>
    Private Shared Sub Refuse(ByVal ui As Ui, ByVal seen As List(Of String))
        ' Each message's text is appended to the caller's list, so the list holds the messages in
        ' the order they appeared.
        ui.Answer(Of TripTotal.frmMessage)(Sub(m)
                                               seen.Add(m.LblMessage.Text)
                                               m.Cancel_Button.PerformClick()
                                           End Sub)
    End Sub

    ''' <summary>
    ''' Fills in personal information, then checks that the employee, the default currency and the
    ''' default narration are saved and shown in the main window.
    ''' </summary>
    <Fact>
    Public Sub PersonalInformationSavesEmployeeCurrencyAndNarration()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            ' The answer is registered before the menu click, so it fills frmStart once the form
            ' opens.
            ui.Answer(Of TripTotal.frmStart)(Sub(f)
                                                 f.TxtName.Text = "Asha R Rao"
                                                 f.txtCompany.Text = "Rao Exports"
                                                 f.TxtCity.Text = "Pune"
                                                 f.TxtCurrency.Text = "INR"
                                                 f.txtNarration.Text = "Sales trip"
                                                 f.OK_Button.PerformClick()
                                             End Sub)
            frm.TsmPersonalInformation.PerformClick()
            Assert.Equal(1L, Ui.Scalar("select count(*) from EmployeeMaster"))
            ' Three columns are joined with | so that one Scalar checks them all. The default flag
            ' reads -1, the integer value of VB's True.
            Assert.Equal("Rao Exports|Pune|-1", Ui.Scalar("select Emp_CompName||'|'||Emp_City||'|'||Emp_IsDefault from EmployeeMaster where Emp_Name='Asha R Rao'"))
            ' The currency typed is the one flagged as default (-1) in CurrencyMaster.
            Assert.Equal("INR", Ui.Scalar("select Curr_Name from CurrencyMaster where Curr_IsDefault=-1"))
            Assert.Equal("Sales trip", Ui.Scalar("select Narration from DefaultData"))
            ' Both combo boxes of the main window show the new values without a restart.
            Assert.Equal("Asha R Rao", frm.CmbEmployee.Text)
            Assert.Equal("INR", frm.CmbBaseCurrency.Text)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    ''' <summary>
    ''' Adds a currency through the list's New item. Checks its rate, that it is not the default,
    ''' and that the main window's currency list holds it.
    ''' </summary>
    <Fact>
    Public Sub CurrencyListAddsACurrency()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            OnList(ui, frm.TsmCurrencyList, Sub(f)
                                                ui.Answer(Of TripTotal.DEntryMaster)(Sub(d)
                                                                                         d.TxtName.Text = "USD"
                                                                                         d.TxtRate.Text = "1.5"
                                                                                         d.OK_Button.PerformClick()
                                                                                     End Sub)
                                                ' tsmNew opens the entry dialog answered just above.
                                                f.tsmNew.PerformClick()
                                            End Sub)
            ' A new currency is not the default: its flag is 0, against -1 for the default.
            Assert.Equal("1.5|0", Ui.Scalar("select Curr_Rate||'|'||Curr_IsDefault from CurrencyMaster where Curr_Name='USD'"))
            Assert.Contains("USD", frm.CmbBaseCurrency.Items.Cast(Of String))
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    ''' <summary>
    ''' Under en-GB, a "2" typed with the caret after the "1" of "1.5" must reach the box, so the
    ''' saved rate is 12.5. ModifiedDate must still start with today's date in year-first order.
    ''' </summary>
    <Fact>
    Public Sub RateTypedBeforeItsSeparatorIsSavedUnderADayFirstCulture()
        ' The thread's culture is saved here and restored in Finally, so later tests on this
        ' thread keep their own culture.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Using ui As New Ui
                Dim frm = StartTests.StartFresh(ui)
                OnList(ui, frm.TsmCurrencyList, Sub(f)
                                                    ui.Answer(Of TripTotal.DEntryMaster)(Sub(d)
                                                                                             d.TxtName.Text = "USD"
                                                                                             d.TxtRate.Text = "1.5"
                                                                                             ' The caret sits between "1" and ".5", so an
                                                                                             ' accepted "2" turns the text into "12.5".
                                                                                             d.TxtRate.SelectionStart = 1
                                                                                             ' The key goes to the handler; a key it leaves is put in as the box does.
                                                                                             Dim key As New KeyPressEventArgs("2"c)
                                                                                             ' Reflection reaches the protected OnKeyPress, which
                                                                                             ' raises KeyPress for the dialog's handler; a
                                                                                             ' handler that rejects the key sets Handled.
                                                                                             GetType(TextBox).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d.TxtRate, {key})
                                                                                             ' Only an unhandled key is inserted, at the caret,
                                                                                             ' replacing any selection as typing would.
                                                                                             If Not key.Handled Then d.TxtRate.SelectedText = "2"
                                                                                             d.OK_Button.PerformClick()
                                                                                         End Sub)
                                                    f.tsmNew.PerformClick()
                                                End Sub)
                ' 12.5 shows that the key was accepted; had the handler refused it, the rate would
                ' read 1.5.
                Assert.Equal(12.5, CDbl(Ui.Scalar("select Curr_Rate from CurrencyMaster where Curr_Name='USD'")))
                ' The date is stored year first, so its first ten characters compare with today in
                ' yyyy-MM-dd even though en-GB writes dates day first.
                Assert.Equal(Today.ToString("yyyy-MM-dd"), Ui.Scalar("select substr(ModifiedDate,1,10) from CurrencyMaster where Curr_Name='USD'"))
                Assert.False(ui.TimedOut)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>
    ''' Checks three refusals: a duplicate name, deleting the default currency, and deleting a
    ''' currency that an exchange row uses.
    ''' </summary>
    <Fact>
    Public Sub CurrencyListRefusesADuplicateTheHomeCurrencyAndACurrencyInUse()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            Dim seen As New List(Of String)
            ' GBP (id 50) is inserted directly, and the exchange row names it as both source and
            ' destination currency, so it counts as in use.
            Ui.Scalar("insert into CurrencyMaster (Curr_Id,Curr_Name,Curr_Rate,Curr_IsDefault) values(50,'GBP',0.9,0)")
            Ui.Scalar("insert into CurrExchangeDetail (Ex_Id,Ex_SchId,Ex_SCurrId,Ex_SAmt,Ex_DCurrId,Ex_DAmt) values(1,1,50,10,50,10)")
            OnList(ui, frm.TsmCurrencyList, Sub(f)
                                                ui.Answer(Of TripTotal.DEntryMaster)(Sub(d)
                                                                                         d.TxtName.Text = "GBP"
                                                                                         d.TxtRate.Text = "2"
                                                                                         ' Refuse is set up before OK, so the duplicate-name
                                                                                         ' message is answered and recorded; Cancel then
                                                                                         ' dismisses the entry dialog after the refused save.
                                                                                         Refuse(ui, seen)
                                                                                         d.OK_Button.PerformClick()
                                                                                         d.Cancel_Button.PerformClick()
                                                                                     End Sub)
                                                f.tsmNew.PerformClick()
                                                ' Each delete needs two answers in order: Yes to the
                                                ' confirmation, then Refuse for the refusal that
                                                ' follows.
                                                ui.Click("Yes", "delete this Currency")
                                                Refuse(ui, seen)
                                                ' EUR is the currency the fresh start flags as
                                                ' default, as the last currency test checks.
                                                ClickOn(f, "EUR", f.tsmDelete)
                                                ui.Click("Yes", "delete this Currency")
                                                Refuse(ui, seen)
                                                ClickOn(f, "GBP", f.tsmDelete)
                                            End Sub)
            Assert.Equal({"Currency name already exists.", "You cannot delete the default currency.",
                          "You cannot delete this currency unless you delete its transactions."}, seen.ToArray())
            ' Two rows remain, the fresh start's currency and GBP, so no duplicate GBP was added
            ' and neither delete went through.
            Assert.Equal(2L, Ui.Scalar("select count(*) from CurrencyMaster"))
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    ''' <summary>
    ''' After a refresh, shows rows added behind the list's back, then edits one and deletes
    ''' another.
    ''' </summary>
    <Fact>
    Public Sub CurrencyListRefreshesEditsAndDeletes()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            OnList(ui, frm.TsmCurrencyList, Sub(f)
                                                ' Rows inserted after the list opened appear only
                                                ' after tsmRefresh, and ClickOn needs them in the
                                                ' grid.
                                                Ui.Scalar("insert into CurrencyMaster (Curr_Id,Curr_Name,Curr_Rate,Curr_IsDefault) values(50,'GBP',0.9,0)")
                                                Ui.Scalar("insert into CurrencyMaster (Curr_Id,Curr_Name,Curr_Rate,Curr_IsDefault) values(51,'JPY',160,0)")
                                                f.tsmRefresh.PerformClick()
                                                ' Registered before ClickOn clicks Edit, so the
                                                ' dialog opened for GBP gets the new name and rate.
                                                ui.Answer(Of TripTotal.DEntryMaster)(Sub(d)
                                                                                         d.TxtName.Text = "CHF"
                                                                                         d.TxtRate.Text = "2"
                                                                                         d.OK_Button.PerformClick()
                                                                                     End Sub)
                                                ClickOn(f, "GBP", f.tsmEdit)
                                                ui.Click("Yes", "delete this Currency")
                                                ClickOn(f, "JPY", f.tsmDelete)
                                            End Sub)
            ' Looking up Curr_Id 50 shows that the edit renamed GBP in place. The rate reads back
            ' as 2.0, a number rather than the typed text "2".
            Assert.Equal("CHF|2.0|0", Ui.Scalar("select Curr_Name||'|'||Curr_Rate||'|'||Curr_IsDefault from CurrencyMaster where Curr_Id=50"))
            Assert.Equal(0L, Ui.Scalar("select count(*) from CurrencyMaster where Curr_Name in ('GBP','JPY')"))
            ' EUR keeps the default flag through the edit and the delete.
            Assert.Equal("EUR", Ui.Scalar("select Curr_Name from CurrencyMaster where Curr_IsDefault=-1"))
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    ''' <summary>
    ''' Shows the list directly with the "Employee" argument and reads the first name cell once the
    ''' rows have painted.
    ''' </summary>
    <Fact>
    Public Sub EmployeeListShowsTheEmployees()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            Dim shown As String = ""
            ui.Answer(Of TripTotal.frmMasterList)(Sub(f)
                                                       Application.DoEvents()
                                                       ' Appending "" turns an empty cell value into "", so
                                                       ' shown is always a string.
                                                       shown = f.dgvList.Item("dgvColName", 0).Value & ""
                                                       f.Close()
                                                   End Sub)
            Dim list As New TripTotal.frmMasterList
            ' The handler registered above reads and closes the list; shown is checked only after
            ' Show returns and the list is disposed.
            list.Show(frm, "Employee")
            list.Dispose()
            ' The expected name is the employee the fresh start leaves in the database.
            Assert.Equal("Asha Rao", shown)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    ''' <summary>Answers the next DEntryMaster: name, group (by its text, if given) and the extra fields, then OK.</summary>
    Private Shared Sub Enter(ByVal ui As Ui, ByVal pName As String, ByVal pGroup As String, Optional ByVal extra As Action(Of TripTotal.DEntryMaster) = Nothing)
        ' An empty pGroup leaves the group combo as the dialog set it, as when editing. A group
        ' text that is not in the list gives IndexOf -1, which clears the selection.
        ui.Answer(Of TripTotal.DEntryMaster)(Sub(d)
                                                 d.TxtName.Text = pName
                                                 If pGroup <> "" Then d.CmbGroup.SelectedIndex = d.CmbGroup.Items.IndexOf(pGroup)
                                                 If extra IsNot Nothing Then extra(d)
                                                 d.OK_Button.PerformClick()
                                             End Sub)
    End Sub

    ''' <summary>
    ''' Adds an expense category, renames it through Edit and deletes a built-in one.
    ''' </summary>
    <Fact>
    Public Sub ParameterListAddsEditsAndDeletesAnExpenseCategory()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            OnList(ui, frm.TsmParameterList, Sub(f)
                                                 Enter(ui, "Taxi", "Expense Category")
                                                 f.tsmNew.PerformClick()
                                                 ' Registered before the Edit click; with no group
                                                 ' given, the renamed parameter keeps the group it
                                                 ' had.
                                                 Enter(ui, "Cab", "")
                                                 ClickOn(f, "Taxi", f.tsmEdit)
                                                 ui.Click("Yes", "delete this Parameter")
                                                 ClickOn(f, "Entertainment", f.tsmDelete)
                                             End Sub)
            ' The renamed entry stays in group 4, the group chosen as Expense Category, and
            ' Prm_Editable reads -1 (True).
            Assert.Equal("4|-1", Ui.Scalar("select Prm_PrmGId||'|'||Prm_Editable from ParameterMaster where Prm_Name='Cab'"))
            ' Neither the old name nor the deleted category remains.
            Assert.Equal(0L, Ui.Scalar("select count(*) from ParameterMaster where Prm_Name in ('Taxi','Entertainment')"))
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    ''' <summary>
    ''' Checks how the extra fields of three parameter groups are packed into Prm_Description.
    ''' </summary>
    <Fact>
    Public Sub ParameterListKeepsTheCashFlagHotelAddressAndPersonnelPhonesAndCompany()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            OnList(ui, frm.TsmParameterList, Sub(f)
                                                 ' Ticking chktocash is expected to be saved as a
                                                 ' Description of "1" in group 3.
                                                 Enter(ui, "Petty Cash", "Payment Mode", Sub(d) d.chktocash.Checked = True)
                                                 f.tsmNew.PerformClick()
                                                 Enter(ui, "Ritz", "Hotel", Sub(d)
                                                                                d.Txtdescription.Text = "MG Road"
                                                                                d.TxtTelNo.Text = "555 1234"
                                                                            End Sub)
                                                 f.tsmNew.PerformClick()
                                                 ' The company is entered first so that the Personnel
                                                 ' entry can pick it from CmbCompany.
                                                 Enter(ui, "Acme", "Others")
                                                 f.tsmNew.PerformClick()
                                                 Enter(ui, "Ravi", "Personnel", Sub(d)
                                                                                    d.TxtTelNo.Text = "020 1"
                                                                                    d.TxtMobile.Text = "98"
                                                                                    d.CmbCompany.SelectedIndex = d.CmbCompany.Items.IndexOf("Acme")
                                                                                End Sub)
                                                 f.tsmNew.PerformClick()
                                             End Sub)
            ' p gives "group|description" for a parameter name, with the name placed into the SQL
            ' as given.
            Dim p As Func(Of String, Object) = Function(n) Ui.Scalar("select Prm_PrmGId||'|'||Prm_Description from ParameterMaster where Prm_Name='" & n & "'")
            ' The company's id is looked up in group 12, where the Others entry was saved, and is
            ' expected at the end of the personnel description.
            Dim acme = Ui.Scalar("select Prm_Id from ParameterMaster where Prm_Name='Acme' and Prm_PrmGId=12")
            Assert.Equal("3|1", p("Petty Cash"))
            ' Chr(157) separates the packed fields: address and phone for a hotel; phone, mobile,
            ' company name and company id for personnel.
            Assert.Equal("8|MG Road" & Chr(157) & "555 1234", p("Ritz"))
            Assert.Equal("11|020 1" & Chr(157) & "98" & Chr(157) & "Acme" & Chr(157) & acme, p("Ravi"))
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    ''' <summary>
    ''' Refuses to delete a system parameter and one that an expense uses, recording both messages.
    ''' </summary>
    <Fact>
    Public Sub ParameterListRefusesASystemParameterAndOneInUse()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            Dim seen As New List(Of String)
            ' An expense row with category 10 puts parameter 10 in use.
            Ui.Scalar("insert into ExpenceDetail (ExpD_id,ExpD_SchId,ExpD_CtgPrmId) values(1,1,10)")
            OnList(ui, frm.TsmParameterList, Sub(f)
                                                 ui.Click("Yes", "delete this Parameter")
                                                 Refuse(ui, seen)
                                                 ' Each delete takes Yes for the confirmation, then
                                                 ' Refuse for the refusal message.
                                                 ClickOn(f, "Cash", f.tsmDelete)
                                                 ui.Click("Yes", "delete this Parameter")
                                                 Refuse(ui, seen)
                                                 ClickOn(f, "Restaurant", f.tsmDelete)
                                             End Sub)
            Assert.Equal({"You cannot delete system parameters.",
                          "You cannot delete this parameter unless you delete its transactions."}, seen.ToArray())
            ' Both refused rows, ids 7 and 10, are expected to remain.
            Assert.Equal(2L, Ui.Scalar("select count(*) from ParameterMaster where Prm_Id in (7,10)"))
            Assert.False(ui.TimedOut)
        End Using
    End Sub
End Class
