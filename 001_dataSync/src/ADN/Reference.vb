' Client proxies for a remote SOAP import service that offers three operations, each taking an XML
' request string and returning a string. Two proxy classes carry the same members: one runs on the
' WSE 3 client protocol and the other on the plain SoapHttpClientProtocol. Each operation has a
' blocking method built on Invoke, and a pair of async methods built on InvokeAsync that report
' through a typed event and its event-args class. Both constructors take the endpoint from
' application settings. The shadowed Url and UseDefaultCredentials properties share a flag, so
' that default credentials switched on automatically for a local endpoint are switched off again
' if the proxy is pointed elsewhere.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Microsoft.Web.Services3

Namespace ADN
    
    ''' <summary>
    ''' Proxy on the WSE 3 client protocol; its members match the SoapHttpClientProtocol proxy
    ''' below. The binding attribute names the SOAP binding that the method attributes below belong
    ''' to. DebuggerStepThrough makes the debugger step over these members instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AspDotNetStorefront Import WebServiceSoap", [Namespace]:="http://www.aspdotnetstorefront.com/")>  _
    Public Class AspDotNetStorefrontImportWebServiceWse
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Completion callback for DoItWSE3Async, created on the first async call and reused for
        ''' every later one; the two fields after it do the same for the other operations.
        ''' </summary>
        Private DoItWSE3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private DoItUsernamePwdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DoItOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only in one case: the constructor switched default credentials on by itself for a
        ''' local endpoint. Any assignment through the public UseDefaultCredentials setter, or a
        ''' non-local starting URL, makes it True, and the Url setter then never changes
        ''' credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigned through the shadowed Url setter. The flag still holds its Boolean default
            ' of False here, so that setter's reset depends only on whatever URL the base class
            ' held before this line.
            Me.Url = My.MySettings.Default.dataSync_ADN_AspDotNetStorefront_x0020_Import_x0020_WebService
            ' Example: an endpoint on host localhost, port 8080, counts as local, so the calling
            ' Windows identity is sent by default; the same host on port 80 does not count as
            ' local.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the line above, because the public setter just set the flag to
                ' True; clearing it marks the credentials as automatic so a later Url change may
                ' undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting endpoint is treated as if credentials were chosen by the
                ' caller, so later Url changes leave UseDefaultCredentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The setter turns default credentials off only when all three hold: the current URL is
        ''' local, the credentials were enabled automatically, and the new URL is not local.
        ''' Example: localhost port 8080 to another host clears them; localhost port 8080 to
        ''' localhost port 9000 keeps them.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written to the base property directly so the flag stays False; a later move
                    ' back to a local URL does not turn credentials on again.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment here, True or False, marks the choice as the caller's, which stops the
        ''' Url setter from ever overriding it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only for calls started through DoItWSE3Async; the blocking DoItWSE3 returns its
        ''' string directly and raises nothing.
        ''' </summary>
        Public Event DoItWSE3Completed As DoItWSE3CompletedEventHandler
        
        Public Event DoItUsernamePwdCompleted As DoItUsernamePwdCompletedEventHandler
        
        Public Event DoItCompleted As DoItCompletedEventHandler
        
        ''' <summary>
        ''' The attribute fixes the SOAP action and namespaces; with document/literal wrapped style
        ''' the parameter names become the request's element names, so renaming a parameter changes
        ''' the message on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.aspdotnetstorefront.com/DoItWSE3", RequestNamespace:="http://www.aspdotnetstorefront.com/", ResponseNamespace:="http://www.aspdotnetstorefront.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DoItWSE3(ByVal XmlInputRequestString As String) As String
            ' Invoke finds the SOAP metadata by method name, serializes the arguments in array
            ' order, and blocks until the response arrives; element 0 of the returned array is the
            ' service's return value.
            Dim results() As Object = Me.Invoke("DoItWSE3", New Object() {XmlInputRequestString})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState; a caller who needs to tell calls apart, or to cancel one,
        ''' should use the overload below.
        ''' </summary>
        Public Overloads Sub DoItWSE3Async(ByVal XmlInputRequestString As String)
            Me.DoItWSE3Async(XmlInputRequestString, Nothing)
        End Sub
        
        Public Overloads Sub DoItWSE3Async(ByVal XmlInputRequestString As String, ByVal userState As Object)
            If (Me.DoItWSE3OperationCompleted Is Nothing) Then
                Me.DoItWSE3OperationCompleted = AddressOf Me.OnDoItWSE3OperationCompleted
            End If
            ' Returns at once. userState is handed back in the completion event args and is the
            ' key CancelAsync uses to find this call.
            Me.InvokeAsync("DoItWSE3", New Object() {XmlInputRequestString}, Me.DoItWSE3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the async call ends, through the callback given to InvokeAsync; arg is the
        ''' InvokeCompletedEventArgs built by the base class.
        ''' </summary>
        Private Sub OnDoItWSE3OperationCompleted(ByVal arg As Object)
            ' DoItWSE3CompletedEvent is the backing field VB creates for the event. When no
            ' handler is attached, the outcome, including any error, is dropped silently.
            If (Not (Me.DoItWSE3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, error, cancel flag and userState go through unchanged; a failed or
                ' cancelled call still raises the event, and the error surfaces only when a
                ' handler reads Result.
                RaiseEvent DoItWSE3Completed(Me, New DoItWSE3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' E-mail and password are sent as ordinary elements of the SOAP body, ahead of the XML
        ''' request, in the order they appear in the argument array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.aspdotnetstorefront.com/DoItUsernamePwd", RequestNamespace:="http://www.aspdotnetstorefront.com/", ResponseNamespace:="http://www.aspdotnetstorefront.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DoItUsernamePwd(ByVal AuthenticationEMail As String, ByVal AuthenticationPassword As String, ByVal XmlInputRequestString As String) As String
            Dim results() As Object = Me.Invoke("DoItUsernamePwd", New Object() {AuthenticationEMail, AuthenticationPassword, XmlInputRequestString})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub DoItUsernamePwdAsync(ByVal AuthenticationEMail As String, ByVal AuthenticationPassword As String, ByVal XmlInputRequestString As String)
            Me.DoItUsernamePwdAsync(AuthenticationEMail, AuthenticationPassword, XmlInputRequestString, Nothing)
        End Sub
        
        Public Overloads Sub DoItUsernamePwdAsync(ByVal AuthenticationEMail As String, ByVal AuthenticationPassword As String, ByVal XmlInputRequestString As String, ByVal userState As Object)
            If (Me.DoItUsernamePwdOperationCompleted Is Nothing) Then
                Me.DoItUsernamePwdOperationCompleted = AddressOf Me.OnDoItUsernamePwdOperationCompleted
            End If
            Me.InvokeAsync("DoItUsernamePwd", New Object() {AuthenticationEMail, AuthenticationPassword, XmlInputRequestString}, Me.DoItUsernamePwdOperationCompleted, userState)
        End Sub
        
        Private Sub OnDoItUsernamePwdOperationCompleted(ByVal arg As Object)
            If (Not (Me.DoItUsernamePwdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DoItUsernamePwdCompleted(Me, New DoItUsernamePwdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameters and string result as DoItUsernamePwd; only the SOAP action and the
        ''' operation's element name differ, so the server tells the two apart by those alone.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.aspdotnetstorefront.com/DoIt", RequestNamespace:="http://www.aspdotnetstorefront.com/", ResponseNamespace:="http://www.aspdotnetstorefront.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DoIt(ByVal AuthenticationEMail As String, ByVal AuthenticationPassword As String, ByVal XmlInputRequestString As String) As String
            Dim results() As Object = Me.Invoke("DoIt", New Object() {AuthenticationEMail, AuthenticationPassword, XmlInputRequestString})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub DoItAsync(ByVal AuthenticationEMail As String, ByVal AuthenticationPassword As String, ByVal XmlInputRequestString As String)
            Me.DoItAsync(AuthenticationEMail, AuthenticationPassword, XmlInputRequestString, Nothing)
        End Sub
        
        Public Overloads Sub DoItAsync(ByVal AuthenticationEMail As String, ByVal AuthenticationPassword As String, ByVal XmlInputRequestString As String, ByVal userState As Object)
            If (Me.DoItOperationCompleted Is Nothing) Then
                Me.DoItOperationCompleted = AddressOf Me.OnDoItOperationCompleted
            End If
            Me.InvokeAsync("DoIt", New Object() {AuthenticationEMail, AuthenticationPassword, XmlInputRequestString}, Me.DoItOperationCompleted, userState)
        End Sub
        
        Private Sub OnDoItOperationCompleted(ByVal arg As Object)
            If (Not (Me.DoItCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DoItCompleted(Me, New DoItCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call started with this userState; its completion event then
        ''' reports Cancelled, and reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only when the host is literally localhost, in any letter case, and the port is 1024
        ''' or higher. Example: a loopback address written as digits does not match, and neither
        ''' does localhost on the default port 80. Nothing or an empty string gives False; a string
        ''' that is not an absolute URI makes the Uri constructor throw.
        ''' </summary>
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
    ''' Same operations, events and credential handling as the WSE proxy above, but on the standard
    ''' SoapHttpClientProtocol, so no WSE pipeline processes its messages. It reads the same setting
    ''' for its endpoint and uses the same completion types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AspDotNetStorefront Import WebServiceSoap", [Namespace]:="http://www.aspdotnetstorefront.com/")>  _
    Public Class AspDotNetStorefrontImportWebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private DoItWSE3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private DoItUsernamePwdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DoItOperationCompleted As System.Threading.SendOrPostCallback
        
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Same order-sensitive setup as the WSE proxy: set the URL, then possibly enable default
        ''' credentials and clear the flag that the public setter just raised.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.dataSync_ADN_AspDotNetStorefront_x0020_Import_x0020_WebService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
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
                ' Resets default credentials only when leaving a local endpoint whose credentials
                ' were enabled automatically; see the WSE proxy's setter for a worked case.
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
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event DoItWSE3Completed As DoItWSE3CompletedEventHandler
        
        Public Event DoItUsernamePwdCompleted As DoItUsernamePwdCompletedEventHandler
        
        Public Event DoItCompleted As DoItCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.aspdotnetstorefront.com/DoItWSE3", RequestNamespace:="http://www.aspdotnetstorefront.com/", ResponseNamespace:="http://www.aspdotnetstorefront.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DoItWSE3(ByVal XmlInputRequestString As String) As String
            ' Blocks the calling thread for the whole round trip; on a UI thread prefer the async
            ' overloads below.
            Dim results() As Object = Me.Invoke("DoItWSE3", New Object() {XmlInputRequestString})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub DoItWSE3Async(ByVal XmlInputRequestString As String)
            Me.DoItWSE3Async(XmlInputRequestString, Nothing)
        End Sub
        
        Public Overloads Sub DoItWSE3Async(ByVal XmlInputRequestString As String, ByVal userState As Object)
            If (Me.DoItWSE3OperationCompleted Is Nothing) Then
                Me.DoItWSE3OperationCompleted = AddressOf Me.OnDoItWSE3OperationCompleted
            End If
            ' The completion callback is posted through the base class's async machinery rather
            ' than called on the thread that finishes the request.
            Me.InvokeAsync("DoItWSE3", New Object() {XmlInputRequestString}, Me.DoItWSE3OperationCompleted, userState)
        End Sub
        
        Private Sub OnDoItWSE3OperationCompleted(ByVal arg As Object)
            ' Without a subscriber the completed call's outcome and any error are dropped.
            If (Not (Me.DoItWSE3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DoItWSE3Completed(Me, New DoItWSE3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.aspdotnetstorefront.com/DoItUsernamePwd", RequestNamespace:="http://www.aspdotnetstorefront.com/", ResponseNamespace:="http://www.aspdotnetstorefront.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DoItUsernamePwd(ByVal AuthenticationEMail As String, ByVal AuthenticationPassword As String, ByVal XmlInputRequestString As String) As String
            Dim results() As Object = Me.Invoke("DoItUsernamePwd", New Object() {AuthenticationEMail, AuthenticationPassword, XmlInputRequestString})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub DoItUsernamePwdAsync(ByVal AuthenticationEMail As String, ByVal AuthenticationPassword As String, ByVal XmlInputRequestString As String)
            Me.DoItUsernamePwdAsync(AuthenticationEMail, AuthenticationPassword, XmlInputRequestString, Nothing)
        End Sub
        
        Public Overloads Sub DoItUsernamePwdAsync(ByVal AuthenticationEMail As String, ByVal AuthenticationPassword As String, ByVal XmlInputRequestString As String, ByVal userState As Object)
            If (Me.DoItUsernamePwdOperationCompleted Is Nothing) Then
                Me.DoItUsernamePwdOperationCompleted = AddressOf Me.OnDoItUsernamePwdOperationCompleted
            End If
            ' Credentials go into the argument array in the same order as the blocking
            ' DoItUsernamePwd sends them.
            Me.InvokeAsync("DoItUsernamePwd", New Object() {AuthenticationEMail, AuthenticationPassword, XmlInputRequestString}, Me.DoItUsernamePwdOperationCompleted, userState)
        End Sub
        
        Private Sub OnDoItUsernamePwdOperationCompleted(ByVal arg As Object)
            If (Not (Me.DoItUsernamePwdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DoItUsernamePwdCompleted(Me, New DoItUsernamePwdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.aspdotnetstorefront.com/DoIt", RequestNamespace:="http://www.aspdotnetstorefront.com/", ResponseNamespace:="http://www.aspdotnetstorefront.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DoIt(ByVal AuthenticationEMail As String, ByVal AuthenticationPassword As String, ByVal XmlInputRequestString As String) As String
            Dim results() As Object = Me.Invoke("DoIt", New Object() {AuthenticationEMail, AuthenticationPassword, XmlInputRequestString})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub DoItAsync(ByVal AuthenticationEMail As String, ByVal AuthenticationPassword As String, ByVal XmlInputRequestString As String)
            Me.DoItAsync(AuthenticationEMail, AuthenticationPassword, XmlInputRequestString, Nothing)
        End Sub
        
        Public Overloads Sub DoItAsync(ByVal AuthenticationEMail As String, ByVal AuthenticationPassword As String, ByVal XmlInputRequestString As String, ByVal userState As Object)
            If (Me.DoItOperationCompleted Is Nothing) Then
                Me.DoItOperationCompleted = AddressOf Me.OnDoItOperationCompleted
            End If
            ' userState must be the same object later given to CancelAsync for that call to be
            ' cancelled.
            Me.InvokeAsync("DoIt", New Object() {AuthenticationEMail, AuthenticationPassword, XmlInputRequestString}, Me.DoItOperationCompleted, userState)
        End Sub
        
        Private Sub OnDoItOperationCompleted(ByVal arg As Object)
            If (Not (Me.DoItCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DoItCompleted(Me, New DoItCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Building a Uri throws on a relative or malformed URL, so a bad setting value fails
            ' in the constructor rather than at the first call.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Typed completion data for DoItWSE3Async. Error, Cancelled and UserState come from
    ''' AsyncCompletedEventArgs; this class adds only the string result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DoItWSE3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The response array from the base class, kept as given; element 0 holds the operation's
        ''' return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, the proxies' completion handlers, creates these
        ''' objects.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws InvalidOperationException if the call was cancelled, or
                ' TargetInvocationException wrapping Error if it failed, so check those first when
                ' the handler must not throw.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DoItUsernamePwdCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same guard as the other result accessors: it rethrows a failure or cancellation before
        ''' element 0 is read.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DoItCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Receives the base class's result array together with the error, cancel flag and
        ''' userState, and keeps them for the handler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' A handler that reads Result without checking Error or Cancelled gets the stored
                ' failure rethrown here.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for DoItWSE3Completed; sender is the proxy instance that ran the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub DoItWSE3CompletedEventHandler(ByVal sender As Object, ByVal e As DoItWSE3CompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for DoItUsernamePwdCompleted; both proxy classes raise their event with
    ''' this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub DoItUsernamePwdCompletedEventHandler(ByVal sender As Object, ByVal e As DoItUsernamePwdCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for DoItCompleted; e.Result throws if the call failed or was cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub DoItCompletedEventHandler(ByVal sender As Object, ByVal e As DoItCompletedEventArgs)
End Namespace
