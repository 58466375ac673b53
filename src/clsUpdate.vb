Imports System.IO
Imports System.Net
Public Class clsUpdate
    Private strSource As String
    Private strDestination As String
    ''' <summary>
    ''' A Thread can be started only once, so each clsUpdate object can run DouwloadUpdates
    ''' successfully only once. A second Start throws, and the Catch there shows the message.
    ''' </summary>
    Private thrDownload As New System.Threading.Thread(AddressOf DownloadFile)
    Private blnCancel As Boolean = False
    ''' <summary>
    ''' Set to 0 while downloading, 1 when the read loop ends, and 2 on an exception with the text
    ''' in strErrMsg. It is written on the download thread and read by others through
    ''' DownloadStatus.
    ''' </summary>
    Private intDownloadStatus As Integer = 0
    Private frm As frmUpdate
    ''' <summary>
    ''' Counts buffer reads, not bytes, because each read returns up to 1024 bytes.
    ''' </summary>
    Public intUPDCount As Integer
    Public strErrMsg As String
    Public StrDownloadingVersion As String

    Public Sub New()
    End Sub

    Public Sub Show(ByVal pParent As Object)
        ' frm must exist before DouwloadUpdates runs, because that method starts frm.Timer1.
        frm = New frmUpdate
        frm.ClassObject = Me
        frm.ShowDialog(pParent)
    End Sub

    Property CancelProcess() As Boolean
        Get
            Return blnCancel
        End Get
        Set(ByVal value As Boolean)
            blnCancel = value
        End Set
    End Property

    Property DownloadStatus() As Integer
        Get
            Return intDownloadStatus
        End Get
        Set(ByVal value As Integer)
            intDownloadStatus = value
        End Set
    End Property

    Public Function DouwloadUpdates() As Boolean
        Try

            ' Status and counter are reset before the thread starts, so nothing that reads them
            ' sees values from a previous attempt. strSource must already hold the URL set by
            ' CheckUpdates.
            intDownloadStatus = 0
            frm.Timer1.Interval = 100
            intUPDCount = 0
            frm.Timer1.Enabled = True
            strDestination = My.Computer.FileSystem.CurrentDirectory & "\TTUpdate.msi"
            thrDownload.Start()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Private Sub DownloadFile()
        Dim Request As System.Net.HttpWebRequest = Nothing
        Dim Response As System.Net.HttpWebResponse = Nothing
        Dim FileOStream As System.IO.FileStream = Nothing
        Dim ResponseStream As System.IO.Stream = Nothing
        Dim bytesRead1 As Integer
        Dim intCnt As Integer
        Dim intBufferSize As Integer = 1024
        Dim Buffer() As Byte
        intCnt = 0
        ' Declaring Buffer(1024) gives indexes 0 to 1024, which is 1025 bytes, while each Read
        ' asks for at most 1024.
        ReDim Preserve Buffer(intBufferSize)
        Try
            Request = WebRequest.Create(strSource)
            Response = Request.GetResponse()
            FileOStream = New System.IO.FileStream(strDestination, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            ResponseStream = Response.GetResponseStream()
            intUPDCount = 0

            ' The loop ends when Read returns 0 at end of stream, or when CancelProcess is set
            ' from another thread. Status 1 is set in both cases.
            While Not blnCancel
                bytesRead1 = ResponseStream.Read(Buffer, 0, intBufferSize)
                If bytesRead1 > 0 Then
                    FileOStream.Write(Buffer, 0, bytesRead1)
                Else
                    Exit While
                End If
                ' For example, a 3000-byte response read as 1024, 1024 and 952 bytes leaves the
                ' count at 3.
                intUPDCount = intUPDCount + 1
            End While
            intDownloadStatus = 1

        Catch ex As Exception
            strErrMsg = ex.Message
            intDownloadStatus = 2
        Finally
            If Not ResponseStream Is Nothing Then
                ResponseStream.Close()
                ResponseStream = Nothing
            End If
            If Not FileOStream Is Nothing Then
                FileOStream.Close()
                FileOStream = Nothing
            End If
            If Not Response Is Nothing Then
                Response.Close()
                Response = Nothing
            End If
            If Not Request Is Nothing Then
                Request = Nothing
            End If
            Buffer = Nothing
        End Try

    End Sub

    Public Function CheckUpdates() As Boolean
        Dim arrStr() As String

        Try
            ' ReDim Preserve pads the array to five elements, so a two-part version such as "2.1"
            ' leaves arrStr(2) as Nothing instead of throwing on the index.
            arrStr = Split(Application.ProductVersion, ".")
            ReDim Preserve arrStr(4)
            Dim upd As New updateapps.UpdateApps
            Dim info As updateapps.UpdateInfo = upd.GetUpdateInfo("TripTotal", "DESKTOP", arrStr(0), arrStr(1), arrStr(2))
            ' On any exception, CheckUpdates keeps its default of False and strSource keeps its
            ' old value.
            CheckUpdates = info.IsAvailable
            strSource = info.Url
            StrDownloadingVersion = info.newVersion
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

End Class
