' Stand-in for IOEx.DriveListEx, a device library that reads the hard disks' hardware serial
' numbers (used by clsActivation.GetHddSrNo for the licence's machine id). It is not available
' here, so this class reports exactly one drive whose serial number is stable on this machine:
'   serial text = the first 20 characters of /etc/machine-id (or /var/lib/dbus/machine-id),
'                 upper-cased; when neither file is readable, the first 10 bytes of
'                 SHA-256(UTF-8 of Environment.MachineName) written as 20 upper-case hex digits;
'   SerialNumber = that 20-character text written as hex of its ASCII bytes (40 hex digits),
'                  the form a disk's identify data gives.
' Only the members the program calls are provided: New, Load(), the default indexer, SerialNumber.
Imports System.Collections.Generic
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Global.IOEx

    Public Class DriveListEx
        Private ReadOnly mDrives As New List(Of DriveEntry)

        Public Sub New()
        End Sub

        ''' <summary>Fills the list with the single drive of this machine.</summary>
        Public Sub Load()
            mDrives.Clear()
            mDrives.Add(New DriveEntry(ToHex(MachineSerialText())))
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As DriveEntry
            Get
                Return mDrives(index)
            End Get
        End Property

        Private Shared Function MachineSerialText() As String
            For Each idFile As String In New String() {"/etc/machine-id", "/var/lib/dbus/machine-id"}
                Try
                    If File.Exists(idFile) Then
                        Dim id As String = File.ReadAllText(idFile).Trim()
                        If id.Length >= 20 Then Return id.Substring(0, 20).ToUpperInvariant()
                    End If
                Catch ex As Exception
                    ' Not readable: try the next source.
                End Try
            Next
            Using sha As SHA256 = SHA256.Create()
                Dim hash As Byte() = sha.ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName))
                Return BitConverter.ToString(hash, 0, 10).Replace("-", "")
            End Using
        End Function

        Private Shared Function ToHex(ByVal text As String) As String
            Dim sb As New StringBuilder
            For Each b As Byte In Encoding.ASCII.GetBytes(text)
                sb.Append(b.ToString("X2"))
            Next
            Return sb.ToString()
        End Function
    End Class

    ''' <summary>One drive of the list.</summary>
    Public Class DriveEntry
        Private ReadOnly mSerialNumber As String

        Friend Sub New(ByVal serialNumber As String)
            mSerialNumber = serialNumber
        End Sub

        Public ReadOnly Property SerialNumber() As String
            Get
                Return mSerialNumber
            End Get
        End Property
    End Class

End Namespace
