Imports TripTotal

''' <summary>The seven detail grids of the main window: entry, computed figures, row commands, visit reports.</summary>
<Collection("UI")>
Public Class GridTests

    ''' <summary>Types pValue into a cell through the grid's own editing control, as the user does, and leaves the cell.</summary>
    Private Shared Sub Type(ByVal dgv As DataGridView, ByVal pRow As Integer, ByVal pColumn As String, ByVal pValue As Object)
        dgv.Focus()
        dgv.CurrentCell = dgv.Item(pColumn, pRow)
        Assert.True(dgv.BeginEdit(True), pColumn)
        Dim ctl As Control = dgv.EditingControl
        If TypeOf ctl Is ComboBox Then
            Dim cmb = DirectCast(ctl, ComboBox)
            cmb.SelectedIndex = cmb.Items.IndexOf(pValue)
            Assert.True(cmb.SelectedIndex > 0, pColumn & ": " & pValue)
        ElseIf TypeOf ctl Is DateTimePicker Then
            DirectCast(ctl, DateTimePicker).Value = CDate(pValue)
        Else
            ctl.Text = pValue
        End If
        Assert.True(dgv.EndEdit(), pColumn)
    End Sub

    ''' <summary>Fills the trip name and clicks Save; then New and Previous bring the saved trip back.</summary>
    Private Shared Sub SaveAndReload(ByVal frm As frmSchedule, ByVal pName As String)
        frm.TxtSchNo.Text = pName
        frm.tsbSave.PerformClick()
        Assert.False(frm.tsbSave.Enabled)
        frm.tsbNew.PerformClick()
        frm.tsbPrevious.PerformClick()
        Assert.Equal(pName, frm.TxtSchNo.Text)
    End Sub

    Private Shared Function Id(ByVal sql As String) As Long
        Return CLng(Ui.Scalar(sql))
    End Function

    <Fact>
    Public Sub AdvanceRowIsSavedAndLoadedWithItsIds()
        Using ui As New Ui
            Dim frm = StartTests.StartFresh(ui)
            frm.TCSchedule.SelectedIndex = 0
            Dim g = frm.DGVAdvance
            Type(g, 0, "dgvColDate", Today)
            Type(g, 0, "dgvColMode", "Advance")
            Type(g, 0, "dgvColAmount", "250")
            Type(g, 0, "dgvColCurrency", "EUR")
            Type(g, 0, "dgvColRemark", "from office")
            Assert.True(frm.tsbSave.Enabled)
            SaveAndReload(frm, "Trip A")
            Assert.Equal(Id("select Prm_Id from ParameterMaster where Prm_Name='Advance'"), Id("select RP_ModePrmId from RecPayDetail"))
            Assert.Equal(Id("select Curr_Id from CurrencyMaster where Curr_Name='EUR'"), Id("select RP_CurrId from RecPayDetail"))
            Assert.Equal("Advance", g.Item("dgvColMode", 0).Value)
            Assert.Equal(Id("select RP_ModePrmId from RecPayDetail").ToString(), g.Item("dgvColMode", 0).Tag & "")
            Assert.Equal("250.00", g.Item("dgvColAmount", 0).Value)
            Assert.Equal("EUR", g.Item("dgvColCurrency", 0).Value)
            Assert.Equal(Today, g.Item("dgvColDate", 0).Value)
            Assert.False(ui.TimedOut)
        End Using
    End Sub

End Class
