Imports System.Globalization
Imports System.Reflection

''' <summary>The Report and Print drop-downs: each report's viewer gets the loaded trip's rows.</summary>
<Collection("UI")>
Public Class ReportTests

    ''' <summary>Runs SQL through the program's own connection (its Jet stand-in); ? takes pValues in order.</summary>
    Private Shared Sub Exec(ByVal sql As String, ParamArray pValues() As Object)
        ' Reusing the program's own connection puts these rows in the same database the forms
        ' read. The command is created by type name from the connection's assembly and held as
        ' Object, so the member calls below are late-bound.
        Dim conn As Object = TripTotal.ModCommon.AccessConn
        Dim cmd As Object = conn.GetType().Assembly.CreateInstance("System.Data.OleDb.OleDbCommand")
        cmd.Connection = conn
        cmd.CommandText = sql
        ' OleDb parameters are positional: the "?" name is ignored, and each value binds to the
        ' next placeholder in pValues order. The count must match the placeholders in the SQL.
        For Each v In pValues
            cmd.Parameters.AddWithValue("?", v)
        Next
        cmd.ExecuteNonQuery()
    End Sub

    Private Shared Sub Prm(ByVal id As Integer, ByVal group As Integer, ByVal name As String)
        ' -1 is how Access stores True in a Yes/No column. The same value is checked as
        ' Emp_IsDefault=-1 elsewhere.
        Exec("insert into ParameterMaster (Prm_Id,Prm_PrmGId,Prm_Name,Prm_Editable) values (?,?,?,-1)", id, group, name)
    End Sub

    ''' <summary>
    ''' Trip 1 "Delhi visit" (base EUR, id 1) with USD (id 2), and when pRows its rows in every
    ''' detail table, loaded with the Previous button as the program loads a trip.
    ''' </summary>
    Private Shared Function LoadTrip(ByVal ui As Ui, Optional ByVal pRows As Boolean = True) As TripTotal.frmSchedule
        ' Each test starts from a fresh install, so trip id 1, currency id 2 and the Prm ids 100
        ' to 107 are free.
        Dim frm = StartTests.StartFresh(ui)
        ' The cross join yields one row only while exactly one employee and one currency are
        ' marked default, as first-run setup leaves them. So the trip's base currency is the one
        ' typed at setup.
        Exec("insert into SchedulerMaster (Sch_Id,Sch_Name,Sch_From,Sch_To,Sch_EmpId,Sch_Narration,Sch_BCurrId) select 1,?,?,?,Emp_Id,'',Curr_Id from EmployeeMaster, CurrencyMaster where Emp_IsDefault=True and Curr_IsDefault=True",
             "Delhi visit", #3/1/2026#, #3/10/2026#)
        ' With pRows False only the trip header exists, which the empty-report test relies on.
        If pRows Then
            Exec("insert into CurrencyMaster (Curr_Id,Curr_Name,Curr_Rate,Curr_IsDefault) values (2,'USD',1,0)")
            ' These ids are what the flight, hotel, appointment and visit rows below point at. The
            ' report tests expect these names back in place of the ids.
            Prm(100, 6, "Delhi") : Prm(101, 6, "Mumbai") : Prm(102, 7, "IndiGo") : Prm(103, 9, "Taxi")
            Prm(104, 8, "Taj") : Prm(105, 10, "Suite") : Prm(106, 11, "R. Mehta") : Prm(107, 12, "Mehta & Co")
            ' Advances: 250.5 EUR on 2 March, 100 USD on 3 March.
            Exec("insert into RecPayDetail (RP_Id,RP_SchId,RP_Date,RP_ModePrmId,RP_Amount,RP_CurrId,RP_CurrRate,RP_Remarks) values (1,1,?,15,250.5,1,1,'office')", #3/2/2026#)
            ' This advance is in currency 2, which is why the advance report's second row names
            ' USD.
            Exec("insert into RecPayDetail (RP_Id,RP_SchId,RP_Date,RP_ModePrmId,RP_Amount,RP_CurrId,RP_CurrRate,RP_Remarks) values (2,1,?,15,100,2,1,'bank')", #3/3/2026#)
            ' 100 USD exchanged for 92 EUR.
            Exec("insert into CurrExchangeDetail (Ex_Id,Ex_SchId,Ex_Date,Ex_SCurrId,Ex_SAmt,Ex_DCurrId,Ex_DAmt,Ex_Remarks) values (1,1,?,2,100,1,92,'airport')", #3/4/2026#)
            ' Expenses: taxi 40 EUR cash (Transport), dinner 60 USD at 1.25 by credit card (Restaurant).
            Exec("insert into ExpenceDetail (ExpD_id,ExpD_SchId,ExpD_ExpDate,ExpD_Description,ExpD_Remarks,ExpD_PMPrmId,ExpD_CurrId,ExpD_CurrRate,ExpD_Amount,ExpD_CtgPrmId) values (1,1,?,'Taxi','airport',7,1,1,40,11)", #3/5/2026#)
            ' The rate 1.25 is used by the expense report to turn this 60 into 48 base units.
            Exec("insert into ExpenceDetail (ExpD_id,ExpD_SchId,ExpD_ExpDate,ExpD_Description,ExpD_Remarks,ExpD_PMPrmId,ExpD_CurrId,ExpD_CurrRate,ExpD_Amount,ExpD_CtgPrmId) values (2,1,?,'Dinner','client',8,2,1.25,60,10)", #3/6/2026#)
            ' Departure and arrival carry times, so the flight report's date-and-time formatting
            ' is exercised. Id 103 fills both mode columns.
            Exec("insert into FlightDetail (SchF_Id,SchF_Schid,SchF_FromId,SchF_ToId,SchF_AirlineId,SchF_PNRNo,SchF_FlightNo,SchF_SeatNo,SchF_Departure,SchF_Arrival,SchF_DOMId,SchF_POMId) values (1,1,100,101,102,'PNR1','6E 201','12A',?,?,103,103)", #3/2/2026 9:30:00 AM#, #3/2/2026 11:45:00 AM#)
            Exec("insert into HotelDetail (SchH_Id,SchH_Schid,SchH_HotelId,SchH_Address,SchH_TelNo,SchH_CommId,SchH_RTypeId,SchH_CheckIn,SchH_CheckOut,SchH_Rate) values (1,1,104,'Apollo Bunder','022 1','C-9',105,?,?,'120')", #3/2/2026#, #3/5/2026#)
            Exec("insert into AppointmentDetail (SchA_Id,SchA_Schid,SchA_Date,SchA_LocationId,SchA_MwithId,SchA_PTelNo1,SchA_PTelNo2,SchA_CompNameId,SchA_Comment) values (1,1,?,101,106,'555 1','555 2',107,'pricing')", #3/3/2026 3:00:00 PM#)
            Exec("insert into VisitReport (SchV_Id,SchV_SchId,SchV_LocationId,SchV_Date,SchV_CustomerId,SchV_Subject,SchV_Conclusion) values (1,1,101,?,107,'pricing','agreed')", #3/3/2026 4:00:00 PM#)
        End If
        ' From the blank form, Previous loads the only trip. The assert confirms it is loaded
        ' before any report item is clicked.
        frm.tsbPrevious.PerformClick()
        Assert.Equal("Delhi visit", frm.TxtSchNo.Text)
        Return frm
    End Function

    ''' <summary>Clicks a drop-down item and returns the viewer's data sources by name; pText gets what it shows.</summary>
    Private Shared Function Report(ByVal ui As Ui, ByVal item As ToolStripItem, Optional ByRef pText As String = Nothing) As Dictionary(Of String, DataTable)
        ' The handler registered with ui.Answer runs once the viewer form opens. It copies each
        ' data source by name, builds shown, then closes the viewer so the click can finish.
        Dim sources As New Dictionary(Of String, DataTable)
        Dim shown As String = Nothing
        ui.Answer(Of TripTotal.frmReportView)(Sub(v)
                                                  For Each s In v.RptViewer.LocalReport.DataSources
                                                      sources(s.Name) = s.Value
                                                  Next
                                                  ' The viewer's first child control shows text
                                                  ' listing what it was given. The tests search it for
                                                  ' the report file name, field values and parameter
                                                  ' settings.
                                                  shown = v.Text & vbLf & v.RptViewer.Controls(0).Text
                                                  v.Close()
                                              End Sub)
        item.PerformClick()
        ' PerformClick can return before the handler has run, so this waits for shown to be set. A
        ' non-null value is the only signal that the viewer was seen.
        ui.WaitFor(Function() shown IsNot Nothing)
        pText = shown
        Return sources
    End Function

    Private Shared Function D(ByVal value As Date, Optional ByVal withTime As Boolean = False) As String
        Dim f = CultureInfo.CurrentCulture.DateTimeFormat
        ' Report tables carry dates as text in the current culture's short date pattern, plus the
        ' short time pattern when withTime is set. Building the expected value the same way keeps
        ' the asserts culture-independent.
        Return value.ToString(f.ShortDatePattern & If(withTime, " " & f.ShortTimePattern, ""))
    End Function

    <Fact>
    Public Sub AdvanceReportShowsTheTripsAdvances()
        Using ui As New Ui
            Dim frm = LoadTrip(ui)
            Dim text As String = Nothing
            Dim src = Report(ui, frm.tsbmPAdvance, text)
            Dim adv = src("DataDataSet_Advance")
            Assert.Equal(2, adv.Rows.Count)
            ' Row 0 is the first advance, which has both the earlier date and the lower id.
            Assert.Equal(D(#3/2/2026#), adv.Rows(0)("RP_Date"))
            Assert.Equal("Advance", adv.Rows(0)("TransMode"))
            Assert.Equal(250.5, CDbl(adv.Rows(0)("RP_Amount")))
            Assert.Equal("USD", adv.Rows(1)("AdvCurrName"))
            ' A second data source carries the trip header next to the detail rows.
            Assert.Equal("Delhi visit", src("DataDataSet_SceduleMaster").Rows(0)("Sch_Name"))
            ' The viewer shows what it was given.
            Assert.Contains("rptAdvance.rdlc", text)
            ' Values from the second advance's row show up in the viewer's text, not just in the
            ' data table.
            Assert.Contains("RP_Remarks=bank", text)
        End Using
    End Sub

    <Fact>
    Public Sub ExchangeReportShowsTheRate()
        Using ui As New Ui
            Dim frm = LoadTrip(ui)
            Dim ex = Report(ui, frm.tsbmRExchangeCurrenncy)("DataDataSet_ExchangeDetail")
            Assert.Equal(1, ex.Rows.Count)
            Assert.Equal(D(#3/4/2026#), ex.Rows(0)("Ex_Date"))
            Assert.Equal("USD", ex.Rows(0)("SCurrName"))
            Assert.Equal("EUR", ex.Rows(0)("DCurrName"))
            ' Ex_Rate is text: 92 received for 100 given is 0.92, formatted with four decimals in
            ' the current culture.
            Assert.Equal(0.92.ToString("#,#0.0000"), ex.Rows(0)("Ex_Rate"))
        End Using
    End Sub

    <Fact>
    Public Sub ExpenseReportPutsEachAmountUnderItsCategory()
        Using ui As New Ui
            Dim frm = LoadTrip(ui)
            Dim text As String = Nothing
            Dim src = Report(ui, frm.tsbmPExpenses, text)
            Dim exp = src("DataDataSet_expqry")
            Assert.Equal(2, exp.Rows.Count)
            ' "Hide unused categories" is ticked: the columns are Restaurant and Transport.
            Assert.Equal(D(#3/5/2026#), exp.Rows(0)("ExpD_ExpDate"))
            ' Each expense lands in exactly one category column with the other at 0. The taxi's 40
            ' EUR sits in column 2.
            Assert.Equal(40.0, CDbl(exp.Rows(0)("Ctg2Amount")))
            Assert.Equal(0.0, CDbl(exp.Rows(0)("Ctg1Amount")))
            ' The dinner's 60 USD at rate 1.25 is divided into base currency: 60 / 1.25 = 48. With
            ' one non-zero column, TotalAmount equals that column.
            Assert.Equal(48.0, CDbl(exp.Rows(1)("Ctg1Amount")))
            Assert.Equal(48.0, CDbl(exp.Rows(1)("TotalAmount")))
            Assert.Equal("USD", exp.Rows(1)("TransCurrName"))
            Dim cur = src("DataDataSet_CurrencyList")
            ' Expenses use two currencies but only one row comes back. It pairs "1.00 EUR" with
            ' the USD rate.
            Assert.Equal(1, cur.Rows.Count)
            Assert.Equal("1.00 EUR", cur.Rows(0)("BaseCurrency"))
            Assert.Equal(1.25.ToString("#0.0000"), cur.Rows(0)("ExpD_CurrRate"))
            ' The two expenses use different payment modes, giving one summary row each.
            Assert.Equal(2, src("DataDataSet_PaymentModeSummary").Rows.Count)
            ' The category count parameter matches the two columns left after unused ones are
            ' hidden.
            Assert.Contains("PrmCtgCount = 2", text)
            Assert.Contains("PrmCtg2Caption = Transport", text)
            Assert.Contains("PrmShowSummary = True", text)
        End Using
    End Sub

    ''' <summary>With ten categories each amount is under one column and every parameter is set.</summary>
    <Fact>
    Public Sub ExpenseReportWithTenCategories()
        Using ui As New Ui
            Dim frm = LoadTrip(ui)
            ' The five seeded categories and five more, each with one 10 EUR expense.
            Dim ids As New List(Of Integer) From {9, 10, 11, 12, 13}
            For i = 1 To 5
                Prm(200 + i, 4, "Extra " & i)
                ids.Add(200 + i)
            Next
            For i = 0 To 9
                ' Expense ids start at 10 so they don't clash with ids 1 and 2 from LoadTrip.
                ' ids(i) gives each of the ten categories one 10 EUR expense.
                Exec("insert into ExpenceDetail (ExpD_id,ExpD_SchId,ExpD_ExpDate,ExpD_Description,ExpD_Remarks,ExpD_PMPrmId,ExpD_CurrId,ExpD_CurrRate,ExpD_Amount,ExpD_CtgPrmId) values (?,1,?,'Item','x',7,1,1,10,?)", 10 + i, #3/7/2026#, ids(i))
            Next
            ' Every category becomes a column.
            frm.ChkHide.Checked = False
            Dim text As String = Nothing
            Dim exp = Report(ui, frm.tsbmPExpenses, text)("DataDataSet_expqry")
            ' There are ten new expenses plus the two LoadTrip wrote.
            Assert.Equal(12, exp.Rows.Count)
            For Each r As DataRow In exp.Rows
                ' For every row the ten category columns must add up to TotalAmount. For example,
                ' the dinner row gives 48 in one column and 0 in the other nine.
                Assert.Equal(CDbl(r("TotalAmount")), Enumerable.Range(1, 10).Sum(Function(n) CDbl(r("Ctg" & n & "Amount"))))
            Next
            Assert.Contains("PrmCtgCount = 10", text)
            ' Only checks that the ninth caption parameter is set.
            Assert.Contains("PrmCtg9Caption = ", text)
            ' The tenth column's caption is Others, not a category name.
            Assert.Contains("PrmCtg10Caption = Others", text)
            Assert.Contains("PrmShowSummary = True", text)
        End Using
    End Sub

    <Fact>
    Public Sub FlightReportShowsDatesAndTimes()
        Using ui As New Ui
            Dim frm = LoadTrip(ui)
            Dim fl = Report(ui, frm.tsbmPFlight)("DataDataSet_FlightDetail")
            Assert.Equal(1, fl.Rows.Count)
            Assert.Equal("Delhi", fl.Rows(0)("Origin"))
            Assert.Equal("Mumbai", fl.Rows(0)("Destination"))
            Assert.Equal("IndiGo", fl.Rows(0)("AirLine"))
            ' Flight times keep their time part; check-in and check-out in the hotel report are
            ' compared as dates only.
            Assert.Equal(D(#3/2/2026 9:30:00 AM#, True), fl.Rows(0)("SchF_Departure"))
            Assert.Equal(D(#3/2/2026 11:45:00 AM#, True), fl.Rows(0)("SchF_Arrival"))
            Assert.Equal("Taxi", fl.Rows(0)("POM"))
        End Using
    End Sub

    <Fact>
    Public Sub HotelReportShowsTheStay()
        Using ui As New Ui
            Dim frm = LoadTrip(ui)
            Dim ho = Report(ui, frm.tsbmRHotel)("DataDataSet_HotelDetail")
            Assert.Equal(1, ho.Rows.Count)
            Assert.Equal("Taj", ho.Rows(0)("HotelName"))
            Assert.Equal("Suite", ho.Rows(0)("RoomType"))
            Assert.Equal(D(#3/2/2026#), ho.Rows(0)("SchH_CheckIn"))
            Assert.Equal(D(#3/5/2026#), ho.Rows(0)("SchH_CheckOut"))
        End Using
    End Sub

    <Fact>
    Public Sub AppointmentReportShowsTheMeeting()
        Using ui As New Ui
            Dim frm = LoadTrip(ui)
            Dim ap = Report(ui, frm.tsbmPAppointments)("DataDataSet_AppointmentDetail")
            Assert.Equal(1, ap.Rows.Count)
            Assert.Equal("Mumbai", ap.Rows(0)("Location"))
            Assert.Equal(D(#3/3/2026 3:00:00 PM#, True), ap.Rows(0)("SchA_Date"))
            Assert.Equal("R. Mehta", ap.Rows(0)("MeetingWith"))
            Assert.Equal("Mehta & Co", ap.Rows(0)("CompanyName"))
        End Using
    End Sub

    <Fact>
    Public Sub VisitReportShowsTheVisit()
        Using ui As New Ui
            Dim frm = LoadTrip(ui)
            Dim vr = Report(ui, frm.tsbmPVisitReport)("DataDataSet_VisitReport")
            Assert.Equal(1, vr.Rows.Count)
            Assert.Equal(D(#3/3/2026 4:00:00 PM#, True), vr.Rows(0)("SchV_Date"))
            Assert.Equal("Mehta & Co", vr.Rows(0)("Company"))
            Assert.Equal("agreed", vr.Rows(0)("SchV_Conclusion"))
            ' The employee name comes from the trip's employee, the default one typed at first-run
            ' setup.
            Assert.Equal("Asha Rao", vr.Rows(0)("EmpName"))
        End Using
    End Sub

    <Fact>
    Public Sub BalanceSummaryNetsEachCurrency()
        Using ui As New Ui
            Dim frm = LoadTrip(ui)
            Dim src = Report(ui, frm.tsbmRBalanceSummary)
            Dim bs = src("DataDataSet_BalanceSummary")
            ' Advances per mode and currency, both sides of the exchange, and the expenses.
            Assert.Equal(6, bs.Rows.Count)
            Dim net = Function(curr As String) bs.Rows.Cast(Of DataRow)().Where(Function(r) r("Curr_Name") = curr).Sum(Function(r) CDbl(r("RP_Amount")))
            ' Amounts stay in each row's own currency. Exchange outflows and expenses count as
            ' negative: EUR nets 250.5 + 92 - 40 = 302.5, and USD nets 100 - 100 - 60 = -60.
            Assert.Equal(250.5 + 92 - 40, net("EUR"))
            Assert.Equal(100 - 100 - 60, net("USD"))
            ' Single() fails unless exactly one USD row has RecType 4. That row is the dinner,
            ' whose mode name appears in upper case.
            Assert.Equal("CREDIT CARD", bs.Rows.Cast(Of DataRow)().Single(Function(r) CInt(r("RecType")) = 4 AndAlso r("Curr_Name") = "USD")("Payment_Mode"))
            Dim credit = src("DataDataSet_BalanceSummaryCredit")
            Assert.Equal(1, credit.Rows.Count)
            ' The credit-card dinner appears here as -60, unconverted.
            Assert.Equal(-60.0, CDbl(credit.Rows(0)("CRP_Amount")))
        End Using
    End Sub

    ''' <summary>
    ''' Fills the grid's loaded rows with the program's own GetCellData_*, which its RowStateChanged
    ''' handler runs when a row is first displayed (Mono's grid does not report that state).
    ''' </summary>
    Private Shared Sub Shown(ByVal grid As DataGridView, ByVal fill As Action(Of Integer))
        For r = 0 To grid.Rows.Count - 1
            ' Column 1 still Nothing means the row was never filled, so calling this twice refills
            ' nothing. The new-row placeholder is skipped.
            If Not grid.Rows(r).IsNewRow AndAlso grid(1, r).Value Is Nothing Then fill(r)
        Next
    End Sub

    ''' <summary>Ticks the row's box as a click on it does.</summary>
    Private Shared Sub Tick(ByVal grid As DataGridView, ByVal row As Integer)
        ' The current cell is set first so the handler finds this row current, as after a real
        ' click.
        grid.CurrentCell = grid("dgvColSelect", row)
        ' OnCellContentClick is protected, so reflection calls it. That raises CellContentClick
        ' with the checkbox column's index.
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, row)})
    End Sub

    <Fact>
    Public Sub ReportOfTickedRowsOnly()
        Using ui As New Ui
            Dim frm = LoadTrip(ui)
            ' The expense tab is brought up before its grid's cells are filled and a row ticked.
            frm.TCSchedule.SelectedIndex = 2
            Shown(frm.dgvExpense, AddressOf frm.ObjCls.GetCellData_Expense)
            ' Row 1 is the dinner. Once a row is ticked, the report gets only ticked rows, which
            ' Single() checks.
            Tick(frm.dgvExpense, 1)
            Dim src = Report(ui, frm.tsbmPExpenses)
            Assert.Equal("Dinner", src("DataDataSet_expqry").Rows.Cast(Of DataRow).Single()("ExpD_Description"))
            frm.TCSchedule.SelectedIndex = 0
            Shown(frm.dgvAdvance, AddressOf frm.ObjCls.GetCellData_Advance)
            Tick(frm.dgvAdvance, 0)
            Assert.Equal("office", Report(ui, frm.tsbmRAdvance)("DataDataSet_Advance").Rows.Cast(Of DataRow).Single()("RP_Remarks"))
        End Using
    End Sub

    <Fact>
    Public Sub TripWithNoRowsSaysSo()
        Using ui As New Ui
            ' Without detail rows, each item shows a message box instead of a viewer.
            Dim frm = LoadTrip(ui, False)
            For Each item In {frm.tsbmPFlight, frm.tsbmPExpenses, frm.tsbmRBalanceSummary}
                Dim said As String = Nothing
                ui.Answer(Of Form)(Sub(f)
                                       ' The box is matched by its form type's name, and its text
                                       ' is read from a private field through reflection. Clicking
                                       ' OK lets PerformClick return.
                                       said = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                                       Ui.FindButton(f, "OK").PerformClick()
                                   End Sub, Function(f) f.GetType().Name = "MessageBoxForm")
                item.PerformClick()
                Assert.Equal("Report cannot be displayed as no records exist.", said)
            Next
        End Using
    End Sub
End Class
