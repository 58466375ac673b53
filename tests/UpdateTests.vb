Imports System.IO
Imports System.Xml.Linq

''' <summary>Help > Check for Updates against the stand-in update server, and the activation dialog.</summary>
<Collection("UI")>
Public Class UpdateTests

    ''' <summary>
    ''' Starts stubs/UpdateServer on the address of the program's config (TripTotal.exe.config), serving
    ''' a new folder that holds pPackage. The test process reads its own config, not the program's, so
    ''' the address is written into the program's setting here.
    ''' </summary>
    Private Shared Function StartServer(ByVal pPackage As String, ByVal pBytes As Byte()) As Process
        ' The first <value> element of the program's config is taken as the update address, and
        ' the config is loaded from beside the test assembly, so the load throws if it was not
        ' copied there.
        Dim url As String = XDocument.Load(Path.Combine(Path.GetDirectoryName(GetType(UpdateTests).Assembly.Location), "TripTotal.exe.config")).Descendants("value").First().Value
        ' Set through the settings indexer so that the program, running in this test process, asks
        ' the same address that the server is given below.
        Global.TripTotal.My.MySettings.Default("TripTotal_updateapps_UpdateApps") = url
        ' Each call gets a new GUID-named folder, so the server lists only this package and none
        ' from earlier tests.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ttpkg-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.WriteAllBytes(Path.Combine(folder, pPackage), pBytes)
        ' The server is found four folders above the test assembly and is run under mono with two
        ' arguments: the port of the config's address and the package folder.
        Dim exe As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(UpdateTests).Assembly.Location), "../../../../stubs/UpdateServer/bin/Release/net48/UpdateServer.exe"))
        ' Standard output is redirected so that the next line can wait until the server says it is
        ' listening, before any check for updates is sent.
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & New Uri(url).Port & " """ & folder & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' ReadLine blocks until the server's first line. If the server exits without writing, it
        ' returns Nothing and the assertion fails.
        Assert.StartsWith("UpdateServer listening", p.StandardOutput.ReadLine())
        Return p
    End Function

    <Fact>
    Public Sub CheckForUpdatesFindsANewerVersionAndDownloadsIt()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            Dim package As Byte() = {1, 2, 3, 4, 5, 6, 7, 8}
            ' The package is named one version above the 1.06 that the About box shows in the next
            ' test, so the dialog should offer it.
            Dim server = StartServer("TripTotal-1.07.msi", package)
            Try
                ' These are set by the answer lambdas, which the dialog's own loop runs before the
                ' menu click below returns.
                Dim available, finished As String
                ' One answer a state of the dialog: the Tag is cleared so the next state is answered too.
                ui.Answer(Of TripTotal.frmUpdate)(Sub(f)
                                                      available = f.lblLabel.Text
                                                      f.Tag = Nothing
                                                      ' The predicate excludes a visible progress bar and
                                                      ' a button reading "Install", so this answer matches
                                                      ' only the first state, and Update starts the
                                                      ' download.
                                                      f.BTUpdate.PerformClick()
                                                  End Sub, Function(f) f.BTUpdate.Visible AndAlso f.BTUpdate.Text <> "Install" AndAlso Not f.PBar.Visible)
                ui.Answer(Of TripTotal.frmUpdate)(Sub(f)
                                                      ' The second state is matched by the button reading
                                                      ' "Install". Cancel closes the dialog so that the
                                                      ' menu click can return.
                                                      finished = f.lblLabel.Text
                                                      f.BTCancel.PerformClick()
                                                  End Sub, Function(f) f.BTUpdate.Text = "Install")
                ' This returns only after the modal dialog closes, and the timer answers both of
                ' its states meanwhile.
                frm.TsmCheckforUpdates.PerformClick()
                Assert.StartsWith("Updates are available", available)
                Assert.StartsWith("Finished downloading", finished)
                ' The download is saved as TTUpdate.msi in the working folder that FreshInstall
                ' created, and it must match the served bytes exactly.
                Assert.Equal(package, File.ReadAllBytes(Path.Combine(Ui.Folder, "TTUpdate.msi")))
                Assert.False(ui.TimedOut)
            Finally
                ' Killed in Finally so that the server process and its port are freed even when an
                ' assertion throws.
                server.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CheckForUpdatesSaysNoneWhenTheNewestIsTheProgramsOwnVersion()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            ' The newest package has the same version as the program, so no update should be
            ' offered.
            Dim server = StartServer("TripTotal-1.06.msi", {1})
            Try
                Dim version, none As String
                ' The About box is answered first to read the program's version, which confirms
                ' that the served package is not newer.
                ui.Answer(Of TripTotal.frmAbout)(Sub(f)
                                                     version = f.lblVersion.Text
                                                     f.OK_Button.PerformClick()
                                                 End Sub)
                frm.TsmAboutTripTotal.PerformClick()
                ' This is matched only when Cancel reads "Close", the state the dialog shows when
                ' nothing is newer.
                ui.Answer(Of TripTotal.frmUpdate)(Sub(f)
                                                      none = f.lblLabel.Text
                                                      f.BTCancel.PerformClick()
                                                  End Sub, Function(f) f.BTCancel.Text = "Close")
                frm.TsmCheckforUpdates.PerformClick()
                Assert.Equal("Version 1.06", version)
                Assert.StartsWith("There are no updates available", none)
                Assert.False(File.Exists(Path.Combine(Ui.Folder, "TTUpdate.msi")))
                Assert.False(ui.TimedOut)
            Finally
                server.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ActivationRefusesAWrongOrShortKeyAndStaysOpen()
        Using ui As New Ui
            Dim stayedOpen As Integer
            Dim refusals As New List(Of String)
            ' The activation form opens during startup, so its answer must be registered before
            ' StartFresh.
            ui.Answer(Of TripTotal.frmActivation)(Sub(f)
                                                      ' Queued from inside the action, so it can only
                                                      ' match the help dialog that F1 opens after this
                                                      ' point.
                                                      ui.Click("Close", "Activating TripTotal")
                                                      ' F1 (the form previews keys); the Help button is hidden in the designer.
                                                      GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New KeyEventArgs(Keys.F1)})
                                                      ' Two message-box answers, one for each refused key
                                                      ' below, since each answer is removed once it is
                                                      ' used.
                                                      For i As Integer = 1 To 2
                                                          ui.Answer(Of Form)(Sub(m)
                                                                                 ' Mono's message box paints its text: it is read from the form's field.
                                                                                 refusals.Add(m.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m))
                                                                                 ' OK closes the box so that the cmdANow click can
                                                                                 ' return and the visibility check can run.
                                                                                 Ui.FindButton(m, "OK").PerformClick()
                                                                             End Sub, Function(m) m.GetType().Name = "MessageBoxForm")
                                                      Next
                                                      ' Four full groups of four letters make a
                                                      ' well-formed but wrong key.
                                                      f.txtbAck01.Text = "ABCD" : f.txtbAck02.Text = "EFGH"
                                                      f.txtbAck03.Text = "IJKL" : f.txtbAck04.Text = "MNOP"
                                                      f.cmdANow.PerformClick()
                                                      ' The form still being visible after the click means
                                                      ' the key was refused instead of accepted.
                                                      If f.Visible Then stayedOpen += 1
                                                      ' Shortening the last group to two letters gives the
                                                      ' short-key case.
                                                      f.txtbAck04.Text = "MN"
                                                      f.cmdANow.PerformClick()
                                                      If f.Visible Then stayedOpen += 1
                                                      ' Activate Later closes the form so that startup
                                                      ' goes on to the main form.
                                                      f.cmdALater.PerformClick()
                                                  End Sub)
            Dim frm = StartTests.StartFresh(ui)
            Assert.True(frm.Visible)
            Assert.Equal(2, stayedOpen)
            Assert.Equal({"Invalid Activation Information", "Invalid Activation Information"}, refusals)
            ' Seen holds the help dialog's text, which shows that F1 opened it.
            Assert.Contains(ui.Seen, Function(s) s.StartsWith("TripTotal Activation Help"))
            ' No Info value under the class-root key named by the program's resource means that no
            ' activation was stored.
            Assert.Null(Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(TripTotal.My.Resources.ClassRoot).GetValue("Info"))
        End Using
    End Sub
End Class
