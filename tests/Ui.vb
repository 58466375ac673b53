Imports System.IO
Imports System.Threading
Imports Mono.Data.Sqlite

''' <summary>
''' Test helper: starts the program as its user does, answers its modal dialogs from a timer on the
''' UI thread (the dialog's own nested message loop runs it), and reads the database file.
''' </summary>
Public Class Ui
    Implements IDisposable

    Private ReadOnly mAnswers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly mSeen As New List(Of String)
    Private ReadOnly mShown As New HashSet(Of Form)
    Private WithEvents mTimer As New System.Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly mDeadline As Date
    Public Shared Folder As String

    ''' <summary>A fresh install: a new working folder, no registry keys and no licence file.</summary>
    Public Shared Sub FreshInstall()
        Folder = Path.Combine(Path.GetTempPath(), "tt-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("TripTotal.Application", False)
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE").DeleteSubKeyTree("TripTotal", False)
        File.Delete(Application.UserAppDataPath.Substring(0, 3) & "TripTotal")
    End Sub

    ''' <summary>Every test ends in this many seconds: then the open forms are closed.</summary>
    Public Sub New(Optional ByVal seconds As Integer = 120)
        mDeadline = Now.AddSeconds(seconds)
        mTimer.Start()
    End Sub

    Public TimedOut As Boolean

    Private Sub TimeUp()
        TimedOut = True
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.Visible Then
                mSeen.Add("unanswered: " & AllText(f))
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>When a form of type T (or a message box with that text) opens modal, run the action.</summary>
    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T), Optional ByVal pWhen As Func(Of T, Boolean) = Nothing)
        mAnswers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) TypeOf f Is T AndAlso (pWhen Is Nothing OrElse pWhen(DirectCast(f, T))),
            Sub(f) act(DirectCast(f, T))))
    End Sub

    ''' <summary>Clicks the button with this text on the next modal form whose text or labels hold pText
    ''' (a message box of MsgBox draws its text, so it is matched by its button alone).</summary>
    Public Sub Click(ByVal pButtonText As String, Optional ByVal pText As String = "")
        mAnswers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) AllText(f).Contains(pText) AndAlso FindButton(f, pButtonText) IsNot Nothing,
            Sub(f) FindButton(f, pButtonText).PerformClick()))
    End Sub

    ''' <summary>The texts of the modal forms that were answered or seen, in order.</summary>
    Public ReadOnly Property Seen As List(Of String)
        Get
            Return mSeen
        End Get
    End Property

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        If Now > mDeadline Then TimeUp()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            mShown.Add(f)
            If Not f.Modal OrElse Not f.Visible OrElse f.Tag Is "answered" Then Continue For
            For Each a In mAnswers
                If a.Key(f) Then
                    mAnswers.Remove(a)
                    f.Tag = "answered"
                    mSeen.Add(AllText(f))
                    ' Run after this tick returns, so a dialog that the action opens is answered too.
                    f.BeginInvoke(a.Value, f)
                    Return
                End If
            Next
        Next
    End Sub

    Public Shared Function AllText(ByVal c As Control) As String
        Dim s As String = c.Text
        For Each child As Control In c.Controls
            s &= " | " & AllText(child)
        Next
        Return s
    End Function

    Public Shared Function FindButton(ByVal c As Control, ByVal pText As String) As Button
        For Each child As Control In c.Controls
            If TypeOf child Is Button AndAlso child.Visible AndAlso child.Text.Replace("&", "") = pText Then Return child
            Dim b = FindButton(child, pText)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function

    ''' <summary>Runs the UI's message loop until the condition holds or the time is up.</summary>
    Public Sub WaitFor(ByVal cond As Func(Of Boolean))
        While Not cond() AndAlso Not TimedOut
            If Now > mDeadline Then TimeUp()
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Public Shared Function Scalar(ByVal sql As String) As Object
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "Data.ttd"))
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        ' Dialogs the program closes but never disposes are disposed too: Mono keeps a shown form
        ' until the runner unloads the tests, and finalizing it with its owner then can time out.
        For Each f As Form In Application.OpenForms.Cast(Of Form).Concat(mShown).Distinct().ToList()
            f.Dispose()
        Next
        ' Finalizers run now, while the UI thread is alive, not when the runner unloads the tests.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If TimedOut Then Throw New TimeoutException(String.Join(" || ", mSeen))
    End Sub
End Class
