' Dialog for entering a visit report, with location and company combo boxes, several text fields
' and OK/Cancel buttons. Picking the first entry of either combo, whether by leaving it, pressing
' Enter or selecting it with the mouse, calls AddNew and then reloads that combo through the
' object set via ClassObject. That object must therefore be assigned before the combos are used.
' mDropDown is shared by the mouse, key and selection handlers to tell a mouse pick from arrow-key
' browsing. OK closes the dialog only when at least one field holds a value.
Option Explicit On
Public Class frmVisitReport
    ''' <summary>
    ''' Set by a mouse press and cleared by Up/Down, so arrowing over the first entry does not start
    ''' an add-new until the combo is left or Enter is pressed.
    ''' </summary>
    Dim mDropDown As Boolean = False
    ''' <summary>
    ''' Late-bound. LoadReportComboBox is called on it after every add-new.
    ''' </summary>
    Private ObjCls As Object
    Dim mfrm1 As Object
    Public WriteOnly Property ClassObject() As Object
        Set(ByVal Value As Object)
            ObjCls = Value
        End Set
    End Property
    Private Sub CmbLocation_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
    CmbLocation.MouseDown, CmbCompany.MouseDown
        mDropDown = True
    End Sub
    Private Sub CmbLocation_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    CmbLocation.Leave, CmbCompany.Leave
        Try
            Dim intlocationid As Integer
            ' Index 0 acts as the add-new entry. sender is late-bound, so both combos share this
            ' code.
            If sender.selectedIndex = 0 Then
                Select Case sender.name
                    Case CmbLocation.Name
                        ' The selection handler is detached while the combo reloads, so
                        ' repopulating it cannot re-enter this method through
                        ' SelectedIndexChanged.
                        RemoveHandler CmbLocation.SelectedIndexChanged, AddressOf Me.CmbLocation_SelectedIndexChanged
                        intlocationid = AddNew(Nothing, sender, "Place", False)
                        ObjCls.LoadReportComboBox(sender, intlocationid)
                        AddHandler CmbLocation.SelectedIndexChanged, AddressOf Me.CmbLocation_SelectedIndexChanged
                    Case CmbCompany.Name
                        intlocationid = AddNew(Nothing, sender, "Others", False)
                        RemoveHandler CmbCompany.SelectedIndexChanged, AddressOf Me.CmbLocation_SelectedIndexChanged
                        ObjCls.LoadReportComboBox(sender, intlocationid)
                        AddHandler CmbCompany.SelectedIndexChanged, AddressOf Me.CmbLocation_SelectedIndexChanged
                End Select
            End If
            ' Leaves no combo on the add-new entry. For example, if the reload still selects index
            ' 0, it becomes -1, meaning nothing chosen.
            If sender.selectedIndex <= 0 Then sender.selectedIndex = -1
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
    Private Sub CmbLocation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
    CmbLocation.KeyDown, CmbCompany.KeyDown
        Try
            If e.KeyValue = Keys.Up Or e.KeyValue = Keys.Down Then
                mDropDown = False
            ElseIf e.KeyValue = Keys.Enter Then
                ' Enter behaves like leaving the combo, so Enter on index 0 opens the add-new
                ' path.
                CmbLocation_Leave(sender, Nothing)
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
    Private Sub CmbLocation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    CmbLocation.SelectedIndexChanged, CmbCompany.SelectedIndexChanged
        Try
            ' Acts only for a mouse pick of index 0. The flag is then reset so a later
            ' programmatic change does not repeat it.
            If sender.SelectedIndex = 0 And mDropDown Then
                CmbLocation_Leave(sender, Nothing)
                mDropDown = False
            End If
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click, Cancel_Button.Click
        Try
            Select Case sender.name
                Case OK_Button.Name()
                    ' -1 means no selection. Any one selected combo or non-empty text box is
                    ' enough to save.
                    If CmbLocation.SelectedIndex = -1 And _
                    CmbCompany.SelectedIndex = -1 And _
                    TxtCPresent.Text = "" And _
                    TxtAgent.Text = "" And _
                    TxtAPresent.Text = "" And _
                    TxtSubject.Text = "" And _
                    TxtAction.Text = "" And _
                    TxtConclusion.Text = "" And _
                    TxtRecommendation.Text = "" And TxtSynopsis.Text = "" Then
                        ShowMessage("Please enter a value, cannot save a blank report", "warning")
                    Else
                        ' Setting DialogResult closes the modal dialog, and the caller then reads
                        ' the fields.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                Case Cancel_Button.Name()
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Select
        Catch ex As Exception
            ShowMessage(ex.Message, "Warning")
        End Try
    End Sub
    Private Sub frmVisitReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TxtAgent.MaxLength = 125
    End Sub

    Private Sub frmVisitReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim STR As String
        If e.KeyValue = Keys.F1 Then
            ' F1 points frmSchedule's help provider at TripTotal.chm in the startup folder, then
            ' opens this form's topic from that file.
            mfrm1 = frmSchedule
            STR = Application.StartupPath
            STR = STR & "\TripTotal.chm"
            mfrm1.HelpProvider1.HelpNamespace() = STR
            mfrm1.HelpProvider1.SetHelpNavigator(mfrm1.BTHelp, HelpNavigator.Index)
            Help.ShowHelp(Me, STR, HelpNavigator.Topic, "Visit Reports.htm")
        End If
    End Sub

    Private Sub DTPTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPTime.ValueChanged

    End Sub
End Class
