Public Class frmMessage
    ''' <summary>
    ''' Set by ShowMessage before the form is shown. "YesNo" and "YesNoExit" ask a question,
    ''' any other value (for example "Warning", "Flight", "Expense") is a plain message and is
    ''' used as the caption. ShowMessage itself sets the button texts and visibility.
    ''' </summary>
    Public StrMsgType As String = ""

    Private Sub frmMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trim(StrMsgType) = "" Or StrMsgType = "YesNo" Or StrMsgType = "YesNoExit" Then
            Me.Text = "TripTotal"
        Else
            Me.Text = "TripTotal - " & StrMsgType
        End If
    End Sub

    ''' <summary> Yes: OK. </summary>
    Private Sub Ok_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary> No, or the single Ok of a plain message: Cancel. </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary> The third button ("&amp;Cancel" of YesNoExit): neither OK nor Cancel. </summary>
    Private Sub Exit_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub
End Class
