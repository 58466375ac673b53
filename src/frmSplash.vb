Public Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The timer starts only once the form is loading, so it cannot fire before ShowDialog.
        Timer1.Enabled = True
        lblTitle.Text = My.Resources.ProjectTitle
        lblVersion.Text = "Version " & My.Resources.Version
        lblCompany.Text = My.Resources.CompanyName
    End Sub

    ''' <summary>
    ''' The splash closes by itself; frmSchedule goes on loading only when it returns OK.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
