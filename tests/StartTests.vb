Imports Main = TripTotal.My.MyProject

''' <summary>The start: trial check, splash, activation dialog, first-run setup, main window.</summary>
<Collection("UI")>
Public Class StartTests

    ''' <summary>Starts the program as its user does; on a first run frmStart is answered by pSetup.</summary>
    Public Shared Function StartProgram(ByVal ui As Ui, Optional ByVal pSetup As Action(Of TripTotal.frmStart) = Nothing) As TripTotal.frmSchedule
        ' Clearing the default instance makes the read at the return create a new form. The
        ' start-up dialogs answered here are met during that start, as the checks on ui.Seen show.
        Main.Forms.frmSchedule = Nothing
        ui.Click("Activate Later")
        ' Only a first run asks for setup, so a second start passes no handler.
        If pSetup IsNot Nothing Then ui.Answer(Of TripTotal.frmStart)(pSetup)
        Return Main.Forms.frmSchedule
    End Function

    Public Shared Sub TypeSetup(ByVal f As TripTotal.frmStart)
        ' The name and currency typed here become the default employee and currency; the counts
        ' with IsDefault=-1 check this.
        f.TxtName.Text = "Asha Rao"
        f.txtCompany.Text = "Rao Traders"
        f.TxtEmail.Text = "asha@example.com"
        f.TxtCurrency.Text = "EUR"
        f.OK_Button.PerformClick()
    End Sub

    ''' <summary>A fresh install, set up and started: the shared start of the other tests.</summary>
    Public Shared Function StartFresh(ByVal ui As Ui) As TripTotal.frmSchedule
        Ui.FreshInstall()
        Return StartProgram(ui, AddressOf TypeSetup)
    End Function

    <Fact>
    Public Sub FirstStartSetsUpAndSecondStartReusesTheDefaults()
        Using ui As New Ui
            Dim frm = StartFresh(ui)
            Assert.True(frm.Visible)
            ' ui.Seen collects the dialog texts met so far; "Trial" shows the trial notice
            ' appeared.
            Assert.Contains("Trial", String.Join(" ", ui.Seen))
            Assert.Equal("Asha Rao", frm.CmbEmployee.Text)
            Assert.Equal("EUR", frm.CmbBaseCurrency.Text)
            Assert.Equal("", frm.TxtSchNo.Text)
            Assert.Equal(1L, Ui.Scalar("select count(*) from EmployeeMaster where Emp_Name='Asha Rao' and Emp_IsDefault=-1"))
            Assert.Equal(1L, Ui.Scalar("select count(*) from CurrencyMaster where Curr_Name='EUR' and Curr_IsDefault=-1"))
            frm.Dispose()
            ' Clearing Seen lets the check below see only the second start's dialogs.
            ui.Seen.Clear()

            Dim again = StartProgram(ui)
            Assert.True(again.Visible)
            ' With defaults already stored, setup is skipped.
            Assert.DoesNotContain(ui.Seen, Function(s) s.StartsWith("Personal Information"))
            Assert.Equal("Asha Rao", again.CmbEmployee.Text)
            Assert.Equal("EUR", again.CmbBaseCurrency.Text)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub FirstRunSetupRefusesAnEmptyName()
        Ui.FreshInstall()
        Using ui As New Ui
            Dim refused As Boolean
            Dim frm = StartProgram(ui, Sub(f)
                                           f.TxtEmail.Text = "asha@example.com"
                                           f.TxtCurrency.Text = "EUR"
                                           ' This answer is queued before OK so the refusal
                                           ' message is caught. Cancel dismisses it and leaves
                                           ' setup open for the second OK.
                                           ui.Answer(Of TripTotal.frmMessage)(Sub(m)
                                                                                  refused = m.LblMessage.Text.Contains("name")
                                                                                  m.Cancel_Button.PerformClick()
                                                                              End Sub)
                                           f.OK_Button.PerformClick()
                                           Assert.True(f.Visible)
                                           f.TxtName.Text = "Asha Rao"
                                           f.OK_Button.PerformClick()
                                       End Sub)
            Assert.True(refused)
            Assert.Equal("Asha Rao", frm.CmbEmployee.Text)
        End Using
    End Sub
End Class
