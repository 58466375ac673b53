Option Explicit On
Public Class CopyDialog
    Dim mfrm1 As Object
    ''' <summary>
    ''' Only a non-blank name that does not already exist in SchedulerMaster closes the dialog with
    ''' OK. The check runs on the shared AccessConn, which must already be open for ExecuteScalar to
    ''' work.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim CmdSchNo As OleDb.OleDbCommand = Nothing

        If Trim(txtSchNo.Text) = "" Then
            ShowMessage("Please enter a schedule name to save the schedule. ", "Warning")
            txtSchNo.Focus()
            Exit Sub
        Else
            CmdSchNo = New OleDb.OleDbCommand

            CmdSchNo.CommandText = "Select 'x' from SchedulerMaster where Sch_Name=?"
            CmdSchNo.Parameters.AddWithValue("@SchName", Trim(txtSchNo.Text))
            CmdSchNo.Connection = AccessConn
            Try
                ' ExecuteScalar returns Nothing when no row matches, and appending "" turns that
                ' into an empty string, so only an existing name yields "x". The Finally disposes
                ' the command on both the early exit and an exception.
                If Trim(CmdSchNo.ExecuteScalar() & "") = "x" Then
                    MsgBox("The schedule name entered already exists.")
                    txtSchNo.Focus()
                    Exit Sub
                End If
            Finally
                CmdSchNo.Dispose()
            End Try
            CmdSchNo = Nothing
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CopyDialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim FileNm As String
        Dim StrPath As String
        If (e.KeyCode = Keys.F1) Then
            ' F1 sets frmSchedule's help provider to TripTotal.chm in the startup folder and opens
            ' the CreateSchedule.htm topic. mfrm1 is typed Object, so these member calls are
            ' late-bound.
            mfrm1 = frmSchedule
            StrPath = Application.StartupPath()
            FileNm = StrPath & "\TripTotal.chm"
            mfrm1.HelpProvider1.HelpNamespace = FileNm
            mfrm1.HelpProvider1.SetHelpNavigator(mfrm1.BTHelp, HelpNavigator.KeywordIndex)
            Help.ShowHelp(Me, FileNm, HelpNavigator.Topic, "CreateSchedule.htm")
        End If
        ' Escape closes without setting DialogResult, so a caller using ShowDialog sees Cancel.
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub


    Private Sub CopyDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The name box is cleared on every load, so no earlier name carries over.
        txtSchNo.Focus()
        txtSchNo.Text = ""
    End Sub
End Class
