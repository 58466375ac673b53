Imports TripTotal

''' <summary>The seven detail grids of the main window: entry, computed figures, row commands, visit reports.</summary>
<Collection("UI")>
Public Class GridTests

    ''' <summary>Types pValue into a cell through the grid's own editing control, as the user does, and leaves the cell.</summary>
    Private Shared Sub Type(ByVal dgv As DataGridView, ByVal pRow As Integer, ByVal pColumn As String, ByVal pValue As Object)
        dgv.Focus()
        dgv.CurrentCell = dgv.Item(pColumn, pRow)
        ' BeginEdit returns False when the cell is read-only or the form cancels the edit, so the
        ' assert stops the test before anything is typed into a missing editing control.
        Assert.True(dgv.BeginEdit(True), pColumn)
        Dim ctl As Control = dgv.EditingControl
        If TypeOf ctl Is ComboBox Then
            Dim cmb = DirectCast(ctl, ComboBox)
            ' IndexOf gives -1 for a value that is not in the list. The check below asks for more
            ' than 0, so index 0 also fails. The add-new test shows that index 0 is the entry that
            ' opens the add dialog.
            cmb.SelectedIndex = cmb.Items.IndexOf(pValue)
            Assert.True(cmb.SelectedIndex > 0, pColumn & ": " & pValue)
        ElseIf TypeOf ctl Is DateTimePicker Then
            DirectCast(ctl, DateTimePicker).Value = CDate(pValue)
        Else
            ' pValue is an Object, and late binding turns it into text here. That is how numbers
            ' typed as strings, such as "250", reach the cell.
            ctl.Text = pValue
        End If
        ' EndEdit returns False when the form's validation keeps the cell in edit. The
        ' date-warning test relies on exactly that result.
        Assert.True(dgv.EndEdit(), pColumn)
    End Sub

    ''' <summary>Fills the trip name and clicks Save; then New and Previous bring the saved trip back.</summary>
    Private Shared Sub SaveAndReload(ByVal frm As frmSchedule, ByVal pName As String)
        frm.TxtSchNo.Text = pName
        frm.tsbSave.PerformClick()
        ' A disabled Save button is the sign that nothing unsaved remains after the click.
        Assert.False(frm.tsbSave.Enabled)
        ' New clears the form and Previous moves back to the stored trip. Every assertion made
        ' after this reads values loaded from the database, not ones left in the grid.
        frm.tsbNew.PerformClick()
        frm.tsbPrevious.PerformClick()
        Assert.Equal(pName, frm.TxtSchNo.Text)
    End Sub

    Private Shared Function Id(ByVal sql As String) As Long
        ' Lets a test compare against whatever id the database assigned, instead of a fixed
        ' number, for rows the fresh database already holds.
        Return CLng(Ui.Scalar(sql))
    End Function

    ''' <summary>Masters the grids choose from, as the master lists would hold them; the lists are then reloaded.</summary>
    Private Shared Sub Seed(ByVal frm As frmSchedule)
        ' USD gets id 501 and rate 1.25. The exchange and expense tests derive their numbers from
        ' these: 125 / 100 = 1.2500, and 50 / 1.25 = 40.00.
        Ui.Scalar("insert into CurrencyMaster (Curr_Id,Curr_Name,Curr_Rate,Curr_IsDefault,ModifiedBy) values(501,'USD',1.25,0,1)")
        ' Each string gives Prm_Id, the group id the grid lists filter on, the name and the
        ' description. The insert adds Prm_Editable -1 and ModifiedBy 1. Oslo and Rome sit in
        ' group 6, the same group the add-new test finds Bergen in.
        For Each r In {"601,6,'Oslo',''", "602,6,'Rome',''", "603,7,'SAS',''", "604,9,'Taxi',''",
                       "605,8,'Grand','Main Street 1'||char(157)||'555-1'", "606,10,'Single',''",
                       "607,11,'Ola','111'||char(157)||'222'||char(157)||'Acme'||char(157)||'608'", "608,12,'Acme',''"}
            Ui.Scalar("insert into ParameterMaster (Prm_Id,Prm_PrmGId,Prm_Name,Prm_Description,Prm_Editable,ModifiedBy) values(" & r & ",-1,1)")
        Next
        ' The rows were inserted straight into the database, so the lists must be filled again
        ' before the grids can offer them.
        frm.ObjCls.FillComboBox("")
    End Sub

    ''' <summary>Raises a grid's mouse event (a click on a cell) as the grid does for the user's click.</summary>
    Private Shared Sub Click(ByVal dgv As DataGridView, ByVal pEvent As String, ByVal pRow As Integer, ByVal pColumn As String)
        dgv.CurrentCell = dgv.Item(pColumn, pRow)
        ' OnCellContentClick and OnCellDoubleClick are protected, so reflection calls them. They
        ' raise the public events that the form handles. The column name is turned into its index
        ' for the event arguments. A misspelled method name makes GetMethod return Nothing, and
        ' Invoke then fails.
        GetType(DataGridView).GetMethod(pEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dgv, {New DataGridViewCellEventArgs(dgv.Columns(pColumn).Index, pRow)})
    End Sub

    ''' <summary>Ticks the row's select box as a click on it does.</summary>
    Private Shared Sub Tick(ByVal dgv As DataGridView, ByVal pRow As Integer)
        dgv.CurrentCell = dgv.Item("dgvColSelect", pRow)
        ' The pending check value is set and the cell marked dirty before the content click. That
        ' way the form's handler already sees the box as ticked when the click arrives.
        DirectCast(dgv.CurrentCell, DataGridViewCheckBoxCell).EditingCellFormattedValue = True
        dgv.NotifyCurrentCellDirty(True)
        Click(dgv, "OnCellContentClick", pRow, "dgvColSelect")
    End Sub

    <Fact>
    Public Sub AdvanceRowIsSavedAndLoadedWithItsIds()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            ' Each tab index selects the page of one grid: 0 advance, 1 exchange, 2 expense, 3
            ' flight, 4 hotel, 5 appointment, 6 visit report.
            frm.TCSchedule.SelectedIndex = 0
            Dim g = frm.DGVAdvance
            Type(g, 0, "dgvColDate", Today)
            Type(g, 0, "dgvColMode", "Advance")
            Type(g, 0, "dgvColAmount", "250")
            Type(g, 0, "dgvColCurrency", "EUR")
            Type(g, 0, "dgvColRemark", "from office")
            Assert.True(frm.tsbSave.Enabled)
            SaveAndReload(frm, "Trip A")
            ' The grid shows names, but the row is saved with the ids looked up from those names,
            ' both for the mode and the currency.
            Assert.Equal(Id("select Prm_Id from ParameterMaster where Prm_Name='Advance'"), Id("select RP_ModePrmId from RecPayDetail"))
            Assert.Equal(Id("select Curr_Id from CurrencyMaster where Curr_Name='EUR'"), Id("select RP_CurrId from RecPayDetail"))
            Assert.Equal("Advance", g.Item("dgvColMode", 0).Value)
            ' The cell's Tag holds that id as text. Appending "" turns a Nothing Tag into an empty
            ' string, so the comparison stays between strings.
            Assert.Equal(Id("select RP_ModePrmId from RecPayDetail").ToString(), g.Item("dgvColMode", 0).Tag & "")
            Assert.Equal("250.00", g.Item("dgvColAmount", 0).Value)
            Assert.Equal("EUR", g.Item("dgvColCurrency", 0).Value)
            Assert.Equal(Today, g.Item("dgvColDate", 0).Value)
            ' After reload the cash-on-hand grid holds exactly one currency row, EUR, built from
            ' the advance. Its new-row line is left out of the list.
            Assert.Equal({"EUR"}, frm.dgvCOH.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("dgvColCurrency").Value & ""))
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub ExchangeRowIsSavedWithItsCurrenciesAndRate()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            Seed(frm)
            frm.TCSchedule.SelectedIndex = 1
            Dim g = frm.dgvExchange
            Type(g, 0, "dgvColDate", Today)
            Type(g, 0, "dgvColExFrom", "EUR")
            Type(g, 0, "dgvColFrAmount", "100")
            Type(g, 0, "dgvColExTo", "USD")
            Type(g, 0, "dgvColToAmount", "125")
            ' The rate is worked out as soon as both amounts are in: 125 / 100 gives 1.2500, shown
            ' with four decimals.
            Assert.Equal("1.2500", g.Item("dgvColExRate", 0).Value)
            SaveAndReload(frm, "Trip X")
            Assert.Equal(Id("select Curr_Id from CurrencyMaster where Curr_Name='EUR'"), Id("select Ex_SCurrId from CurrExchangeDetail"))
            Assert.Equal(501L, Id("select Ex_DCurrId from CurrExchangeDetail"))
            Assert.Equal("USD", g.Item("dgvColExTo", 0).Value)
            Assert.Equal("501", g.Item("dgvColExTo", 0).Tag & "")
            Assert.Equal("125.00", g.Item("dgvColToAmount", 0).Value)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub ExpenseRowTakesItsCurrencyRateAndBaseTotal()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            Seed(frm)
            frm.TCSchedule.SelectedIndex = 2
            Dim g = frm.dgvExpense
            Type(g, 0, "dgvColDesc", "Dinner")
            Type(g, 0, "dgvColRemark", "client")
            Type(g, 0, "dgvColDate", Today)
            Type(g, 0, "dgvColCategory", "Restaurant")
            Type(g, 0, "dgvColPymtMode", "Credit Card")
            Type(g, 0, "dgvColCurrency", "USD")
            ' Choosing USD fills the row's rate 1.25 from the currency master before any amount is
            ' typed.
            Assert.Equal("1.2500", g.Item("dgvColExRate", 0).Value)
            Type(g, 0, "dgvColAmount", "50")
            ' The base amount is the amount divided by the rate: 50 / 1.25 = 40.00. With one row,
            ' the trip total equals that base.
            Assert.Equal("40.00", g.Item("dgvColBase", 0).Value)
            Assert.Equal("40.00", frm.txtTotal.Text)
            SaveAndReload(frm, "Trip E")
            Assert.Equal(501L, Id("select ExpD_CurrId from ExpenceDetail"))
            Assert.Equal(8L, Id("select ExpD_PMPrmId from ExpenceDetail"))
            Assert.Equal(10L, Id("select ExpD_CtgPrmId from ExpenceDetail"))
            ' The rate is stored with the row, not looked up again from the currency master.
            Assert.Equal(1.25, CDbl(Ui.Scalar("select ExpD_CurrRate from ExpenceDetail")))
            Assert.Equal("Credit Card", g.Item("dgvColPymtMode", 0).Value)
            Assert.Equal("40.00", g.Item("dgvColBase", 0).Value)
            Assert.Equal("40.00", frm.txtTotal.Text)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub CashExpenseIsTakenFromCashOnHand()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            frm.TCSchedule.SelectedIndex = 0
            Type(frm.DGVAdvance, 0, "dgvColDate", Today)
            Type(frm.DGVAdvance, 0, "dgvColMode", "Advance")
            Type(frm.DGVAdvance, 0, "dgvColCurrency", "EUR")
            Type(frm.DGVAdvance, 0, "dgvColAmount", "200")
            ' An advance of 200 EUR opens a cash-on-hand balance of 200.00 in that currency.
            Assert.Equal("200.00", frm.dgvCOH.Item("dgvColTotal", 0).Value)
            frm.TCSchedule.SelectedIndex = 2
            Dim g = frm.dgvExpense
            Type(g, 0, "dgvColDesc", "Taxi")
            Type(g, 0, "dgvColDate", Today)
            Type(g, 0, "dgvColCategory", "Transport")
            Type(g, 0, "dgvColPymtMode", "Cash")
            Type(g, 0, "dgvColCurrency", "EUR")
            Type(g, 0, "dgvColAmount", "50")
            Assert.Equal("EUR", frm.dgvCOH.Item("dgvColCurrency", 0).Value)
            ' A cash expense of 50 EUR lowers the balance to 150.00.
            Assert.Equal("150.00", frm.dgvCOH.Item("dgvColTotal", 0).Value)
            Type(g, 0, "dgvColAmount", "80")
            ' Changing the amount to 80 gives 120.00, not 70.00. The old 50 is returned before the
            ' new amount is taken.
            Assert.Equal("120.00", frm.dgvCOH.Item("dgvColTotal", 0).Value)
            ' Delete on the amount gives the cash back.
            g.CurrentCell = g.Item("dgvColAmount", 0)
            ' Delete is raised through the protected OnKeyDown, as a key press would reach the
            ' grid. The amount cell is cleared, and the balance goes back to 200.00.
            GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {New KeyEventArgs(Keys.Delete)})
            Assert.Null(g.Item("dgvColAmount", 0).Value)
            Assert.Equal("200.00", frm.dgvCOH.Item("dgvColTotal", 0).Value)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub FlightRowIsSavedAndLoadedWithItsIds()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            Seed(frm)
            frm.TCSchedule.SelectedIndex = 3
            Dim g = frm.dgvFlight
            Type(g, 0, "dgvColFrom", "Oslo")
            Dim toCell As Object = g.Item("dgvColTo", 0)
            ' The To list leaves out the city already picked in From. The cell is typed As Object
            ' so that Items can be reached through late binding.
            Assert.Equal(-1, toCell.Items.IndexOf("Oslo"))
            Type(g, 0, "dgvColTo", "Rome")
            Type(g, 0, "dgvColAirLine", "SAS")
            Type(g, 0, "dgvColPNRNo", "PNR9")
            ' The departure and arrival values carry hours, and the reload check shows the stored
            ' time survives.
            Type(g, 0, "dgvColDepDate", Today.AddHours(9))
            Type(g, 0, "dgvColArrDate", Today.AddHours(12))
            Type(g, 0, "dgvColDOM", "Taxi")
            SaveAndReload(frm, "Trip F")
            Assert.Equal(601L, Id("select SchF_FromId from FlightDetail"))
            Assert.Equal(602L, Id("select SchF_ToId from FlightDetail"))
            Assert.Equal(603L, Id("select SchF_AirlineId from FlightDetail"))
            Assert.Equal("Rome", g.Item("dgvColTo", 0).Value)
            Assert.Equal("603", g.Item("dgvColAirLine", 0).Tag & "")
            Assert.Equal(Today.AddHours(9), g.Item("dgvColDepDate", 0).Value)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub HotelRowTakesTheHotelsAddressAndIsSaved()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            Seed(frm)
            ' The trip end is moved two days ahead so the check-out date lies within the trip.
            ' Otherwise the date warning would block the edit, as the date-warning test shows.
            frm.DTPSchTo.Value = Today.AddDays(2)
            frm.TCSchedule.SelectedIndex = 4
            Dim g = frm.dgvHotel
            Type(g, 0, "dgvColName", "Grand")
            ' Picking the hotel splits its description at the separator into the address and phone
            ' cells.
            Assert.Equal("Main Street 1", g.Item("dgvColAdd", 0).Value)
            Assert.Equal("555-1", g.Item("dgvColTelNo", 0).Value)
            Type(g, 0, "dgvColRoomType", "Single")
            Type(g, 0, "dgvColCheckIn", Today)
            Type(g, 0, "dgvColCheckOut", Today.AddDays(2))
            Type(g, 0, "dgvColRate", "90")
            SaveAndReload(frm, "Trip H")
            Assert.Equal(605L, Id("select SchH_HotelId from HotelDetail"))
            Assert.Equal(606L, Id("select SchH_RTypeId from HotelDetail"))
            Assert.Equal("Main Street 1", Ui.Scalar("select SchH_Address from HotelDetail"))
            Assert.Equal("Grand", g.Item("dgvColName", 0).Value)
            Assert.Equal("606", g.Item("dgvColRoomType", 0).Tag & "")
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub AppointmentIsLinkedToTheVisitReportItsButtonMakes()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            Seed(frm)
            frm.TCSchedule.SelectedIndex = 5
            Dim g = frm.dgvAppointment
            Type(g, 0, "dgvColDate", Today.AddHours(10))
            Type(g, 0, "dgvColLocation", "Oslo")
            Type(g, 0, "dgvColMeetingWith", "Ola")
            Assert.Equal("111", g.Item("dgvColTelNo", 0).Value)
            Assert.Equal("Acme", g.Item("dgvColCompany", 0).Value)
            Type(g, 0, "dgvColSubject", "Prices")
            ' The answer for the visit report form is registered before the click that shows it,
            ' so it is ready when the form opens.
            ui.Answer(Of frmVisitReport)(Sub(f)
                                             f.TxtSynopsis.Text = "Agreed"
                                             f.OK_Button.PerformClick()
                                         End Sub)
            Click(g, "OnCellContentClick", 0, "dgvColButton")
            ' The button adds a visit report row holding the synopsis typed in the form. It also
            ' copies the appointment's location and company into that row.
            Assert.Equal("Agreed", frm.dgvVReport.Item("dgvColSynopsis", 0).Value)
            Assert.Equal("Oslo", frm.dgvVReport.Item("dgvColLocation", 0).Value)
            Assert.Equal("Acme", frm.dgvVReport.Item("dgvColCompany", 0).Value)
            SaveAndReload(frm, "Trip P")
            Assert.Equal(607L, Id("select SchA_MWithId from AppointmentDetail"))
            Assert.Equal(608L, Id("select SchA_CompNameId from AppointmentDetail"))
            ' The saved appointment points at the visit report row that was saved together with
            ' it.
            Assert.Equal(Id("select SchV_Id from VisitReport where SchV_Synopsis='Agreed'"), Id("select SchA_SchVid from AppointmentDetail"))
            Assert.Equal("Ola", g.Item("dgvColMeetingWith", 0).Value)
            Assert.Equal("0", g.Item("dgvColButton", 0).Tag & "")
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub VisitReportRowIsSavedAndItsButtonOpensIt()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            Seed(frm)
            frm.TCSchedule.SelectedIndex = 6
            Dim g = frm.dgvVReport
            Type(g, 0, "dgvColLocation", "Rome")
            Type(g, 0, "dgvColDate", Today.AddHours(15))
            Type(g, 0, "dgvColCompany", "Acme")
            Type(g, 0, "dgvColSubject", "Launch")
            SaveAndReload(frm, "Trip V")
            Assert.Equal(602L, Id("select SchV_LocationId from VisitReport"))
            Assert.Equal(608L, Id("select SchV_CustomerId from VisitReport"))
            Dim seen As String = ""
            ui.Answer(Of frmVisitReport)(Sub(f)
                                             ' seen records what the form showed on opening,
                                             ' proving the row's company and subject were handed
                                             ' to it.
                                             seen = f.CmbCompany.Text & "/" & f.TxtSubject.Text
                                             f.TxtConclusion.Text = "Go"
                                             f.OK_Button.PerformClick()
                                         End Sub)
            Click(g, "OnCellContentClick", 0, "dgvColButton")
            Assert.Equal("Acme/Launch", seen)
            Assert.Equal("Go", g.Item("dgvColConclusion", 0).Value)
            ' Changing the conclusion after the save counts as an unsaved change again.
            Assert.True(frm.tsbSave.Enabled)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub DateOutsideTheTripIsWarnedOf()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            frm.TCSchedule.SelectedIndex = 4
            Dim g = frm.dgvHotel
            g.Focus()
            g.CurrentCell = g.Item("dgvColCheckIn", 0)
            g.BeginEdit(True)
            ' Five days ahead lies outside the trip here, because this test leaves the trip dates
            ' unchanged.
            DirectCast(g.EditingControl, DateTimePicker).Value = Today.AddDays(5)
            ' Answering No to the warning keeps the bad date from being accepted. EndEdit then
            ' returns False and the cell stays in edit.
            ui.Click("No", "Hotel date is not within the schedule period")
            Assert.False(g.EndEdit())
            Assert.Single(ui.Seen, Function(s) s.Contains("Hotel date is not within"))
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub CopyPasteAndDeleteRowFromTheEditMenu()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            frm.TCSchedule.SelectedIndex = 0
            Dim g = frm.DGVAdvance
            Type(g, 0, "dgvColDate", Today)
            Type(g, 0, "dgvColMode", "Advance")
            Type(g, 0, "dgvColAmount", "250")
            Type(g, 0, "dgvColCurrency", "EUR")
            ' A double click on the row-number cell selects the row that Copy then takes.
            Click(g, "OnCellDoubleClick", 0, "dgvColsno")
            frm.TsmCopy.PerformClick()
            frm.TsmPaste.PerformClick()
            ' The count of three is two data rows plus the grid's new-row line.
            Assert.Equal(3, g.Rows.Count)
            SaveAndReload(frm, "Trip C")
            Assert.Equal(2L, Id("select count(*) from RecPayDetail where RP_CurrId=(select Curr_Id from CurrencyMaster where Curr_Name='EUR')"))
            ' The tick box of the second row.
            Tick(g, 1)
            ' Deleting a ticked row asks for confirmation, answered Yes here. Cut, below, shows no
            ' such prompt.
            ui.Click("Yes", "delete")
            frm.TsmDeleteRow.PerformClick()
            Assert.Equal(2, g.Rows.Count)
            frm.tsbSave.PerformClick()
            ' The second save removes the deleted row from the database too, leaving one row.
            Assert.Equal(1L, Id("select count(*) from RecPayDetail"))
            ' Cut and Paste put the row back whole, with no warning, and it is saved once.
            Tick(g, 0)
            frm.TsmCut.PerformClick()
            Assert.Equal(1, g.Rows.Count)
            frm.TsmPaste.PerformClick()
            Assert.Equal(250.0, CDbl(g.Item("dgvColAmount", 0).Value))
            frm.tsbSave.PerformClick()
            Assert.Equal(250.0, CDbl(Ui.Scalar("select RP_Amount from RecPayDetail")))
            ' The row cut and pasted back is saved once, not as an extra copy next to the
            ' original.
            Assert.Equal(1L, Id("select count(*) from RecPayDetail"))
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub AddNewInAGridListAddsTheEntryAndChoosesIt()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            frm.TCSchedule.SelectedIndex = 3
            Dim g = frm.dgvFlight
            g.Focus()
            g.CurrentCell = g.Item("dgvColFrom", 0)
            g.BeginEdit(True)
            Dim cmb = DirectCast(g.EditingControl, ComboBox)
            ui.Answer(Of DEntryMaster)(Sub(f)
                                           f.TxtName.Text = "Bergen"
                                           f.OK_Button.PerformClick()
                                       End Sub)
            ' The list is dropped and "<Add New>" picked.
            GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(cmb, {EventArgs.Empty})
            cmb.SelectedIndex = 0
            ' The new name is stored in group 6, the group the From list draws on, and the cell
            ' takes its name and id.
            Dim newId = Id("select Prm_Id from ParameterMaster where Prm_Name='Bergen' and Prm_PrmGId=6")
            Assert.Equal("Bergen", g.Item("dgvColFrom", 0).Value)
            Assert.Equal(newId.ToString(), g.Item("dgvColFrom", 0).Tag & "")
            Dim fromColumn As Object = g.Columns("dgvColFrom")
            ' The column's shared list now holds Bergen past the add entry, so every row of the
            ' grid can pick it.
            Assert.True(fromColumn.Items.IndexOf("Bergen") > 0)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub AmountCellsTakeOnlyNumbers()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            frm.TCSchedule.SelectedIndex = 0
            Dim g = frm.DGVAdvance
            Dim press = Function(pColumn As String, pKey As Char) As Boolean
                            g.Focus()
                            g.CurrentCell = g.Item(pColumn, 0)
                            g.BeginEdit(True)
                            Dim e As New KeyPressEventArgs(pKey)
                            ' OnKeyPress is raised on the editing control, which fires the
                            ' KeyPress event the form handles. A handled event means the key was
                            ' refused.
                            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g.EditingControl, {e})
                            ' Cancelling and ending the edit leaves nothing typed behind, so each
                            ' call starts from an unedited cell.
                            g.CancelEdit()
                            g.EndEdit()
                            Return e.Handled
                        End Function
            ' A letter is refused in the amount column, a digit is accepted there, and a letter is
            ' accepted in the remark column.
            Assert.True(press("dgvColAmount", "x"c))
            Assert.False(press("dgvColAmount", "7"c))
            Assert.False(press("dgvColRemark", "x"c))
            Assert.False(ui.TimedOut)
        End Using
    End Sub

End Class
