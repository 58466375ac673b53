' Calls a SOAP web service operation, GetUpdateInfo, which takes an application name, an
' architecture string and major, minor and build numbers and returns an UpdateInfo holding a URL,
' an availability flag and a new version string. Callers either block on GetUpdateInfo or start
' GetUpdateInfoAsync, whose callback turns the base class's InvokeCompletedEventArgs into
' GetUpdateInfoCompletedEventArgs and raises GetUpdateInfoCompleted. The constructor and the
' shadowed Url and UseDefaultCredentials properties share one flag. With it, default credentials
' that were switched on for a localhost endpoint are switched off again when the URL moves
' elsewhere, unless the caller set them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace updateapps
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="UpdateAppsSoap", [Namespace]:="ixmeza.com")>  _
    Public Class UpdateApps
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private GetUpdateInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has assigned UseDefaultCredentials, or when the starting URL is not
        ''' local; only while it is false may a Url change reset the credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings and is assigned through the shadowed
            ' Url, whose credential check has no effect while the previous URL is empty or not
            ' local.
            Me.Url = My.MySettings.Default.TripTotal_updateapps_UpdateApps
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Marks the credentials as automatic, so a later move to a non-local URL switches
                ' them off.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: starting at a localhost address on port 8080 with automatic
                ' credentials, then setting a remote host URL, turns UseDefaultCredentials off. If
                ' the caller had assigned the property, it is left as it is.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any explicit assignment, even of the current value, stops Url from changing the
                ' credentials later.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event GetUpdateInfoCompleted As GetUpdateInfoCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("ixmeza.com/GetUpdateInfo", RequestNamespace:="ixmeza.com", ResponseNamespace:="ixmeza.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUpdateInfo(ByVal name As String, ByVal arch As String, ByVal maj As Integer, ByVal min As Integer, ByVal bld As Integer) As UpdateInfo
            ' Invoke sends the five arguments in this order and blocks until the reply arrives;
            ' the first element of the reply holds the deserialized UpdateInfo.
            Dim results() As Object = Me.Invoke("GetUpdateInfo", New Object() {name, arch, maj, min, bld})
            Return CType(results(0),UpdateInfo)
        End Function
        
        Public Overloads Sub GetUpdateInfoAsync(ByVal name As String, ByVal arch As String, ByVal maj As Integer, ByVal min As Integer, ByVal bld As Integer)
            Me.GetUpdateInfoAsync(name, arch, maj, min, bld, Nothing)
        End Sub
        
        Public Overloads Sub GetUpdateInfoAsync(ByVal name As String, ByVal arch As String, ByVal maj As Integer, ByVal min As Integer, ByVal bld As Integer, ByVal userState As Object)
            ' The callback delegate is created on the first async call and reused for later ones.
            If (Me.GetUpdateInfoOperationCompleted Is Nothing) Then
                Me.GetUpdateInfoOperationCompleted = AddressOf Me.OnGetUpdateInfoOperationCompleted
            End If
            ' userState identifies this call to CancelAsync and comes back in the completed event
            ' arguments.
            Me.InvokeAsync("GetUpdateInfo", New Object() {name, arch, maj, min, bld}, Me.GetUpdateInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUpdateInfoOperationCompleted(ByVal arg As Object)
            ' With no subscribers, the result of the call is dropped.
            If (Not (Me.GetUpdateInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUpdateInfoCompleted(Me, New GetUpdateInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call that was started with the same userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Mapped by XmlSerializer in the service's namespace; each property name, including the
    ''' lowercase newVersion, becomes its XML element name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="ixmeza.com"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Serializable()>  _
    Public Class UpdateInfo
        Inherits Object
        
        Private urlField As String
        
        Private isAvailableField As Boolean
        
        Private newVersionField As String
        
        Public Property Url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property
        
        Public Property IsAvailable() As Boolean
            Get
                Return Me.isAvailableField
            End Get
            Set
                Me.isAvailableField = value
            End Set
        End Property
        
        Public Property newVersion() As String
            Get
                Return Me.newVersionField
            End Get
            Set
                Me.newVersionField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUpdateInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateInfo
            Get
                ' If the call failed, this throws the stored error wrapped in a
                ' TargetInvocationException; if the call was cancelled, it throws an
                ' InvalidOperationException. The first result is read only after these checks.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handlers of GetUpdateInfoCompleted must match this signature; e carries either the result or
    ''' the error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetUpdateInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetUpdateInfoCompletedEventArgs)
    
End Namespace
