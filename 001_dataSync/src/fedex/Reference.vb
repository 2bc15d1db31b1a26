Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports dataSync.fedex2

Namespace fedex
    
    ''' <summary>
    ''' SOAP client for the ship service. The five operations each come in a blocking form and an
    ''' event-based Async form. One instance keeps one completion delegate per operation for all of
    ''' its Async calls.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ShipServiceSoapBinding", [Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShipService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the completion delegate that processShipmentAsync passes to InvokeAsync. It is
        ''' Nothing until the first asynchronous processShipment call on this instance. After that
        ''' it points at OnprocessShipmentOperationCompleted for the life of the object.
        ''' </summary>
        Private processShipmentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Plays the same role for deleteShipmentAsync, pointing at
        ''' OndeleteShipmentOperationCompleted once the first asynchronous delete has been started.
        ''' </summary>
        Private deleteShipmentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Plays the same role for processEMailLabelAsync. Each operation keeps its own delegate,
        ''' so a completion is routed only to the event of the operation that started it.
        ''' </summary>
        Private processEMailLabelOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Plays the same role for cancelEMailLabelAsync. It is filled on first use and reused by
        ''' every later call.
        ''' </summary>
        Private cancelEMailLabelOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Plays the same role for closeAsync, pointing at OncloseOperationCompleted after the
        ''' first asynchronous close.
        ''' </summary>
        Private closeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once credentials have been chosen by a caller, or once the constructor saw a
        ''' non-local URL. While it is False, a Url change away from localhost turns default
        ''' credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds a client bound to the address in application settings. If that setting is Nothing
        ''' or empty, the locality test returns False and the flag is set to True. A relative or
        ''' malformed setting makes the test below throw UriFormatException, so construction fails
        ''' rather than the first call.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter, so the credential rule there
            ' already applies to the configured address.
            Me.Url = My.MySettings.Default.dataSync_fedex_ShipService
            ' For a localhost endpoint, default credentials are switched on but not marked
            ' explicit, so a later Url change to a remote host turns them off again. For any other
            ' endpoint the flag is set to True, which stops the Url setter from ever touching
            ' credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Writing through Me reaches the shadowed UseDefaultCredentials setter, which also
                ' sets the explicit flag to True. The next line must come after this one to put
                ' the flag back to False. Swapping the two lines would leave the flag True and
                ' switch off the Url setter's credential rule.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Example: a configured address on a remote host takes this branch. If Url is
                ' later changed to localhost on port 8080, the Url setter leaves
                ' UseDefaultCredentials at whatever value it already had.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows, not Overrides, so the credential handling in this setter runs only
        ''' when the object is used through a ShipService reference. Setting Url through a
        ''' SoapHttpClientProtocol reference skips it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Test the URL currently held, before it is replaced below. Default credentials
                ' are cleared only when moving from a localhost address to a non-local one, and
                ' only if no caller has set UseDefaultCredentials itself. Assigning MyBase.Url
                ' first would make this compare the new URL against itself.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase rather than Me, so the shadowed setter is bypassed and the
                    ' explicit flag stays False. Example: the held address is localhost on port
                    ' 8080, the flag is False, and the new address names a remote host. All three
                    ' tests pass, so default credentials go off and a later move back to localhost
                    ' does not turn them on again.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Because AndAlso stops at the first False, IsLocalFileSystemWebService is applied
                ' to the new value only when the held address is local and the flag is False. In
                ' every other case the value is stored without being parsed here.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Declared Shadows like Url, so setting UseDefaultCredentials through a
        ''' SoapHttpClientProtocol reference leaves the explicit flag untouched. Setting it either
        ''' True or False counts as an explicit choice. Only the constructor's localhost branch ever
        ''' puts the flag back to False.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Marks the choice as the caller's own, so later Url changes keep this value.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only by OnprocessShipmentOperationCompleted. Visual Basic keeps the handler list
        ''' in a hidden field named processShipmentCompletedEvent, which that callback tests for
        ''' Nothing before building the event arguments.
        ''' </summary>
        Public Event processShipmentCompleted As processShipmentCompletedEventHandler
        
        ''' <summary>
        ''' Raised only by OndeleteShipmentOperationCompleted after a deleteShipmentAsync call
        ''' finishes. A blocking deleteShipment call never raises it.
        ''' </summary>
        Public Event deleteShipmentCompleted As deleteShipmentCompletedEventHandler
        
        ''' <summary>
        ''' Raised only from OnprocessEMailLabelOperationCompleted. The handler list is read when
        ''' the call completes, not when it starts, so a handler attached while the request is in
        ''' flight still receives the result.
        ''' </summary>
        Public Event processEMailLabelCompleted As processEMailLabelCompletedEventHandler
        
        ''' <summary>
        ''' Raised only from OncancelEMailLabelOperationCompleted, once for each
        ''' cancelEMailLabelAsync call that completes while a handler is attached.
        ''' </summary>
        Public Event cancelEMailLabelCompleted As cancelEMailLabelCompletedEventHandler
        
        ''' <summary>
        ''' Raised only from OncloseOperationCompleted, for calls begun with closeAsync.
        ''' </summary>
        Public Event closeCompleted As closeCompletedEventHandler
        
        ''' <summary>
        ''' The first attribute argument is the SOAPAction value sent with the request. No element
        ''' name is given for the parameter, so the body element takes the parameter's own name,
        ''' ProcessShipmentRequest. Renaming the parameter therefore changes what goes on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("processShipment", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function processShipment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal ProcessShipmentRequest As ProcessShipmentRequest) As <System.Xml.Serialization.XmlElementAttribute("ProcessShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v3")> ProcessShipmentReply
            ' Invoke finds the SOAP operation by this method name, so the string must stay equal
            ' to the name of the method carrying the SoapDocumentMethod attribute. With the Bare
            ' style the request object itself is the body element, and results(0) holds the
            ' deserialized reply.
            Dim results() As Object = Me.Invoke("processShipment", New Object() {ProcessShipmentRequest})
            ' A SOAP fault is thrown by Invoke as a SoapException before this line runs, so this
            ' cast only ever sees a successful reply.
            Return CType(results(0),ProcessShipmentReply)
        End Function
        
        ''' <summary>
        ''' Convenience overload that starts the call with userState Nothing. Every call started
        ''' this way carries the same Nothing state, so its completion event cannot be matched to
        ''' one particular call.
        ''' </summary>
        Public Overloads Sub processShipmentAsync(ByVal ProcessShipmentRequest As ProcessShipmentRequest)
            Me.processShipmentAsync(ProcessShipmentRequest, Nothing)
        End Sub
        
        Public Overloads Sub processShipmentAsync(ByVal ProcessShipmentRequest As ProcessShipmentRequest, ByVal userState As Object)
            ' The callback delegate is built once, on first use, and reused for every later call.
            ' All calls therefore share one completion handler and are told apart only by
            ' userState.
            If (Me.processShipmentOperationCompleted Is Nothing) Then
                Me.processShipmentOperationCompleted = AddressOf Me.OnprocessShipmentOperationCompleted
            End If
            ' InvokeAsync returns at once and the request runs in the background. The shared
            ' delegate is called when the request ends, whether with a reply or an error, and
            ' userState travels with it unchanged.
            Me.InvokeAsync("processShipment", New Object() {ProcessShipmentRequest}, Me.processShipmentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs as the shared completion delegate for every processShipmentAsync call on this
        ''' instance. The argument is typed Object only because SendOrPostCallback requires that
        ''' signature.
        ''' </summary>
        Private Sub OnprocessShipmentOperationCompleted(ByVal arg As Object)
            ' When no handler is attached the finished call is dropped without notice, and that
            ' includes any error. An exception from the call reaches handlers only through
            ' invokeArgs.Error and is never thrown.
            If (Not (Me.processShipmentCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync passing an InvokeCompletedEventArgs to the
                ' callback. The raw Results array, not a typed reply, is handed on to the event
                ' arguments.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised from the completion callback that InvokeAsync posts through
                ' the calling thread's synchronization context. In Windows Forms, that is the UI
                ' thread when the call started there.
                RaiseEvent processShipmentCompleted(Me, New processShipmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same SOAP settings as processShipment, but the reply element is named
        ''' ShipmentReply rather than echoing the request's name. The return attribute and the cast
        ''' below must both name ShipmentReply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("deleteShipment", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function deleteShipment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal DeleteShipmentRequest As DeleteShipmentRequest) As <System.Xml.Serialization.XmlElementAttribute("ShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v3")> ShipmentReply
            ' The one-element array carries the request as the only body part, matching the single
            ' Bare parameter of this method.
            Dim results() As Object = Me.Invoke("deleteShipment", New Object() {DeleteShipmentRequest})
            ' results(0) is the deserialized ShipmentReply. Casting it to any other reply type
            ' would fail at run time with InvalidCastException.
            Return CType(results(0),ShipmentReply)
        End Function
        
        ''' <summary>
        ''' Starts a delete with userState Nothing, so its completion cannot be told apart from
        ''' other deletes started the same way.
        ''' </summary>
        Public Overloads Sub deleteShipmentAsync(ByVal DeleteShipmentRequest As DeleteShipmentRequest)
            Me.deleteShipmentAsync(DeleteShipmentRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the delete delegate on first use, then posts the request through InvokeAsync
        ''' exactly as processShipmentAsync does.
        ''' </summary>
        Public Overloads Sub deleteShipmentAsync(ByVal DeleteShipmentRequest As DeleteShipmentRequest, ByVal userState As Object)
            If (Me.deleteShipmentOperationCompleted Is Nothing) Then
                Me.deleteShipmentOperationCompleted = AddressOf Me.OndeleteShipmentOperationCompleted
            End If
            Me.InvokeAsync("deleteShipment", New Object() {DeleteShipmentRequest}, Me.deleteShipmentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Drops the completion silently when no deleteShipmentCompleted handler is attached,
        ''' including any error from the call.
        ''' </summary>
        Private Sub OndeleteShipmentOperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteShipmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass from the base class's arguments to
                ' the event arguments unchanged.
                RaiseEvent deleteShipmentCompleted(Me, New deleteShipmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAPAction is processEMailLabel. The request body element is
        ''' ProcessEMailLabelRequest and the reply element is ProcessEMailLabelReply, both in the v3
        ''' namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("processEMailLabel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function processEMailLabel(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal ProcessEMailLabelRequest As ProcessEMailLabelRequest) As <System.Xml.Serialization.XmlElementAttribute("ProcessEMailLabelReply", [Namespace]:="http://fedex.com/ws/ship/v3")> ProcessEMailLabelReply
            ' The operation name given to Invoke must match this method's name, since that is
            ' where the SoapDocumentMethod settings are read from.
            Dim results() As Object = Me.Invoke("processEMailLabel", New Object() {ProcessEMailLabelRequest})
            ' Reached only for a successful reply, because Invoke throws before returning on a
            ' fault or transport error.
            Return CType(results(0),ProcessEMailLabelReply)
        End Function
        
        ''' <summary>
        ''' Passes userState Nothing to the two-argument overload.
        ''' </summary>
        Public Overloads Sub processEMailLabelAsync(ByVal ProcessEMailLabelRequest As ProcessEMailLabelRequest)
            Me.processEMailLabelAsync(ProcessEMailLabelRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy-delegate pattern. The delegate built here is reused by every later
        ''' processEMailLabelAsync call on this instance.
        ''' </summary>
        Public Overloads Sub processEMailLabelAsync(ByVal ProcessEMailLabelRequest As ProcessEMailLabelRequest, ByVal userState As Object)
            If (Me.processEMailLabelOperationCompleted Is Nothing) Then
                Me.processEMailLabelOperationCompleted = AddressOf Me.OnprocessEMailLabelOperationCompleted
            End If
            Me.InvokeAsync("processEMailLabel", New Object() {ProcessEMailLabelRequest}, Me.processEMailLabelOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises processEMailLabelCompleted only when a handler is attached. Otherwise the
        ''' outcome, reply or error, is discarded.
        ''' </summary>
        Private Sub OnprocessEMailLabelOperationCompleted(ByVal arg As Object)
            If (Not (Me.processEMailLabelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent processEMailLabelCompleted(Me, New processEMailLabelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAPAction is cancelEMailLabel. The reply is read as CancelEMailLabelReply, which
        ''' carries only HighestSeverity, Notifications, TransactionDetail and Version.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("cancelEMailLabel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function cancelEMailLabel(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal CancelEMailLabelRequest As CancelEMailLabelRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelEMailLabelReply", [Namespace]:="http://fedex.com/ws/ship/v3")> CancelEMailLabelReply
            Dim results() As Object = Me.Invoke("cancelEMailLabel", New Object() {CancelEMailLabelRequest})
            ' The cast must name CancelEMailLabelReply, matching the element name in the return
            ' attribute above.
            Return CType(results(0),CancelEMailLabelReply)
        End Function
        
        ''' <summary>
        ''' Passes userState Nothing, so CancelAsync(Nothing) is the only way to target a call
        ''' started through this overload.
        ''' </summary>
        Public Overloads Sub cancelEMailLabelAsync(ByVal CancelEMailLabelRequest As CancelEMailLabelRequest)
            Me.cancelEMailLabelAsync(CancelEMailLabelRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Builds the cancel-label delegate once and hands it, with the request and userState, to
        ''' InvokeAsync.
        ''' </summary>
        Public Overloads Sub cancelEMailLabelAsync(ByVal CancelEMailLabelRequest As CancelEMailLabelRequest, ByVal userState As Object)
            If (Me.cancelEMailLabelOperationCompleted Is Nothing) Then
                Me.cancelEMailLabelOperationCompleted = AddressOf Me.OncancelEMailLabelOperationCompleted
            End If
            Me.InvokeAsync("cancelEMailLabel", New Object() {CancelEMailLabelRequest}, Me.cancelEMailLabelOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Discards the completion when no cancelEMailLabelCompleted handler is attached.
        ''' </summary>
        Private Sub OncancelEMailLabelOperationCompleted(ByVal arg As Object)
            If (Not (Me.cancelEMailLabelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent cancelEMailLabelCompleted(Me, New cancelEMailLabelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAPAction is close, and the reply is a CloseReply. Its byte-array reports and
        ''' manifest files arrive already decoded from base64.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("close", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function close(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal CloseRequest As CloseRequest) As <System.Xml.Serialization.XmlElementAttribute("CloseReply", [Namespace]:="http://fedex.com/ws/ship/v3")> CloseReply
            ' The operation string must match this method's name exactly, including the lower-case
            ' first letter.
            Dim results() As Object = Me.Invoke("close", New Object() {CloseRequest})
            Return CType(results(0),CloseReply)
        End Function
        
        ''' <summary>
        ''' Passes userState Nothing to the two-argument closeAsync overload.
        ''' </summary>
        Public Overloads Sub closeAsync(ByVal CloseRequest As CloseRequest)
            Me.closeAsync(CloseRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same pattern as the other Async methods: one delegate per instance, created
        ''' on the first call.
        ''' </summary>
        Public Overloads Sub closeAsync(ByVal CloseRequest As CloseRequest, ByVal userState As Object)
            If (Me.closeOperationCompleted Is Nothing) Then
                Me.closeOperationCompleted = AddressOf Me.OncloseOperationCompleted
            End If
            Me.InvokeAsync("close", New Object() {CloseRequest}, Me.closeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises closeCompleted only when a handler is attached. Otherwise the reply or error is
        ''' dropped.
        ''' </summary>
        Private Sub OncloseOperationCompleted(ByVal arg As Object)
            If (Not (Me.closeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent closeCompleted(Me, New closeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels only the pending call whose userState matches this value. A call started through
        ''' an overload without a userState was given Nothing as its state.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Declared Shadows but only forwards to the base method, so calling it through either
            ' a ShipService or a SoapHttpClientProtocol reference has the same effect.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local only when its host is named localhost and its port is 1024 or
        ''' higher. The answer drives both the constructor's credential setup and the Url setter's
        ''' rule.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and empty return False before the Uri constructor, which throws on them. A
            ' relative or malformed URL still throws UriFormatException from that constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' When the held Url is Nothing or empty, the Url setter's first test fails here
                ' and credentials are left alone.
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
    ''' Request body for processShipment. Every field starts as Nothing, and XmlSerializer leaves a
    ''' Nothing member out of the XML. Any part the caller never assigns, Version included, is not
    ''' sent at all.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ProcessShipmentRequest
        
        ''' <summary>
        ''' Carries the credential pair. If it is left Nothing, the request goes out with no
        ''' WebAuthenticationDetail element.
        ''' </summary>
        Private webAuthenticationDetailField As WebAuthenticationDetail
        
        Private clientDetailField As ClientDetail
        
        Private transactionDetailField As TransactionDetail
        
        ''' <summary>
        ''' A VersionId must be created and assigned here. Its constructor fills in the ship 3.0.0
        ''' defaults, but this field itself starts as Nothing.
        ''' </summary>
        Private versionField As VersionId
        
        ''' <summary>
        ''' Left Nothing, the RequestedShipment element is omitted from the request.
        ''' </summary>
        Private requestedShipmentField As RequestedShipment
        
        Public Property WebAuthenticationDetail() As WebAuthenticationDetail
            Get
                Return Me.webAuthenticationDetailField
            End Get
            Set
                Me.webAuthenticationDetailField = value
            End Set
        End Property
        
        Public Property ClientDetail() As ClientDetail
            Get
                Return Me.clientDetailField
            End Get
            Set
                Me.clientDetailField = value
            End Set
        End Property
        
        Public Property TransactionDetail() As TransactionDetail
            Get
                Return Me.transactionDetailField
            End Get
            Set
                Me.transactionDetailField = value
            End Set
        End Property
        
        Public Property Version() As VersionId
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        Public Property RequestedShipment() As RequestedShipment
            Get
                Return Me.requestedShipmentField
            End Get
            Set
                Me.requestedShipmentField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapper whose only content is the UserCredential element. An instance whose credential is
    ''' Nothing is written as an empty WebAuthenticationDetail element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class WebAuthenticationDetail
        
        Private userCredentialField As WebAuthenticationCredential
        
        Public Property UserCredential() As WebAuthenticationCredential
            Get
                Return Me.userCredentialField
            End Get
            Set
                Me.userCredentialField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the Key and Password strings written inside UserCredential. Both start as Nothing, and
    ''' a Nothing string is left out of the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class WebAuthenticationCredential
        
        Private keyField As String
        
        Private passwordField As String
        
        ''' <summary>
        ''' Key and Password are serialized as plain element text inside the SOAP body, so anything
        ''' that writes out the request body also writes these values.
        ''' </summary>
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One manifest entry inside a CloseReply, pairing a file name with the file's bytes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ManifestFile
        
        Private fileNameField As String
        
        ''' <summary>
        ''' Stays Nothing when the manifest element received has no File child.
        ''' </summary>
        Private fileField() As Byte
        
        Public Property FileName() As String
            Get
                Return Me.fileNameField
            End Get
            Set
                Me.fileNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The file content is carried as base64 text. Decode nothing by hand, because the
        ''' serializer returns the raw bytes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property File() As Byte()
            Get
                Return Me.fileField
            End Get
            Set
                Me.fileField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply to close. The deserializer creates it and fills only the elements present. Every array
    ''' and object member stays Nothing when the reply omits it, so test each one before use.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CloseReply
        
        ''' <summary>
        ''' Filled from the reply's HighestSeverity element. See the property for the
        ''' missing-element case.
        ''' </summary>
        Private highestSeverityField As NotificationSeverityType
        
        Private notificationsField() As Notification
        
        Private transactionDetailField As TransactionDetail
        
        ''' <summary>
        ''' Unlike a VersionId built in code, this field is Nothing when the reply carries no
        ''' Version element.
        ''' </summary>
        Private versionField As VersionId
        
        Private codReportField() As Byte
        
        ''' <summary>
        ''' HazMatCertificate and MultiweightReport follow the CodReport rules: base64 on the wire,
        ''' raw bytes here, and Nothing when absent.
        ''' </summary>
        Private hazMatCertificateField() As Byte
        
        ''' <summary>
        ''' Filled from repeated Manifests elements, each deserialized into its own ManifestFile.
        ''' </summary>
        Private manifestsField() As ManifestFile
        
        Private multiweightReportField() As Byte
        
        ''' <summary>
        ''' Being an enum, this cannot be Nothing. If the element is missing it keeps the enum's
        ''' zero value, which does not show that the element was received.
        ''' </summary>
        Public Property HighestSeverity() As NotificationSeverityType
            Get
                Return Me.highestSeverityField
            End Get
            Set
                Me.highestSeverityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each Notification is written as a repeated sibling element with no wrapper. A reply with
        ''' none leaves this property Nothing rather than an empty array, so test for Nothing before
        ''' looping.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Notifications")>  _
        Public Property Notifications() As Notification()
            Get
                Return Me.notificationsField
            End Get
            Set
                Me.notificationsField = value
            End Set
        End Property
        
        Public Property TransactionDetail() As TransactionDetail
            Get
                Return Me.transactionDetailField
            End Get
            Set
                Me.transactionDetailField = value
            End Set
        End Property
        
        Public Property Version() As VersionId
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The report bytes travel as base64 text. A Nothing array leaves the element out, and a
        ''' reply without it leaves this property Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property CodReport() As Byte()
            Get
                Return Me.codReportField
            End Get
            Set
                Me.codReportField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property HazMatCertificate() As Byte()
            Get
                Return Me.hazMatCertificateField
            End Get
            Set
                Me.hazMatCertificateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Manifests are flattened the same way, so a reply without any leaves this Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Manifests")>  _
        Public Property Manifests() As ManifestFile()
            Get
                Return Me.manifestsField
            End Get
            Set
                Me.manifestsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property MultiweightReport() As Byte()
            Get
                Return Me.multiweightReportField
            End Get
            Set
                Me.multiweightReportField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One message from a reply's Notifications. Severity is an enum, while Source, Code, Message
    ''' and LocalizedMessage are plain strings that are each Nothing when their element is absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Notification
        
        ''' <summary>
        ''' As with HighestSeverity, a missing Severity element reads as the enum's zero value, not
        ''' as Nothing.
        ''' </summary>
        Private severityField As NotificationSeverityType
        
        Private sourceField As String
        
        Private codeField As String
        
        Private messageField As String
        
        Private localizedMessageField As String
        
        ''' <summary>
        ''' Filled from repeated MessageParameters elements with no wrapper. It is Nothing when a
        ''' notification carries none.
        ''' </summary>
        Private messageParametersField() As NotificationParameter
        
        Public Property Severity() As NotificationSeverityType
            Get
                Return Me.severityField
            End Get
            Set
                Me.severityField = value
            End Set
        End Property
        
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        Public Property LocalizedMessage() As String
            Get
                Return Me.localizedMessageField
            End Get
            Set
                Me.localizedMessageField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("MessageParameters")>  _
        Public Property MessageParameters() As NotificationParameter()
            Get
                Return Me.messageParametersField
            End Get
            Set
                Me.messageParametersField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One message parameter, holding Id and Value strings that are each Nothing when their element
    ''' is absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class NotificationParameter
        
        Private idField As String
        
        Private valueField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Used by requests and replies alike. CustomerTransactionId is a plain string the caller sets,
    ''' and Localization is left out when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class TransactionDetail
        
        Private customerTransactionIdField As String
        
        ''' <summary>
        ''' Nothing omits the Localization element from a TransactionDetail.
        ''' </summary>
        Private localizationField As Localization
        
        Public Property CustomerTransactionId() As String
            Get
                Return Me.customerTransactionIdField
            End Get
            Set
                Me.customerTransactionIdField = value
            End Set
        End Property
        
        Public Property Localization() As Localization
            Get
                Return Me.localizationField
            End Get
            Set
                Me.localizationField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Shared by TransactionDetail and ClientDetail. Both codes are plain strings, and this class
    ''' does no format check on them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Localization
        
        Private languageCodeField As String
        
        Private localeCodeField As String
        
        Public Property LanguageCode() As String
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
            End Set
        End Property
        
        Public Property LocaleCode() As String
            Get
                Return Me.localeCodeField
            End Get
            Set
                Me.localeCodeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class VersionId
        
        Private serviceIdField As String
        
        ''' <summary>
        ''' Integers cannot be Nothing and have no Specified companion. Major, Intermediate and
        ''' Minor are therefore always written whenever a VersionId is serialized.
        ''' </summary>
        Private majorField As Integer
        
        Private intermediateField As Integer
        
        Private minorField As Integer
        
        ''' <summary>
        ''' The defaults name service "ship" at version 3.0.0, which matches the v3 in the XML
        ''' namespace these types use. A new VersionId is correct for this endpoint without further
        ''' setup.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' XmlSerializer creates a VersionId through this constructor before reading any
            ' elements. A reply that omits ServiceId or one of the numbers keeps these defaults
            ' rather than showing an empty value.
            Me.serviceIdField = "ship"
            Me.majorField = 3
            Me.intermediateField = 0
            Me.minorField = 0
        End Sub
        
        Public Property ServiceId() As String
            Get
                Return Me.serviceIdField
            End Get
            Set
                Me.serviceIdField = value
            End Set
        End Property
        
        Public Property Major() As Integer
            Get
                Return Me.majorField
            End Get
            Set
                Me.majorField = value
            End Set
        End Property
        
        Public Property Intermediate() As Integer
            Get
                Return Me.intermediateField
            End Get
            Set
                Me.intermediateField = value
            End Set
        End Property
        
        Public Property Minor() As Integer
            Get
                Return Me.minorField
            End Get
            Set
                Me.minorField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body for close. Its Boolean and enum members are paired with Specified flags that
    ''' control whether they are written, while RequestedTimestamp has no such flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CloseRequest
        
        Private webAuthenticationDetailField As WebAuthenticationDetail
        
        Private clientDetailField As ClientDetail
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' Date is a value type, so this can never be Nothing and is present in every serialized
        ''' CloseRequest.
        ''' </summary>
        Private requestedTimestampField As Date
        
        ''' <summary>
        ''' Nothing leaves TrackingNumber out of the request entirely.
        ''' </summary>
        Private trackingNumberField As String
        
        ''' <summary>
        ''' Example: ReportOnly True with ReportOnlySpecified False sends no ReportOnly element.
        ''' Setting both to True sends it with the value true.
        ''' </summary>
        Private reportOnlyField As Boolean
        
        Private reportOnlyFieldSpecified As Boolean
        
        ''' <summary>
        ''' Starts at the enum's zero value, which reaches the wire only when
        ''' CloseReportTypeSpecified is True.
        ''' </summary>
        Private closeReportTypeField As CloseReportType
        
        Private closeReportTypeFieldSpecified As Boolean
        
        Public Property WebAuthenticationDetail() As WebAuthenticationDetail
            Get
                Return Me.webAuthenticationDetailField
            End Get
            Set
                Me.webAuthenticationDetailField = value
            End Set
        End Property
        
        Public Property ClientDetail() As ClientDetail
            Get
                Return Me.clientDetailField
            End Get
            Set
                Me.clientDetailField = value
            End Set
        End Property
        
        Public Property TransactionDetail() As TransactionDetail
            Get
                Return Me.transactionDetailField
            End Get
            Set
                Me.transactionDetailField = value
            End Set
        End Property
        
        Public Property Version() As VersionId
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No Specified companion exists, so the timestamp is always sent. If it is never set,
        ''' Date's default of 0001-01-01 00:00:00 goes out.
        ''' </summary>
        Public Property RequestedTimestamp() As Date
            Get
                Return Me.requestedTimestampField
            End Get
            Set
                Me.requestedTimestampField = value
            End Set
        End Property
        
        Public Property TrackingNumber() As String
            Get
                Return Me.trackingNumberField
            End Get
            Set
                Me.trackingNumberField = value
            End Set
        End Property
        
        Public Property ReportOnly() As Boolean
            Get
                Return Me.reportOnlyField
            End Get
            Set
                Me.reportOnlyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer writes ReportOnly only when this flag is True. Setting ReportOnly alone
        ''' leaves the element out of the request, and XmlIgnore keeps the flag itself off the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ReportOnlySpecified() As Boolean
            Get
                Return Me.reportOnlyFieldSpecified
            End Get
            Set
                Me.reportOnlyFieldSpecified = value
            End Set
        End Property
        
        Public Property CloseReportType() As CloseReportType
            Get
                Return Me.closeReportTypeField
            End Get
            Set
                Me.closeReportTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' CloseReportType is written only when this flag is True. When an incoming document
        ''' carries the element, the serializer sets the flag, so check it before trusting
        ''' CloseReportType.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CloseReportTypeSpecified() As Boolean
            Get
                Return Me.closeReportTypeFieldSpecified
            End Get
            Set
                Me.closeReportTypeFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Account and meter identification for a request. CloseRequest and ProcessShipmentRequest each
    ''' hold one, and a Nothing reference omits the whole element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ClientDetail
        
        ''' <summary>
        ''' AccountNumber and MeterNumber are plain strings, with no format or length check in this
        ''' class.
        ''' </summary>
        Private accountNumberField As String
        
        Private meterNumberField As String
        
        Private localizationField As Localization
        
        Public Property AccountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
            End Set
        End Property
        
        Public Property MeterNumber() As String
            Get
                Return Me.meterNumberField
            End Get
            Set
                Me.meterNumberField = value
            End Set
        End Property
        
        Public Property Localization() As Localization
            Get
                Return Me.localizationField
            End Get
            Set
                Me.localizationField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply to cancelEMailLabel, with the same four members that open CloseReply and no byte
    ''' payloads. HighestSeverity keeps the enum's zero value when absent, and Notifications is
    ''' Nothing when the reply lists none.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CancelEMailLabelReply
        
        Private highestSeverityField As NotificationSeverityType
        
        ''' <summary>
        ''' Filled from repeated Notifications elements with no wrapper, each deserialized into a
        ''' Notification.
        ''' </summary>
        Private notificationsField() As Notification
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        Public Property HighestSeverity() As NotificationSeverityType
            Get
                Return Me.highestSeverityField
            End Get
            Set
                Me.highestSeverityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Notifications")>  _
        Public Property Notifications() As Notification()
            Get
                Return Me.notificationsField
            End Get
            Set
                Me.notificationsField = value
            End Set
        End Property
        
        Public Property TransactionDetail() As TransactionDetail
            Get
                Return Me.transactionDetailField
            End Get
            Set
                Me.transactionDetailField = value
            End Set
        End Property
        
        Public Property Version() As VersionId
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
    End Class
    
End Namespace
