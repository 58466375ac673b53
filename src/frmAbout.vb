''' <summary>
''' Fills the About box captions from project resources when the form loads, showing the title, the
''' version and the company name; OK closes it with DialogResult OK.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Resources.ProjectTitle
        lblTitle.Text = My.Resources.ProjectTitle
        lblVersion.Text = "Version " & My.Resources.Version
        lblCompany.Text = My.Resources.CompanyName
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
