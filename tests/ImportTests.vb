Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>Schedule > Import: a .tts file's trips come in through frmImport's three steps.</summary>
<Collection("UI")>
Public Class ImportTests

    ''' <summary>The texts of the message boxes answered by OkBox, in order.</summary>
    Private ReadOnly mBoxes As New List(Of String)

    ''' <summary>Clicks OK on the next message box (MsgBox) whose message holds pText.</summary>
    Private Sub OkBox(ByVal ui As Ui, ByVal pText As String)
        ' The handler stores the box's text in mBoxes before clicking OK, so mBoxes lists the
        ' answered boxes in the order they came up. The predicate accepts only forms whose BoxText
        ' is set and contains pText. Every string contains the empty string, so OkBox(ui, "")
        ' answers any message box.
        ui.Answer(Of Form)(Sub(f)
                               mBoxes.Add(BoxText(f))
                               Ui.FindButton(f, "OK").PerformClick()
                           End Sub, Function(f) BoxText(f) IsNot Nothing AndAlso BoxText(f).Contains(pText))
    End Sub

    ''' <summary>
    ''' Reads the non-public instance field msgbox_text through reflection. A form type without that
    ''' field gives Nothing, which is how the predicate in OkBox tells message boxes apart from the
    ''' application's own forms.
    ''' </summary>
    Private Shared Function BoxText(ByVal f As Form) As String
        Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Return If(fi Is Nothing, Nothing, CStr(fi.GetValue(f)))
    End Function

    ''' <summary>Two trips with one row of each kind, as an exported .tts holds them.</summary>
    Private Shared Function TripsXml(ByVal pBerlinTo As String, ByVal pTokyoCurrency As String, ByVal pAdvance As String) As String
        ' Schedule ids 5 and 7 tie each child row to its trip through its own column (RP_SchId,
        ' ExpD_SchId, Ex_SchId, SchA_Schid). Only three values vary: pBerlinTo sets Sch_To of
        ' schedule 5, pTokyoCurrency sets the currency of schedule 7, and pAdvance sets the amount
        ' of schedule 5's advance. A later Sch_To gives Berlin a date mismatch on a second import,
        ' "USD" after "JPY" gives Tokyo a currency mismatch, and "n/a" makes the advance no
        ' amount.
        Return "<?xml version=""1.0"" standalone=""yes""?><NewDataSet>" &
            "<Schedules><Sch_Id>5</Sch_Id><Sch_Name>Berlin Fair</Sch_Name><Sch_From>2026-03-02T00:00:00</Sch_From><Sch_To>" & pBerlinTo & "</Sch_To><Curr_Name>EUR</Curr_Name><Sch_Narration>Trade fair</Sch_Narration></Schedules>" &
            "<Schedules><Sch_Id>7</Sch_Id><Sch_Name>Tokyo Visit</Sch_Name><Sch_From>2026-04-10T00:00:00</Sch_From><Sch_To>2026-04-14T00:00:00</Sch_To><Curr_Name>" & pTokyoCurrency & "</Curr_Name><Sch_Narration>Supplier</Sch_Narration></Schedules>" &
            "<Advances><RP_SchId>5</RP_SchId><RP_Date>2026-03-01T00:00:00</RP_Date><Trans_Mode>Wire</Trans_Mode><RP_Amount>" & pAdvance & "</RP_Amount><Curr_Name>EUR</Curr_Name><RP_Remarks>Fair advance</RP_Remarks></Advances>" &
            "<Advances><RP_SchId>7</RP_SchId><RP_Date>2026-04-09T00:00:00</RP_Date><Trans_Mode>Wire</Trans_Mode><RP_Amount>900</RP_Amount><Curr_Name>JPY</Curr_Name><RP_Remarks>Tokyo advance</RP_Remarks></Advances>" &
            "<Expenses><ExpD_SchId>5</ExpD_SchId><ExpD_ExpDate>2026-03-03T00:00:00</ExpD_ExpDate><ExpD_Description>Stand fee</ExpD_Description><ExpD_Remarks>Hall 4</ExpD_Remarks><Pymt_Mode>Card</Pymt_Mode><Curr_Name>EUR</Curr_Name><ExpD_CurrRate>1</ExpD_CurrRate><Pymt_Ctg>Exhibition</Pymt_Ctg><ExpD_Amount>120.5</ExpD_Amount></Expenses>" &
            "<Exchanges><Ex_SchId>7</Ex_SchId><Ex_Date>2026-04-10T00:00:00</Ex_Date><SCurr_Name>EUR</SCurr_Name><Ex_SAmt>100</Ex_SAmt><DCurr_Name>JPY</DCurr_Name><Ex_DAmt>16000</Ex_DAmt><Ex_Remarks>Airport</Ex_Remarks></Exchanges>" &
            "<Appointments><SchA_Schid>7</SchA_Schid><SchA_Date>2026-04-11T14:30:00</SchA_Date><Location>Osaka</Location><Meeting>Ken Sato</Meeting><SchA_PTelNo1>111</SchA_PTelNo1><SchA_PTelNo2>222</SchA_PTelNo2><Company>Sato Works</Company><SchA_Comment>Contract</SchA_Comment></Appointments>" &
            "</NewDataSet>"
    End Function

    ''' <summary>Writes pXml as a .tts in the stand-in's scheme ("TTS1", IV, AES-256-CBC of the XML).</summary>
    Private Shared Function MakeTts(ByVal pName As String, ByVal pXml As String) As String
        ' The file goes into Ui.Folder, and its full path is returned, ready to be typed into
        ' frmImport's file box.
        Dim file As String = Path.Combine(Ui.Folder, pName)
        Using aes As Aes = Aes.Create(), sha As SHA256 = SHA256.Create()
            ' The key is the 32-byte SHA-256 digest of the UTF-8 passphrase, which is exactly the
            ' key length AES-256 needs.
            aes.Key = sha.ComputeHash(Encoding.UTF8.GetBytes("<file-decryption-key>"))
            ' A fresh random IV is made for each file, so it has to be written into the file for a
            ' reader to decrypt it.
            aes.GenerateIV()
            Dim plain As Byte() = Encoding.UTF8.GetBytes(pXml)
            Using ms As New MemoryStream()
                ' Layout: 4 ASCII bytes "TTS1", then the 16-byte IV, so the ciphertext starts at
                ' offset 20.
                ms.Write(Encoding.ASCII.GetBytes("TTS1"), 0, 4)
                ms.Write(aes.IV, 0, 16)
                ' Aes.Create defaults to CBC with PKCS7 padding, so the body is a multiple of 16
                ' bytes and at least one byte longer than the input. For example, 100 UTF-8 bytes
                ' of XML become 112.
                Dim body As Byte() = aes.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length)
                ms.Write(body, 0, body.Length)
                IO.File.WriteAllBytes(file, ms.ToArray())
            End Using
        End Using
        Return file
    End Function

    ''' <summary>Opens Import from the Schedule menu; pSteps drives frmImport and must leave it closed (Finish or Cancel).</summary>
    Private Sub Import(ByVal ui As Ui, ByVal frm As TripTotal.frmSchedule, ByVal pSteps As Action(Of TripTotal.frmImport))
        ' The handler below captures both locals, and they are read after the menu click has
        ' returned. failed keeps whatever pSteps threw, and closed records whether pSteps itself
        ' hid the form.
        Dim closed As Boolean, failed As Exception = Nothing
        ' The drive of the fixed temporary file C:\tt.temp: MONO_IOMAP makes it the folder "C:"
        ' of the working folder.
        Directory.CreateDirectory(Path.Combine(Ui.Folder, "C:"))
        ' Catching here lets the handler still close frmImport when an assertion inside pSteps
        ' fails. Import then throws the exception again, so the test fails with the steps' own
        ' message.
        ui.Answer(Of TripTotal.frmImport)(Sub(f)
                                              Try
                                                  pSteps(f)
                                              Catch ex As Exception
                                                  failed = ex
                                              End Try
                                              ' closed is taken before the forced BT_Close click,
                                              ' so it is True only when pSteps left the form
                                              ' hidden. The click only closes a form the steps
                                              ' left open.
                                              closed = Not f.Visible
                                              If f.Visible Then f.BT_Close.PerformClick()
                                          End Sub)
        ' Whatever this catches also lands in mBoxes, so it shows in the failure text below and
        ' counts in tests that check mBoxes.Count.
        OkBox(ui, "") ' any other message, so that the test ends and reports it
        frm.TsmImport.PerformClick()
        If failed IsNot Nothing Then Throw failed
        ' On failure, the message lists every box answered so far, joined by " / ".
        Assert.True(closed, "frmImport did not finish: " & String.Join(" / ", mBoxes))
    End Sub

    ''' <summary>Step 1 to 3 with every trip ticked; the caller clicks Finish.</summary>
    Private Shared Sub ChooseAll(ByVal f As TripTotal.frmImport, ByVal pFile As String)
        ' Step 1 takes the path. Next loads the file's trips into DGV1, chkselect ticks them all,
        ' and the second Next builds the review grid DGV2 with each row's existence, status and
        ' action.
        f.txtfile.Text = pFile
        f.btnnext.PerformClick()
        f.chkselect.Checked = True
        f.btnnext.PerformClick()
    End Sub

    ''' <summary>A click on a cell of the review grid, as the mouse gives it.</summary>
    Private Shared Sub ClickCell(ByVal f As TripTotal.frmImport, ByVal pColumn As String, ByVal pRow As Integer)
        ' The cell's on-screen rectangle gives a point 5 pixels in from its left edge and halfway
        ' down, as a mouse click inside the cell would report.
        Dim r As Drawing.Rectangle = f.DGV2.GetCellDisplayRectangle(f.DGV2.Columns(pColumn).Index, pRow, False)
        Dim at As New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + r.Height \ 2, 0)
        Dim t As Type = GetType(DataGridView)
        ' The protected OnMouseDown, OnMouseUp and OnMouseClick are invoked in that order, the
        ' sequence a real click raises. This lets the grid's own click handling run and change the
        ' row's action, as the assertions after each ClickCell expect.
        t.GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.DGV2, {at})
        t.GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.DGV2, {at})
        t.GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.DGV2, {at})
    End Sub

    ''' <summary>
    ''' Imports the two trips into an empty database through the file dialog. It then checks each
    ''' kind of imported row, the parameters added along the way and the main window's reloaded
    ''' lists.
    ''' </summary>
    <Fact>
    Public Sub NewTripsAreImportedWithTheirRows()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            ' Baseline values (advance 500, Tokyo in JPY) that StartWithBothTrips also uses, so
            ' later imports can differ from them.
            Dim tts As String = MakeTts("trips.tts", TripsXml("2026-03-06T00:00:00", "JPY", "500"))
            ' Registered before Import so that the success box Finish raises is answered and
            ' recorded; it is the only box this test expects.
            OkBox(ui, "2 Schedule(s) imported successfully.")
            Import(ui, frm, Sub(f)
                                ' The user browses for the file: types its name in the dialog and opens it.
                                ui.Answer(Of Form)(Sub(d)
                                                       ' The dialog is recognised by its Open button. Its
                                                       ' editable, DropDown-style combo box is taken as the
                                                       ' file-name field and gets the full path before Open
                                                       ' is clicked.
                                                       d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = tts
                                                       Ui.FindButton(d, "Open").PerformClick()
                                                   End Sub, Function(d) Ui.FindButton(d, "Open") IsNot Nothing)
                                ' btnopen shows the dialog answered just above, and the chosen
                                ' path is expected back in txtfile.
                                f.btnopen.PerformClick()
                                Assert.Equal(tts, f.txtfile.Text)
                                f.btnnext.PerformClick()
                                ' DGV1 lists the file's schedules in file order, so Tokyo Visit is
                                ' the second row (index 1).
                                Assert.Equal(2, f.DGV1.Rows.Count)
                                Assert.Equal("Tokyo Visit", f.DGV1.Item("dgvName", 1).Value)
                                f.chkselect.Checked = True
                                f.btnnext.PerformClick()
                                ' Against an empty database neither trip exists yet, so the review
                                ' grid marks them as not existing and plans Create New.
                                Assert.Equal("No", f.DGV2.Item("dgvExist", 0).Value)
                                Assert.Equal("Create New", f.DGV2.Item("dgvAction", 1).Value)
                                f.btnFinish.PerformClick()
                            End Sub)

            ' The ids are looked up by name, so the checks below hold whatever Sch_Id values the
            ' import assigned.
            Dim berlin = Ui.Scalar("select Sch_Id from SchedulerMaster where Sch_Name='Berlin Fair'")
            Dim tokyo = Ui.Scalar("select Sch_Id from SchedulerMaster where Sch_Name='Tokyo Visit'")
            Assert.Equal(2L, Ui.Scalar("select count(*) from SchedulerMaster"))
            Assert.Equal("Trade fair", Ui.Scalar("select Sch_Narration from SchedulerMaster where Sch_Id=" & berlin))
            ' The base currency is reached by joining Sch_BCurrId to CurrencyMaster's Curr_Id.
            Assert.Equal("JPY", Ui.Scalar("select Curr_Name from CurrencyMaster, SchedulerMaster where Curr_Id=Sch_BCurrId and Sch_Id=" & tokyo))
            Assert.Equal(1L, Ui.Scalar("select count(*) from RecPayDetail where RP_SchId=" & berlin))
            Assert.Equal(1L, Ui.Scalar("select count(*) from RecPayDetail where RP_SchId=" & tokyo))
            ' Scalar returns an Object, so amounts go through CDbl before they are compared with a
            ' Double.
            Assert.Equal(120.5, CDbl(Ui.Scalar("select ExpD_Amount from ExpenceDetail where ExpD_SchId=" & berlin)))
            Assert.Equal(16000.0, CDbl(Ui.Scalar("select Ex_DAmt from CurrExchangeDetail where Ex_SchId=" & tokyo)))
            Assert.Equal("Contract", Ui.Scalar("select SchA_Comment from AppointmentDetail where SchA_Schid=" & tokyo))
            ' The missing parameters are added to their groups.
            Assert.Equal(1L, Ui.Scalar("select count(*) from ParameterMaster where Prm_PrmGId=4 and Prm_Name='Exhibition'"))
            Assert.Equal(1L, Ui.Scalar("select count(*) from ParameterMaster, AppointmentDetail where Prm_PrmGId=12 and Prm_Name='Sato Works' and Prm_Id=SchA_CompNameId"))
            ' The main window reloaded its lists.
            Assert.Equal({"2 Schedule(s) imported successfully."}, mBoxes)
            Assert.Contains("JPY", frm.CmbBaseCurrency.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    ''' <summary>A fresh start with both trips imported as new.</summary>
    Private Function StartWithBothTrips(ByVal ui As Ui) As TripTotal.frmSchedule
        ' Uses the same values as the first test. Tests built on it start from a Berlin with
        ' advance 500 and a Tokyo in JPY, each with its child rows.
        Dim frm = StartTests.StartFresh(ui)
        OkBox(ui, "2 Schedule(s) imported successfully.")
        Import(ui, frm, Sub(f)
                            ChooseAll(f, MakeTts("first.tts", TripsXml("2026-03-06T00:00:00", "JPY", "500")))
                            f.btnFinish.PerformClick()
                        End Sub)
        Return frm
    End Function

    ''' <summary>
    ''' Imports a second file in which Berlin ends a day later with a new advance and Tokyo has
    ''' another currency. Berlin is overwritten; Tokyo is first set to Create New, then skipped.
    ''' </summary>
    <Fact>
    Public Sub AMismatchedTripIsOverwrittenOrSkippedAsChosen()
        Using ui As New Ui
            Dim frm = StartWithBothTrips(ui)
            Dim berlin = Ui.Scalar("select Sch_Id from SchedulerMaster where Sch_Name='Berlin Fair'")

            ' Again, with Berlin a day longer and its advance changed, Tokyo in another currency.
            ui.Click("Overwrite", "Date values do not match")
            ui.Click("Create New", "Currency values do not match")
            ui.Click("Skip", "Currency values do not match")
            ' Only one success is expected because Tokyo ends up skipped.
            OkBox(ui, "1 Schedule(s) imported successfully.")
            Import(ui, frm, Sub(f)
                                ChooseAll(f, MakeTts("second.tts", TripsXml("2026-03-07T00:00:00", "USD", "650")))
                                ' Before any click, the date mismatch shows in the status column
                                ' and the row defaults to Skip.
                                Assert.Equal("Date", f.DGV2.Item("dgvStatus", 0).Value)
                                Assert.Equal("Skip", f.DGV2.Item("dgvAction", 0).Value)
                                ClickCell(f, "dgvStatus", 0)
                                Assert.Equal("Overwrite", f.DGV2.Item("dgvAction", 0).Value)
                                ClickCell(f, "dgvStatus", 1)
                                Assert.Equal("Create New", f.DGV2.Item("dgvAction", 1).Value)
                                ' While Tokyo is set to Create New despite its currency mismatch,
                                ' Finish is expected to be disabled; going back to Skip enables it
                                ' again.
                                Assert.False(f.btnFinish.Enabled)
                                ' The user changes their mind: Skip.
                                ClickCell(f, "dgvStatus", 1)
                                Assert.Equal("Skip", f.DGV2.Item("dgvAction", 1).Value)
                                Assert.True(f.btnFinish.Enabled)
                                f.btnFinish.PerformClick()
                            End Sub)

            ' There are still two schedules, and Berlin keeps its Sch_Id, so the overwrite updated
            ' the trip in place instead of adding another.
            Assert.Equal(2L, Ui.Scalar("select count(*) from SchedulerMaster"))
            Assert.Equal(berlin, Ui.Scalar("select Sch_Id from SchedulerMaster where Sch_Name='Berlin Fair'"))
            Assert.Equal(New Date(2026, 3, 7), CDate(Ui.Scalar("select Sch_To from SchedulerMaster where Sch_Id=" & berlin)).Date)
            ' The advance is replaced rather than added: its amount is the new 650, and there is
            ' still one row.
            Assert.Equal(650.0, CDbl(Ui.Scalar("select RP_Amount from RecPayDetail where RP_SchId=" & berlin)))
            Assert.Equal(1L, Ui.Scalar("select count(*) from RecPayDetail where RP_SchId=" & berlin))
            ' One expense row in all, so overwriting Berlin did not leave its old expense beside
            ' the new one.
            Assert.Equal(1L, Ui.Scalar("select count(*) from ExpenceDetail"))
            ' Tokyo keeps its currency because it was skipped.
            Assert.Equal("JPY", Ui.Scalar("select Curr_Name from CurrencyMaster, SchedulerMaster where Curr_Id=Sch_BCurrId and Sch_Name='Tokyo Visit'"))
            Assert.Equal({"2 Schedule(s) imported successfully.", "1 Schedule(s) imported successfully."}, mBoxes)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    ''' <summary>
    ''' An overwrite that fails part-way must leave the earlier trip intact: Sch_To, advance and
    ''' expense are all expected as the first import left them.
    ''' </summary>
    <Fact>
    Public Sub AnOverwriteThatFailsLeavesTheTripAsItWas()
        Using ui As New Ui
            Dim frm = StartWithBothTrips(ui)
            ' Berlin again, a day longer and with an advance that is no amount: its rows are
            ' deleted before the advance fails.
            ui.Click("Overwrite", "Date values do not match")
            ' No OkBox is registered here, so Import's catch-all answers the advance's error box.
            Import(ui, frm, Sub(f)
                                ChooseAll(f, MakeTts("second.tts", TripsXml("2026-03-07T00:00:00", "JPY", "n/a")))
                                ClickCell(f, "dgvStatus", 0)
                                f.btnFinish.PerformClick()
                                ' After the failure, frmImport is expected to stay open, so the
                                ' steps close it themselves and Import still sees it closed.
                                Assert.True(f.Visible)
                                f.BT_Close.PerformClick()
                            End Sub)
            Dim berlin = Ui.Scalar("select Sch_Id from SchedulerMaster where Sch_Name='Berlin Fair'")
            Assert.Equal(New Date(2026, 3, 6), CDate(Ui.Scalar("select Sch_To from SchedulerMaster where Sch_Id=" & berlin)).Date)
            Assert.Equal(500.0, CDbl(Ui.Scalar("select RP_Amount from RecPayDetail where RP_SchId=" & berlin)))
            Assert.Equal(1L, Ui.Scalar("select count(*) from ExpenceDetail"))
            ' The first import's message and the advance's error, no second success.
            Assert.Equal(2, mBoxes.Count)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    ''' <summary>
    ''' Two files are refused, one without the expected header and one that decrypts but holds no
    ''' Schedules. The form stays open each time and nothing is saved.
    ''' </summary>
    <Fact>
    Public Sub AFileNotInTheExpectedFormIsRefused()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            Dim plain As String = Path.Combine(Ui.Folder, "notes.tts")
            ' Plain text has neither the "TTS1" header nor the IV that MakeTts writes.
            File.WriteAllText(plain, "just some notes")
            ' Registered in the order the two refusals are expected, each matching only its own
            ' message.
            OkBox(ui, "This is not a valid file.")
            OkBox(ui, "The file is not supported.")
            Import(ui, frm, Sub(f)
                                f.txtfile.Text = plain
                                f.btnnext.PerformClick()
                                ' After the refusal the form stays on the same page, so the second
                                ' path can be tried without going back.
                                Assert.True(f.Panel1.Visible)
                                Assert.Equal(1, f.SelectedIndex)
                                ' Rightly encrypted, but no Schedules in it.
                                f.txtfile.Text = MakeTts("other.tts", "<?xml version=""1.0""?><Notes><Note><Text>hello</Text></Note></Notes>")
                                f.btnnext.PerformClick()
                                ' The second refusal leaves SelectedIndex where the first one did.
                                Assert.Equal(1, f.SelectedIndex)
                                f.BT_Close.PerformClick()
                            End Sub)
            ' Both refusals came up and nothing else; no schedule was saved and the main window is
            ' still shown.
            Assert.Equal({"This is not a valid file.", "The file is not supported."}, mBoxes)
            Assert.Equal(0L, Ui.Scalar("select count(*) from SchedulerMaster"))
            Assert.True(frm.Visible)
        End Using
    End Sub
End Class
