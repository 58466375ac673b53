''' <summary>
''' Asks what to do with an imported schedule that clashes with an existing one. frmImport reads
''' the choice from DialogResult: OK = Create New, Yes = Overwrite, Abort = Skip, Cancel = no change.
''' </summary>
Public Class dlgImport

    Private Sub Create_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Create_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Overwrite_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Overwrite_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub Skip_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skip_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
