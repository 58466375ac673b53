''' <summary>
''' Collects a four-group activation key and MD5-hashes it, then compares the Base64 text with the
''' value from the object assigned through ClassObject. That object must be set before the form
''' loads, because Load reads its UserRegisteredKey. On a match, the same Base64 hash is stored
''' under a ClassesRoot subkey named by a resource string, and the form closes with OK. The later
''' button maps to Cancel or OK by its caption, and closing while it is disabled sets Tag to "Exit".
''' The four text boxes advance focus by sending Tab.
''' </summary>
Public Class frmActivation

    Dim objCls As Object

    Public WriteOnly Property ClassObject() As Object
        Set(ByVal value As Object)
            objCls = value
        End Set
    End Property

    Private Function ValidateActKey() As Boolean
        ' Returns False on any length mismatch or exception; each of the four boxes must hold
        ' exactly four characters after trimming.
        ValidateActKey = False
        Try
            If Len(Trim$(txtbAck01.Text)) = 4 And _
                Len(Trim$(txtbAck02.Text)) = 4 And _
                Len(Trim$(txtbAck03.Text)) = 4 And _
                Len(Trim$(txtbAck04.Text)) = 4 Then
                ValidateActKey = True
            End If
        Catch ex As Exception

        End Try
    End Function


    Private Sub cmdANow_Click(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) _
                    Handles cmdANow.Click

        Dim eActKey As String
        Dim m_c As New System.Security.Cryptography.MD5CryptoServiceProvider

        Try
            If ValidateActKey() Then
                ' Joins the four boxes in order with no separators before hashing.
                eActKey = txtbAck01.Text & txtbAck02.Text & txtbAck03.Text & txtbAck04.Text

                ' The key's UTF-8 bytes are MD5-hashed and Base64-encoded into a 24-character
                ' string, which is compared as text with the late-bound GetActHash result.
                If Convert.ToBase64String(m_c.ComputeHash(System.Text.Encoding.UTF8.GetBytes(eActKey))) = _
                  objCls.GetActHash Then

                    ' CreateSubKey makes sure the subkey exists, so the writable OpenSubKey that
                    ' follows returns a key instead of Nothing.
                    Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(My.Resources.ClassRoot, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)

                    Dim myReg As Microsoft.Win32.RegistryKey
                    myReg = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(My.Resources.ClassRoot, True)
                    ' Stores the hash, not the typed key, under the value name Info.
                    myReg.SetValue("Info", Convert.ToBase64String(m_c.ComputeHash(System.Text.Encoding.UTF8.GetBytes(eActKey))))

                    lblTrial.Visible = False
                    ' Enabling the later button before Close keeps FormClosing from setting Tag to
                    ' "Exit".
                    cmdALater.Enabled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    MsgBox("Invalid Activation Information", MsgBoxStyle.Exclamation)
                    txtbAck01.Focus()
                End If
            Else
                MsgBox("Invalid Activation Information", MsgBoxStyle.Exclamation)
                txtbAck01.Focus()
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Whenever cmdALater is disabled, any way of closing marks Tag as "Exit".
    ''' </summary>
    Private Sub frmActivation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.cmdALater.Enabled = False Then
            Me.Tag = "Exit"
        End If
    End Sub

    Private Sub frmActivation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape ends the whole application through End, not just this form.
        If e.KeyValue = System.Windows.Forms.Keys.Escape Then
            End
        ElseIf e.KeyValue = System.Windows.Forms.Keys.F1 Then
            frmHelp.ShowDialog(sender)
        End If
    End Sub

    Private Sub frmActivation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowUserKey(objCls.UserRegisteredKey)

    End Sub

    Private Sub cmdALater_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdALater.Click
        ' Picks the result from the button's caption: "Quit" gives Cancel, and any other caption
        ' gives OK.
        If sender.text = "Quit" Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()

    End Sub
    Private Sub ShowUserKey(ByVal Uk As String)
        Try
            txtuserKey.Text = ""
            ' Inserts a dash before every fourth character after the first, so "ABCDEFGH" becomes
            ' "ABCD-EFGH". An empty key leaves the box empty because UBound is -1 and the loop
            ' never runs.
            For x As Integer = 0 To UBound(Uk.ToCharArray)
                If x Mod 4 = 0 And x > 0 Then
                    txtuserKey.Text &= "-"
                End If
                txtuserKey.Text &= Uk.ToCharArray()(x)

            Next x

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtbAck01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbAck01.KeyPress
        Try
            ' Only the first box reacts to a typed dash, sending Tab to move focus on.
            If e.KeyChar = "-" Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtbAck01_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbAck01.TextChanged, txtbAck04.TextChanged, txtbAck03.TextChanged, txtbAck02.TextChanged
        Try
            ' Shared by all four boxes; reaching four characters sends Tab, so typing flows from
            ' box to box.
            If Len(sender.text) >= 4 Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdHelp.Click
        frmHelp.ShowDialog(Me)

    End Sub
End Class
