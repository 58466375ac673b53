''' <summary>
''' Runs a step-by-step update wizard over an updater object that the caller passes in through
''' ClassObject. Showing the form calls ShowPanel(0), which asks the updater whether updates exist
''' and stores the answer in intStatus. Timer1 then fills the progress bar and moves to the matching
''' step. The update button advances intIndex one step at a time, and the timer polls download
''' progress while intIndex is 2. intIndex is the step record that both the button handler and the
''' timer read.
''' </summary>
Public Class frmUpdate
    Const lblCheckUpdate As String = "Checking for updates for TripTotal."
    Const lblUpdateAvailable As String = "Updates are available for TripTotal. To begin the update process, click Download and Install Updates."
    Const lblDownload As String = "Downloading Update: TripTotal Version "
    Const lblUpgrade As String = "Finished downloading the updates. TripTotal will close for installing the new updates."
    Const lblNoUpdate As String = "There are no updates available. You have the latest version installed."

    ''' <summary>
    ''' Current step: 0 checking, 1 updates available, 2 downloading, 3 downloaded, 4 install, 5 no
    ''' update or error.
    ''' </summary>
    Private intIndex As Integer
    Private objCls As Object
    ''' <summary>
    ''' Check result: 1 means updates found, 2 means none; the timer acts on it only once the bar is
    ''' full.
    ''' </summary>
    Private intStatus As Integer = 0

    Public WriteOnly Property ClassObject()
        Set(ByVal value)
            objCls = value
        End Set
    End Property

    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        intIndex = 0
    End Sub

    ''' <summary>
    ''' Tells the two buttons apart by the sender's Name; Update moves one step forward, so pressing
    ''' it at step 3 reaches step 4.
    ''' </summary>
    Private Sub BTCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCancel.Click, BTUpdate.Click
        Try
            Select Case sender.name
                Case BTUpdate.Name
                    ShowPanel(intIndex + 1)
                Case BTCancel.Name
                    ' The updater is asked to stop only while a download is running.
                    If intIndex = 2 Then
                        objCls.CancelProcess = True
                    End If
                    Me.Close()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ShowPanel(ByVal Index As Integer)
        Me.Cursor = Cursors.WaitCursor

        ' Set before the Select, so the timer sees the new step even if that step's code throws.
        intIndex = Index

        Try
            Select Case Index
                Case 0
                    lblLabel.Text = lblCheckUpdate
                    BTCancel.Visible = True
                    BTUpdate.Visible = False
                    Refresh()
                    ' Each tick adds 5, so the bar fills in 20 ticks of 100 ms before the result
                    ' step appears.
                    Timer1.Interval = 100
                    PBar.Minimum = 0
                    PBar.Maximum = 100
                    PBar.Visible = True
                    If objCls.CheckUpdates = True Then
                        intStatus = 1
                    Else
                        intStatus = 2
                    End If

                Case 1
                    PBar.Visible = False
                    lblLabel.Text = lblUpdateAvailable
                    BTCancel.Visible = True
                    BTUpdate.Visible = True
                Case 2
                    lblLabel.Text = lblDownload & objCls.StrDownloadingVersion
                    BTCancel.Visible = True
                    BTUpdate.Visible = False
                    PBar.Minimum = 0
                    PBar.Maximum = 5000
                    PBar.Visible = True
                    objCls.DouwloadUpdates()
                Case 3
                    lblLabel.Text = lblUpgrade
                    PBar.Visible = False
                    BTCancel.Visible = True
                    BTUpdate.Visible = True
                    BTUpdate.Text = "Install"
                Case 5
                    lblLabel.Text = lblNoUpdate
                    BTCancel.Visible = True
                    BTCancel.Text = "Close"
                    BTUpdate.Visible = False
                    PBar.Visible = False

                Case 4
                    ' Dir returns an empty string for a missing file, so the installer starts only
                    ' if it exists in the current directory; End then quits the application either
                    ' way.
                    If Len(Dir(My.Computer.FileSystem.CurrentDirectory & "\TTUpdate.msi")) > 0 Then

                        System.Diagnostics.Process.Start(My.Computer.FileSystem.CurrentDirectory & "\TTUpdate.msi")
                    End If
                    End
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmUpdate_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ShowPanel(0)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If intIndex <= 0 Then
            If PBar.Value < PBar.Maximum Then
                Me.Cursor = Cursors.WaitCursor
                PBar.Value += 5
            Else
                If intStatus = 1 Then
                    ShowPanel(1)
                ElseIf intStatus = 2 Then
                    ShowPanel(5)
                End If
                Timer1.Enabled = False
                Me.Cursor = Cursors.Default
            End If
        ElseIf intIndex = 2 Then
            ' Status 1 means the download finished and 2 means it failed; otherwise the bar
            ' follows intUPDCount, capped at Maximum.
            If objCls.DownloadStatus = 1 Then
                PBar.Value = PBar.Maximum
                ShowPanel(3)
                Me.Cursor = Cursors.Default
            ElseIf objCls.DownloadStatus = 2 Then
                PBar.Value = PBar.Maximum
                ShowPanel(5)
                ' Comes after ShowPanel(5), so the error text replaces the no-update message.
                lblLabel.Text = objCls.strErrMsg
                Me.Cursor = Cursors.Default
            ElseIf objCls.intUPDCount < PBar.Maximum Then
                PBar.Value = objCls.intUPDCount
                Me.Cursor = Cursors.WaitCursor
            Else
                PBar.Value = PBar.Maximum

                Me.Cursor = Cursors.WaitCursor
            End If

        End If

    End Sub
End Class
