' Stand-in for TripTotal's update web service (the ASMX service at updateapps.asmx that the
' proxy src/updateapps/Reference.vb calls). The real service can't be had, so this small
' console program answers its one operation on the local machine.
'
' Usage:   mono UpdateServer.exe <port> <packageFolder>
' Listens: http://127.0.0.1:<port>/ (System.Net.HttpListener) until the process is killed.
'
' POST (any path, e.g. /updateapps.asmx), SOAP 1.1, SOAPAction "ixmeza.com/GetUpdateInfo",
'   body element GetUpdateInfo (namespace ixmeza.com) with name, arch, maj, min, bld.
'   Packages: files in <packageFolder> named <name>-<version>.msi, where <name> is the name
'   asked for (the program asks "TripTotal", compared without regard to case) and <version> is
'   1 to 4 dot-separated whole numbers (missing parts count as 0), e.g. TripTotal-1.07.msi,
'   TripTotal-1.7.2.msi. arch is not used. The newest package is compared with maj.min.bld:
'     newer  -> IsAvailable true,  newVersion = <version> as written in the file name,
'               Url = http://127.0.0.1:<port>/<file name>
'     else   -> IsAvailable false, newVersion = newest <version> found ("" when none), Url = ""
'   Anything else sent by POST gets a SOAP Fault (HTTP 500).
' GET /<file name> returns the bytes of that file of <packageFolder> (only files directly in the
'   folder); anything else is 404.
' One request is handled at a time; one line per request is written to standard output.
Imports System.Globalization
Imports System.Net
Imports System.Text
Imports System.Xml

''' <summary>
''' Serves one request at a time from a single HttpListener loop in Main: POST goes to HandleSoap,
''' while GET and HEAD go to HandleGet. Any exception while handling is written to the console and
''' the response is aborted, so the loop keeps accepting. HandleSoap reads a body of at most 64 KiB
''' and checks the SOAPAction, which may also be missing. It parses the envelope with DTDs refused,
''' then FindNewest scans the package folder. Compare orders versions as four whole numbers, with
''' missing parts set to 0. For example, asking 1.7.0 gives {1,7,0,0}; against TripTotal-1.07.msi
''' {1,7,0,0} and TripTotal-1.7.2.msi {1,7,2,0}, the second wins and is offered. When two files hold
''' equal versions, the one listed first stays, because replacement needs Compare above 0. mPort and
''' mFolder are set once in Main and only read afterwards.
''' </summary>
Module Program
    Private Const ServiceNs As String = "ixmeza.com"
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const MaxRequestBytes As Integer = 65536

    Private mPort As Integer
    Private mFolder As String

    Function Main(ByVal args As String()) As Integer
        If args.Length <> 2 OrElse Not Integer.TryParse(args(0), mPort) OrElse mPort < 1 OrElse mPort > 65535 Then
            Console.Error.WriteLine("usage: mono UpdateServer.exe <port> <packageFolder>")
            Return 2
        End If
        mFolder = Path.GetFullPath(args(1))
        If Not Directory.Exists(mFolder) Then
            Console.Error.WriteLine("package folder not found: " & mFolder)
            Return 2
        End If

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & mPort & "/")
        listener.Start()
        Console.WriteLine("UpdateServer listening on http://127.0.0.1:" & mPort & "/ serving " & mFolder)
        Console.Out.Flush()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Handle(context)
            Catch ex As Exception
                Console.WriteLine("error: " & ex.Message)
                Try
                    context.Response.Abort()
                Catch
                End Try
            End Try
            Console.Out.Flush()
        Loop
    End Function

    Private Sub Handle(ByVal context As HttpListenerContext)
        Dim request As HttpListenerRequest = context.Request
        Select Case request.HttpMethod.ToUpperInvariant()
            Case "POST"
                HandleSoap(context)
            Case "GET", "HEAD"
                HandleGet(context, request.HttpMethod.ToUpperInvariant() = "HEAD")
            Case Else
                SendText(context, 405, "text/plain", "Method not allowed")
                Log(request, 405)
        End Select
    End Sub

    ' ---- SOAP: GetUpdateInfo ----

    Private Sub HandleSoap(ByVal context As HttpListenerContext)
        Dim request As HttpListenerRequest = context.Request
        Dim body As Byte()
        Try
            body = ReadBody(request)
        Catch ex As Exception
            SendFault(context, "soap:Client", ex.Message)
            Log(request, 500, ex.Message)
            Return
        End Try

        Dim action As String = If(request.Headers("SOAPAction"), "").Trim().Trim(""""c)
        If action <> "" AndAlso action <> ServiceNs & "/GetUpdateInfo" Then
            SendFault(context, "soap:Client", "Unknown SOAPAction: " & action)
            Log(request, 500, "unknown action")
            Return
        End If

        Dim doc As New XmlDocument()
        doc.XmlResolver = Nothing
        Try
            Using ms As New MemoryStream(body)
                Dim settings As New XmlReaderSettings()
                settings.DtdProcessing = DtdProcessing.Prohibit
                settings.XmlResolver = Nothing
                Using reader As XmlReader = XmlReader.Create(ms, settings)
                    doc.Load(reader)
                End Using
            End Using
        Catch ex As XmlException
            SendFault(context, "soap:Client", "Request is not well-formed XML: " & ex.Message)
            Log(request, 500, "bad xml")
            Return
        End Try

        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("soap", SoapNs)
        ns.AddNamespace("u", ServiceNs)
        Dim op As XmlNode = doc.SelectSingleNode("/soap:Envelope/soap:Body/u:GetUpdateInfo", ns)
        If op Is Nothing Then
            SendFault(context, "soap:Client", "Expected a SOAP 1.1 envelope with GetUpdateInfo in namespace " & ServiceNs)
            Log(request, 500, "no GetUpdateInfo")
            Return
        End If

        Dim name As String = ChildText(op, ns, "name")
        Dim arch As String = ChildText(op, ns, "arch")
        Dim asked(3) As Integer
        Dim parts As String() = {"maj", "min", "bld"}
        For i As Integer = 0 To 2
            Dim t As String = ChildText(op, ns, parts(i))
            If t = "" Then t = "0"
            If Not Integer.TryParse(t, NumberStyles.Integer, CultureInfo.InvariantCulture, asked(i)) Then
                SendFault(context, "soap:Client", "Not a whole number: " & parts(i) & "=" & t)
                Log(request, 500, "bad number")
                Return
            End If
        Next

        Dim newestFile As String = Nothing
        Dim newestText As String = ""
        Dim newest As Integer() = Nothing
        FindNewest(name, newestFile, newestText, newest)

        Dim available As Boolean = newest IsNot Nothing AndAlso Compare(newest, asked) > 0
        Dim url As String = ""
        If available Then
            url = "http://127.0.0.1:" & mPort & "/" & Uri.EscapeDataString(newestFile)
        End If

        SendText(context, 200, "text/xml; charset=utf-8", BuildResponse(url, available, newestText))
        Log(request, 200, String.Format(CultureInfo.InvariantCulture,
            "GetUpdateInfo name={0} arch={1} asked={2}.{3}.{4} newest={5} IsAvailable={6}",
            name, arch, asked(0), asked(1), asked(2), If(newestText = "", "(none)", newestText), available))
    End Sub

    Private Function ChildText(ByVal op As XmlNode, ByVal ns As XmlNamespaceManager, ByVal child As String) As String
        Dim n As XmlNode = op.SelectSingleNode("u:" & child, ns)
        If n Is Nothing Then Return ""
        Return n.InnerText.Trim()
    End Function

    ''' <summary>The newest &lt;name&gt;-&lt;version&gt;.msi in the folder, or nothing.</summary>
    Private Sub FindNewest(ByVal name As String, ByRef file As String, ByRef versionText As String, ByRef version As Integer())
        Dim prefix As String = name & "-"
        For Each full As String In Directory.GetFiles(mFolder)
            Dim fileName As String = Path.GetFileName(full)
            If Not fileName.StartsWith(prefix, StringComparison.OrdinalIgnoreCase) Then Continue For
            If Not fileName.EndsWith(".msi", StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim text As String = fileName.Substring(prefix.Length, fileName.Length - prefix.Length - 4)
            Dim v As Integer() = ParseVersion(text)
            If v Is Nothing Then Continue For
            If version Is Nothing OrElse Compare(v, version) > 0 Then
                version = v
                versionText = text
                file = fileName
            End If
        Next
    End Sub

    Private Function ParseVersion(ByVal text As String) As Integer()
        Dim parts As String() = text.Split("."c)
        If parts.Length < 1 OrElse parts.Length > 4 Then Return Nothing
        Dim v(3) As Integer
        For i As Integer = 0 To parts.Length - 1
            If parts(i) = "" Then Return Nothing
            For Each ch As Char In parts(i)
                If ch < "0"c OrElse ch > "9"c Then Return Nothing
            Next
            If Not Integer.TryParse(parts(i), NumberStyles.None, CultureInfo.InvariantCulture, v(i)) Then Return Nothing
        Next
        Return v
    End Function

    Private Function Compare(ByVal a As Integer(), ByVal b As Integer()) As Integer
        For i As Integer = 0 To 3
            If a(i) <> b(i) Then Return a(i).CompareTo(b(i))
        Next
        Return 0
    End Function

    Private Function BuildResponse(ByVal url As String, ByVal available As Boolean, ByVal newVersion As String) As String
        Dim sb As New StringBuilder()
        Dim settings As New XmlWriterSettings()
        settings.OmitXmlDeclaration = True
        Using w As XmlWriter = XmlWriter.Create(sb, settings)
            w.WriteStartElement("soap", "Envelope", SoapNs)
            w.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
            w.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
            w.WriteStartElement("soap", "Body", SoapNs)
            w.WriteStartElement("GetUpdateInfoResponse", ServiceNs)
            w.WriteStartElement("GetUpdateInfoResult", ServiceNs)
            w.WriteElementString("Url", ServiceNs, url)
            w.WriteElementString("IsAvailable", ServiceNs, If(available, "true", "false"))
            w.WriteElementString("newVersion", ServiceNs, newVersion)
            w.WriteEndElement()
            w.WriteEndElement()
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & sb.ToString()
    End Function

    Private Sub SendFault(ByVal context As HttpListenerContext, ByVal code As String, ByVal message As String)
        Dim sb As New StringBuilder()
        Dim settings As New XmlWriterSettings()
        settings.OmitXmlDeclaration = True
        Using w As XmlWriter = XmlWriter.Create(sb, settings)
            w.WriteStartElement("soap", "Envelope", SoapNs)
            w.WriteStartElement("soap", "Body", SoapNs)
            w.WriteStartElement("soap", "Fault", SoapNs)
            w.WriteElementString("faultcode", code)
            w.WriteElementString("faultstring", message)
            w.WriteEndElement()
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        SendText(context, 500, "text/xml; charset=utf-8", "<?xml version=""1.0"" encoding=""utf-8""?>" & sb.ToString())
    End Sub

    ' ---- GET: package bytes ----

    Private Sub HandleGet(ByVal context As HttpListenerContext, ByVal headOnly As Boolean)
        Dim request As HttpListenerRequest = context.Request
        Dim wanted As String = Uri.UnescapeDataString(request.Url.AbsolutePath.TrimStart("/"c))
        Dim full As String = Nothing
        If wanted <> "" AndAlso wanted.IndexOfAny(New Char() {"/"c, "\"c}) < 0 AndAlso
           wanted <> "." AndAlso wanted <> ".." AndAlso wanted.IndexOfAny(Path.GetInvalidFileNameChars()) < 0 Then
            Dim candidate As String = Path.Combine(mFolder, wanted)
            If File.Exists(candidate) Then full = candidate
        End If
        If full Is Nothing Then
            SendText(context, 404, "text/plain", "Not found")
            Log(request, 404)
            Return
        End If

        Dim response As HttpListenerResponse = context.Response
        Using input As FileStream = File.OpenRead(full)
            response.StatusCode = 200
            response.ContentType = "application/octet-stream"
            response.ContentLength64 = input.Length
            If Not headOnly Then
                Dim buffer(65535) As Byte
                Dim n As Integer = input.Read(buffer, 0, buffer.Length)
                Do While n > 0
                    response.OutputStream.Write(buffer, 0, n)
                    n = input.Read(buffer, 0, buffer.Length)
                Loop
            End If
            response.OutputStream.Close()
            Log(request, 200, input.Length & " bytes")
        End Using
    End Sub

    ' ---- helpers ----

    Private Function ReadBody(ByVal request As HttpListenerRequest) As Byte()
        If request.ContentLength64 > MaxRequestBytes Then
            Throw New InvalidDataException("Request body too large.")
        End If
        Using ms As New MemoryStream()
            Dim buffer(8191) As Byte
            Dim n As Integer = request.InputStream.Read(buffer, 0, buffer.Length)
            Do While n > 0
                ms.Write(buffer, 0, n)
                If ms.Length > MaxRequestBytes Then Throw New InvalidDataException("Request body too large.")
                n = request.InputStream.Read(buffer, 0, buffer.Length)
            Loop
            Return ms.ToArray()
        End Using
    End Function

    Private Sub SendText(ByVal context As HttpListenerContext, ByVal status As Integer, ByVal contentType As String, ByVal text As String)
        Dim bytes As Byte() = New UTF8Encoding(False).GetBytes(text)
        Dim response As HttpListenerResponse = context.Response
        response.StatusCode = status
        response.ContentType = contentType
        response.ContentLength64 = bytes.Length
        response.OutputStream.Write(bytes, 0, bytes.Length)
        response.OutputStream.Close()
    End Sub

    Private Sub Log(ByVal request As HttpListenerRequest, ByVal status As Integer, Optional ByVal note As String = "")
        Console.WriteLine(DateTime.Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture) & " " &
                          request.HttpMethod & " " & request.Url.PathAndQuery & " -> " & status &
                          If(note = "", "", " " & note))
    End Sub
End Module
