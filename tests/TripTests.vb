''' <summary>The trip record: new, save, copy as, delete, browse, find, exit, and the header.</summary>
<Collection("UI")>
Public Class TripTests

    ''' <summary>Types a trip's header with one customer and saves it with the toolbar.</summary>
    Public Shared Sub SaveTrip(ByVal frm As TripTotal.frmSchedule, ByVal pName As String, Optional ByVal pCustomer As String = "Acme")
        frm.TxtSchNo.Text = pName
        frm.TxtNarration.Text = "Stand B12"
        ' Row 0 of the customer grid takes the single customer, stored in CustomerList on save.
        frm.dgvCustomer.Item("dgvColName", 0).Value = pCustomer
        frm.tsbSave.PerformClick()
    End Sub

    Private Shared Function Count(ByVal pWhere As String) As Long
        ' pWhere is pasted after "from", so it carries the table name plus any join or where
        ' clause.
        Return Ui.Scalar("select count(*) from " & pWhere)
    End Function

    <Fact>
    Public Sub SaveWritesTheTripItsCustomersAndTheToolbarFollows()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            frm.DTPSchFrom.Value = New Date(2026, 3, 2)
            frm.DTPSchTo.Value = New Date(2026, 3, 6)
            SaveTrip(frm, "Berlin fair")
            Assert.Equal(1L, Count("SchedulerMaster where Sch_Name='Berlin fair' and Sch_Narration='Stand B12'"))
            Assert.Equal(1L, Count("CustomerList where ScC_CustName='Acme'"))
            ' Only the date part is compared; the stored value may carry a time.
            Assert.Equal(New Date(2026, 3, 2), CDate(Ui.Scalar("select Sch_From from SchedulerMaster")).Date)
            ' After a save nothing is unsaved, so Save is disabled while Delete becomes available.
            Assert.False(frm.tsbSave.Enabled)
            Assert.True(frm.tsbDelete.Enabled)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

    <Fact>
    Public Sub SaveRefusesAnEmptyNameAndANameAnotherTripHas()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            SaveTrip(frm, "Oslo")
            frm.tsbNew.PerformClick()
            ' The name check ignores case: "OSLO" clashes with the saved "Oslo".
            ui.Click("Ok", "already exists")
            SaveTrip(frm, "OSLO", "Beta")
            ui.Click("Ok", "schedule name")
            ' A name of only spaces is refused as empty.
            SaveTrip(frm, "  ", "Gamma")
            ' The counts are read only after the refusal dialogs have been seen.
            ui.WaitFor(Function() ui.Seen.Count >= 4)
            Assert.Equal(1L, Count("SchedulerMaster"))
            Assert.Equal(1L, Count("CustomerList"))
            ' Saving the loaded trip again under its own name is no clash.
            ui.Click("No", "save the changes")
            frm.tsbPrevious.PerformClick()
            frm.TxtNarration.Text = "changed"
            frm.tsbSave.PerformClick()
            ' Saving the loaded trip updates its row in place; the earlier count of 1 still holds.
            Assert.Equal(1L, Count("SchedulerMaster where Sch_Narration='changed'"))
        End Using
    End Sub

    <Fact>
    Public Sub NewAsksToSaveTheChangesThenClearsToTheDefaults()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            frm.TxtSchNo.Text = "Lyon"
            ' Yes is queued before New, so the typed name is saved before the form clears.
            ui.Click("Yes", "save the changes")
            frm.tsbNew.PerformClick()
            Assert.Equal(1L, Count("SchedulerMaster where Sch_Name='Lyon'"))
            Assert.Equal("", frm.TxtSchNo.Text)
            Assert.Equal("Asha Rao", frm.CmbEmployee.Text)
            Assert.Equal("EUR", frm.CmbBaseCurrency.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CopyAsMakesANewTripWithItsRowsAndRefusesAUsedName()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            SaveTrip(frm, "Rome")
            ui.Answer(Of TripTotal.CopyDialog)(Sub(d)
                                                   d.txtSchNo.Text = "Rome"
                                                   ' This OK answers the refusal of the used name. The
                                                   ' dialog stays open until a free name is given.
                                                   ui.Click("OK")
                                                   d.OK_Button.PerformClick()
                                                   Assert.True(d.Visible)
                                                   d.txtSchNo.Text = "Rome again"
                                                   d.OK_Button.PerformClick()
                                               End Sub)
            frm.TsmSaveAs.PerformClick()
            Assert.Equal("Rome again", frm.TxtSchNo.Text)
            Assert.Equal(2L, Count("SchedulerMaster"))
            ' The copy gets its own CustomerList row, and the original keeps its row.
            Assert.Equal(1L, Count("CustomerList C inner join SchedulerMaster S on C.ScC_SchId=S.Sch_Id where S.Sch_Name='Rome again' and C.ScC_CustName='Acme'"))
            Assert.Equal(1L, Count("CustomerList C inner join SchedulerMaster S on C.ScC_SchId=S.Sch_Id where S.Sch_Name='Rome'"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheTripWithItsRowsThenShowsTheNext()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            ' Delete with no saved trip shows a message that needs OK. The wait ensures it was
            ' seen before saving.
            ui.Click("OK")
            frm.tsbDelete.PerformClick()
            ui.WaitFor(Function() ui.Seen.Count >= 1)
            SaveTrip(frm, "Madrid")
            frm.tsbNew.PerformClick()
            SaveTrip(frm, "Porto", "Beta")
            frm.tsbPrevious.PerformClick()
            ' From the blank form the first Previous loads the last trip and the second the one
            ' before it.
            frm.tsbPrevious.PerformClick()
            Assert.Equal("Madrid", frm.TxtSchNo.Text)
            ui.Click("No", "delete the current schedule")
            frm.tsbDelete.PerformClick()
            ' No leaves both trips in place.
            Assert.Equal(2L, Count("SchedulerMaster"))
            ui.Click("Yes", "delete the current schedule")
            frm.tsbDelete.PerformClick()
            Assert.Equal(0L, Count("SchedulerMaster where Sch_Name='Madrid'"))
            Assert.Equal(0L, Count("CustomerList where ScC_CustName='Acme'"))
            ' After a delete the form shows the next trip.
            Assert.Equal("Porto", frm.TxtSchNo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PreviousAndNextBrowseTheTripsInIdOrderWithTheirRows()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            For Each name In {"One", "Two", "Three"}
                frm.tsbNew.PerformClick()
                SaveTrip(frm, name, name & " Ltd")
            Next
            frm.tsbNew.PerformClick()
            ' Previous from a blank form goes to the highest id.
            frm.tsbPrevious.PerformClick()
            Assert.Equal("Three", frm.TxtSchNo.Text)
            frm.tsbPrevious.PerformClick()
            Assert.Equal("Two", frm.TxtSchNo.Text)
            Assert.Equal("Two Ltd", frm.dgvCustomer.Item("dgvColName", 0).Value)
            frm.tsbPrevious.PerformClick()
            ' At the first trip Previous is disabled.
            Assert.False(frm.tsbPrevious.Enabled)
            frm.tsbNext.PerformClick()
            Assert.Equal("Two", frm.TxtSchNo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SearchListsFiltersAndLoadsTheChosenTrip()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            SaveTrip(frm, "Vienna")
            frm.tsbNew.PerformClick()
            SaveTrip(frm, "Prague", "Beta")
            frm.tsbNew.PerformClick()
            Dim listed As String = ""
            ui.Answer(Of TripTotal.frmFind)(Sub(f)
                                                listed = f.lblSelect.Text
                                                ' The filter matches inside names, so "ienn" keeps
                                                ' only one of the two trips.
                                                f.txtFilter.Text = "ienn"
                                                f.cmdFind.PerformClick()
                                                listed &= " / " & f.lblSelect.Text
                                                ' Any cell of the row makes it current; OK loads
                                                ' that trip with its customers.
                                                f.dgvGrid.CurrentCell = f.dgvGrid.Item(1, 0)
                                                f.OK_Button.PerformClick()
                                            End Sub)
            frm.tsbFind.PerformClick()
            Assert.Equal("2 Schedule(s) found. / 1 Schedule(s) found.", listed)
            Assert.Equal("Vienna", frm.TxtSchNo.Text)
            Assert.Equal("Acme", frm.dgvCustomer.Item("dgvColName", 0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub EnterInTheSearchListLoadsTheChosenTrip()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            SaveTrip(frm, "Vienna")
            frm.tsbNew.PerformClick()
            SaveTrip(frm, "Prague", "Beta")
            frm.tsbNew.PerformClick()
            Dim chosen As String = ""
            ui.Answer(Of TripTotal.frmFind)(Sub(f)
                                                ' "a" is in both names, so row 1 exists. Which trip
                                                ' it holds is read from the grid rather than
                                                ' assumed.
                                                f.txtFilter.Text = "a"
                                                f.cmdFind.PerformClick()
                                                f.dgvGrid.Focus()
                                                f.dgvGrid.CurrentCell = f.dgvGrid.Item(1, 1)
                                                For Each c As DataGridViewCell In f.dgvGrid.Rows(1).Cells
                                                    If c.Value & "" = "Vienna" Or c.Value & "" = "Prague" Then chosen = c.Value
                                                Next
                                                ' With KeyPreview the form sees Enter first, then the grid.
                                                Dim key As New KeyEventArgs(Keys.Enter)
                                                ' OnKeyDown is protected, so it is called through
                                                ' reflection, first on the form and then on the
                                                ' grid.
                                                GetType(Form).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {key})
                                                GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.dgvGrid, {key})
                                            End Sub)
            frm.tsbFind.PerformClick()
            Assert.NotEqual("", chosen)
            Assert.Equal(chosen, frm.TxtSchNo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExitWithChangesAsksYesNoCancel()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            frm.TxtSchNo.Text = "Dublin"
            ' Cancel aborts the close and the form stays up. No then closes it without saving.
            ui.Click("Cancel", "save the changes")
            frm.Close()
            Assert.True(frm.Visible)
            ui.Click("No", "save the changes")
            frm.Close()
            Assert.False(frm.Visible)
            Assert.Equal(0L, Count("SchedulerMaster"))

            ' Not a fresh install: the same database carries on, with setup already done.
            frm = StartTests.StartProgram(ui)
            frm.TxtSchNo.Text = "Cork"
            ui.Click("Yes", "save the changes")
            ' The Exit menu item asks the same question. Yes saves the trip before closing.
            frm.TsmExit.PerformClick()
            Assert.False(frm.Visible)
            Assert.Equal(1L, Count("SchedulerMaster where Sch_Name='Cork'"))
        End Using
    End Sub

    <Fact>
    Public Sub BaseCurrencyAddNewAddsACurrencyAndSelectsIt()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            ui.Answer(Of TripTotal.DEntryMaster)(Sub(d)
                                                     d.TxtName.Text = "USD"
                                                     d.TxtRate.Text = "0.9"
                                                     d.OK_Button.PerformClick()
                                                 End Sub)
            frm.CmbBaseCurrency.Focus()
            frm.CmbBaseCurrency.DroppedDown = True
            ' Choosing index 0 opens the entry dialog answered above. When it closes, the new
            ' currency is both stored and selected.
            frm.CmbBaseCurrency.SelectedIndex = 0
            Assert.Equal("USD", frm.CmbBaseCurrency.Text)
            Assert.Equal(1L, Count("CurrencyMaster where Curr_Name='USD'"))
        End Using
    End Sub
End Class
