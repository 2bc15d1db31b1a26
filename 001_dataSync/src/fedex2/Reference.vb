' Wraps a SOAP shipping web service in a client proxy and defines the XML-serializable request and
' reply types that travel with it. Each remote operation has a blocking method that calls Invoke,
' plus two Async overloads that call InvokeAsync; their completion is routed through a cached
' SendOrPostCallback into a private handler that raises a typed Completed event. The shadowed Url
' and UseDefaultCredentials properties share the useDefaultCredentialsSetExplicitly flag with the
' constructor: default Windows credentials are switched on automatically for a localhost endpoint
' and dropped again when the URL moves away from it. The data classes are plain property bags
' whose attributes tell XmlSerializer the element names, namespace, base64 encoding and which
' optional values are written.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace fedex2
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ShipServiceSoapBinding", [Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class ShipService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for processShipmentAsync and its four siblings below, one per
        ''' operation. Each stays Nothing until its Async method first runs, then the same delegate
        ''' is reused for every later call on this proxy instance.
        ''' </summary>
        Private processShipmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteShipmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private processEMailLabelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private cancelEMailLabelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private closeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen the credential mode, or when the start URL was not
        ''' local. While it is False, the Url setter may still turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The proxy is ready to use after construction: the endpoint comes from application
        ''' settings, and the credential mode is chosen from that endpoint.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter below. Its credential rule can only apply when
            ' the current base URL is already a localhost address.
            Me.Url = My.MySettings.Default.dataSync_fedex2_ShipService
            ' For a localhost endpoint on a port of 1024 or higher, the process's own Windows
            ' credentials are sent. The flag stays False so that a later move to a remote URL can
            ' undo this.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Set after the base property is assigned directly. Using the shadowed
                ' UseDefaultCredentials setter here would mark the choice as explicit.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the credential mode is frozen. Later URL changes never
                ' touch UseDefaultCredentials unless the caller sets it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also reset the automatically
        ''' chosen credentials. Code that reaches the proxy through a SoapHttpClientProtocol
        ''' reference calls the base property and skips this rule.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold. Example: the current URL is localhost on port
                ' 8080, credentials were never set by the caller, and the new URL is on port 80.
                ' Port 80 is below 1024, so the new URL is not local, and default credentials are
                ' turned off before switching.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Sets the base property directly, so the flag stays False and a later return
                    ' to localhost behaves the same way.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned last, because the check above must still see the old URL in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment by the caller, True or False, is recorded as explicit
        ''' and then survives later Url changes.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From here on the Url setter leaves the credential mode alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from OnprocessShipmentOperationCompleted when processShipmentAsync finishes,
        ''' fails or is cancelled. The error and the cancel state travel in the event args, not as
        ''' exceptions.
        ''' </summary>
        Public Event processShipmentCompleted As processShipmentCompletedEventHandler
        
        Public Event deleteShipmentCompleted As deleteShipmentCompletedEventHandler
        
        Public Event processEMailLabelCompleted As processEMailLabelCompletedEventHandler
        
        Public Event cancelEMailLabelCompleted As cancelEMailLabelCompletedEventHandler
        
        Public Event closeCompleted As closeCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal with Bare parameters: the request object becomes the whole SOAP body
        ''' element in the service namespace, and the reply body element ProcessShipmentReply is
        ''' read back into the return type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("processShipment", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function processShipment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal ProcessShipmentRequest As ProcessShipmentRequest) As <System.Xml.Serialization.XmlElementAttribute("ProcessShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v3")> ProcessShipmentReply
            ' Blocks until the HTTP reply arrives. A SOAP fault from the service surfaces as a
            ' SoapException thrown from Invoke, and network errors also surface as exceptions
            ' here.
            Dim results() As Object = Me.Invoke("processShipment", New Object() {ProcessShipmentRequest})
            ' Invoke returns one object per return value. This operation has exactly one, so index
            ' 0 is the deserialized reply.
            Return CType(results(0),ProcessShipmentReply)
        End Function
        
        ''' <summary>
        ''' Convenience overload: with no userState, at most one call of this kind can be pending at
        ''' a time, because the framework identifies pending calls by their userState.
        ''' </summary>
        Public Overloads Sub processShipmentAsync(ByVal ProcessShipmentRequest As ProcessShipmentRequest)
            Me.processShipmentAsync(ProcessShipmentRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns at once. The outcome arrives later through the
        ''' processShipmentCompleted event.
        ''' </summary>
        Public Overloads Sub processShipmentAsync(ByVal ProcessShipmentRequest As ProcessShipmentRequest, ByVal userState As Object)
            ' Lazy creation avoids allocating a delegate for operations that are never called
            ' asynchronously.
            If (Me.processShipmentOperationCompleted Is Nothing) Then
                Me.processShipmentOperationCompleted = AddressOf Me.OnprocessShipmentOperationCompleted
            End If
            ' userState is handed back unchanged in the event args. Callers use it to match
            ' replies to requests, or pass it to CancelAsync.
            Me.InvokeAsync("processShipment", New Object() {ProcessShipmentRequest}, Me.processShipmentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs through the SendOrPostCallback given to InvokeAsync, so it executes on the
        ''' synchronization context captured when the call started. In a UI application, that means
        ''' handlers run on the UI thread.
        ''' </summary>
        Private Sub OnprocessShipmentOperationCompleted(ByVal arg As Object)
            ' processShipmentCompletedEvent is the hidden backing delegate VB creates for the
            ' event. If nobody has subscribed, the reply is dropped without any cast or
            ' allocation.
            If (Not (Me.processShipmentCompletedEvent) Is Nothing) Then
                ' InvokeAsync always reports through InvokeCompletedEventArgs, so this cast
                ' matches what the base class passes in.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is handed through as an object array. The typed args class presumably
                ' exposes element 0, the same value the synchronous call returns.
                RaiseEvent processShipmentCompleted(Me, New processShipmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same Bare literal shape as processShipment, but the reply element is ShipmentReply, not
        ''' a delete-specific reply type. A returned ShipmentReply is therefore the only sign of the
        ''' outcome.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("deleteShipment", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function deleteShipment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal DeleteShipmentRequest As DeleteShipmentRequest) As <System.Xml.Serialization.XmlElementAttribute("ShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v3")> ShipmentReply
            ' Blocks like processShipment. A service fault or transport error arrives as an
            ' exception, not as a reply object.
            Dim results() As Object = Me.Invoke("deleteShipment", New Object() {DeleteShipmentRequest})
            ' A single return value, so index 0 holds the ShipmentReply.
            Return CType(results(0),ShipmentReply)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. Two overlapping delete calls made through this overload
        ''' cannot be told apart or cancelled separately.
        ''' </summary>
        Public Overloads Sub deleteShipmentAsync(ByVal DeleteShipmentRequest As DeleteShipmentRequest)
            Me.deleteShipmentAsync(DeleteShipmentRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reuses the cached callback after the first call. The result arrives later through
        ''' deleteShipmentCompleted.
        ''' </summary>
        Public Overloads Sub deleteShipmentAsync(ByVal DeleteShipmentRequest As DeleteShipmentRequest, ByVal userState As Object)
            If (Me.deleteShipmentOperationCompleted Is Nothing) Then
                Me.deleteShipmentOperationCompleted = AddressOf Me.OndeleteShipmentOperationCompleted
            End If
            ' The request array holds one element, matching the single Bare body parameter of the
            ' operation.
            Me.InvokeAsync("deleteShipment", New Object() {DeleteShipmentRequest}, Me.deleteShipmentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the base completion to the typed event, on the context captured by InvokeAsync.
        ''' </summary>
        Private Sub OndeleteShipmentOperationCompleted(ByVal arg As Object)
            ' Without subscribers the completed call is ignored. Any error it carried is not
            ' reported anywhere.
            If (Not (Me.deleteShipmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are copied as-is. Handlers should check Error and
                ' Cancelled before reading results.
                RaiseEvent deleteShipmentCompleted(Me, New deleteShipmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a ProcessEMailLabelRequest body and expects a ProcessEMailLabelReply element back,
        ''' using the same document/literal Bare binding.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("processEMailLabel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function processEMailLabel(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal ProcessEMailLabelRequest As ProcessEMailLabelRequest) As <System.Xml.Serialization.XmlElementAttribute("ProcessEMailLabelReply", [Namespace]:="http://fedex.com/ws/ship/v3")> ProcessEMailLabelReply
            ' Synchronous call. The calling thread waits for the full round trip.
            Dim results() As Object = Me.Invoke("processEMailLabel", New Object() {ProcessEMailLabelRequest})
            ' The first element of the results array is cast to the reply type.
            Return CType(results(0),ProcessEMailLabelReply)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as userState.
        ''' </summary>
        Public Overloads Sub processEMailLabelAsync(ByVal ProcessEMailLabelRequest As ProcessEMailLabelRequest)
            Me.processEMailLabelAsync(ProcessEMailLabelRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form. Completion is reported through processEMailLabelCompleted.
        ''' </summary>
        Public Overloads Sub processEMailLabelAsync(ByVal ProcessEMailLabelRequest As ProcessEMailLabelRequest, ByVal userState As Object)
            If (Me.processEMailLabelOperationCompleted Is Nothing) Then
                Me.processEMailLabelOperationCompleted = AddressOf Me.OnprocessEMailLabelOperationCompleted
            End If
            ' InvokeAsync serializes the request and sends it on a background operation, then
            ' posts the callback when the call is done.
            Me.InvokeAsync("processEMailLabel", New Object() {ProcessEMailLabelRequest}, Me.processEMailLabelOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base completion arguments into the typed args for this operation.
        ''' </summary>
        Private Sub OnprocessEMailLabelOperationCompleted(ByVal arg As Object)
            ' Only raises the event when a handler is attached.
            If (Not (Me.processEMailLabelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args carry the raw results array along with the error, cancel and
                ' userState values.
                RaiseEvent processEMailLabelCompleted(Me, New processEMailLabelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request element is CancelEMailLabelRequest and the reply is the
        ''' CancelEMailLabelReply class defined further down in this namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("cancelEMailLabel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function cancelEMailLabel(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal CancelEMailLabelRequest As CancelEMailLabelRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelEMailLabelReply", [Namespace]:="http://fedex.com/ws/ship/v3")> CancelEMailLabelReply
            ' Blocking call. A fault comes back as an exception.
            Dim results() As Object = Me.Invoke("cancelEMailLabel", New Object() {CancelEMailLabelRequest})
            ' Index 0 holds the only return value.
            Return CType(results(0),CancelEMailLabelReply)
        End Function
        
        ''' <summary>
        ''' Uses Nothing as userState.
        ''' </summary>
        Public Overloads Sub cancelEMailLabelAsync(ByVal CancelEMailLabelRequest As CancelEMailLabelRequest)
            Me.cancelEMailLabelAsync(CancelEMailLabelRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous cancel-label call. The reply arrives via cancelEMailLabelCompleted.
        ''' </summary>
        Public Overloads Sub cancelEMailLabelAsync(ByVal CancelEMailLabelRequest As CancelEMailLabelRequest, ByVal userState As Object)
            If (Me.cancelEMailLabelOperationCompleted Is Nothing) Then
                Me.cancelEMailLabelOperationCompleted = AddressOf Me.OncancelEMailLabelOperationCompleted
            End If
            ' The cached callback routes completion to OncancelEMailLabelOperationCompleted.
            Me.InvokeAsync("cancelEMailLabel", New Object() {CancelEMailLabelRequest}, Me.cancelEMailLabelOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the typed event on the captured context.
        ''' </summary>
        Private Sub OncancelEMailLabelOperationCompleted(ByVal arg As Object)
            ' Skipped when there are no subscribers.
            If (Not (Me.cancelEMailLabelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The CancelEMailLabelReply sits inside Results, not as a typed property of
                ' InvokeCompletedEventArgs.
                RaiseEvent cancelEMailLabelCompleted(Me, New cancelEMailLabelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The close operation takes the CloseRequest class below and returns the CloseReply class
        ''' below, which carries report bytes and manifest files.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("close", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function close(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal CloseRequest As CloseRequest) As <System.Xml.Serialization.XmlElementAttribute("CloseReply", [Namespace]:="http://fedex.com/ws/ship/v3")> CloseReply
            ' Blocks for the whole round trip. Because CloseReply can carry several base64
            ' documents, this reply may be large.
            Dim results() As Object = Me.Invoke("close", New Object() {CloseRequest})
            ' The first result is the deserialized CloseReply.
            Return CType(results(0),CloseReply)
        End Function
        
        ''' <summary>
        ''' Calls the two-argument overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub closeAsync(ByVal CloseRequest As CloseRequest)
            Me.closeAsync(CloseRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous close. The reply is delivered through closeCompleted.
        ''' </summary>
        Public Overloads Sub closeAsync(ByVal CloseRequest As CloseRequest, ByVal userState As Object)
            If (Me.closeOperationCompleted Is Nothing) Then
                Me.closeOperationCompleted = AddressOf Me.OncloseOperationCompleted
            End If
            ' A single Bare body parameter, so the array holds one element.
            Me.InvokeAsync("close", New Object() {CloseRequest}, Me.closeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for closeAsync.
        ''' </summary>
        Private Sub OncloseOperationCompleted(ByVal arg As Object)
            ' No event is raised when closeCompleted has no handlers.
            If (Not (Me.closeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds closeCompletedEventArgs from the base args and raises it.
                RaiseEvent closeCompleted(Me, New closeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call that was started with this same userState. The
        ''' matching Completed event then reports Cancelled as True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for an absolute URL whose host is localhost, in any letter case, and
        ''' whose port is 1024 or higher. The constructor and the Url setter use it to decide the
        ''' credential mode.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string are treated as not local, so an unset URL never
            ' switches credentials.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other string must parse as an absolute URI, or the Uri constructor throws
            ' UriFormatException. That exception would then escape from the constructor or the Url
            ' setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class ProcessShipmentRequest
        
        ''' <summary>
        ''' Request body for processShipment. XmlSerializer writes these five members as child
        ''' elements in declaration order, and a member left Nothing is omitted.
        ''' </summary>
        Private webAuthenticationDetailField As WebAuthenticationDetail
        
        Private clientDetailField As ClientDetail
        
        Private transactionDetailField As TransactionDetail
        
        ''' <summary>
        ''' Holds Nothing until it is assigned. A new VersionId already holds ship 3.0.0 from its
        ''' constructor, so assigning New VersionId() is enough.
        ''' </summary>
        Private versionField As VersionId
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class WebAuthenticationDetail
        
        ''' <summary>
        ''' Wraps the credential pair sent inside each authenticated request body.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class WebAuthenticationCredential
        
        ''' <summary>
        ''' Written as plain element text in the SOAP body, together with Password.
        ''' </summary>
        Private keyField As String
        
        Private passwordField As String
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class ManifestFile
        
        Private fileNameField As String
        
        ''' <summary>
        ''' Holds the raw file contents. The File property below carries these bytes over the wire
        ''' as base64 text.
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
        ''' DataType base64Binary makes XmlSerializer encode the byte array as base64 text when
        ''' writing and decode it when reading.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class CloseReply
        
        ''' <summary>
        ''' Reply to close. Report documents come back as raw bytes and manifests as named files.
        ''' </summary>
        Private highestSeverityField As NotificationSeverityType
        
        ''' <summary>
        ''' Notifications are serialized as repeated Notifications elements with no wrapper element.
        ''' This array may be Nothing when the reply carries none, so check it before looping.
        ''' </summary>
        Private notificationsField() As Notification
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' A value that is Nothing leaves out the element, and an absent element leaves the value
        ''' Nothing after reading. Callers should check CodReport, HazMatCertificate and
        ''' MultiweightReport before writing them to disk.
        ''' </summary>
        Private codReportField() As Byte
        
        Private hazMatCertificateField() As Byte
        
        Private manifestsField() As ManifestFile
        
        Private multiweightReportField() As Byte
        
        ''' <summary>
        ''' Because the enum is a value type, the element is always written. If the reply leaves it
        ''' out, the enum's default value remains.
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
        ''' With an element name and no array attribute, each entry appears as its own Notifications
        ''' sibling, not inside a container element.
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
        ''' The base64 text from the reply is decoded straight into this byte array, so the whole
        ''' report is held in memory.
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
        ''' Each Manifests element becomes one ManifestFile, keeping its own file name and bytes.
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
        
        ''' <summary>
        ''' Decoded from base64 in the same way as CodReport.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class Notification
        
        ''' <summary>
        ''' One service message. Severity is always present as an enum value, while the string
        ''' members are Nothing when their elements are absent.
        ''' </summary>
        Private severityField As NotificationSeverityType
        
        Private sourceField As String
        
        Private codeField As String
        
        Private messageField As String
        
        Private localizedMessageField As String
        
        ''' <summary>
        ''' Filled from repeated MessageParameters elements. Each element is one Id/Value pair that
        ''' belongs to Message.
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
        
        ''' <summary>
        ''' Repeated elements with no wrapper, so the array may be Nothing when a notification has
        ''' no parameters.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class NotificationParameter
        
        ''' <summary>
        ''' Id and Value are both kept as strings exactly as received. Nothing here converts them.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class TransactionDetail
        
        ''' <summary>
        ''' Lets a caller tag a request with its own identifier. The same TransactionDetail type
        ''' also appears on replies.
        ''' </summary>
        Private customerTransactionIdField As String
        
        ''' <summary>
        ''' Nested Localization element. It is left out of the XML when it is Nothing.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class Localization
        
        ''' <summary>
        ''' Two free-form codes. No format checks are made on them in this code.
        ''' </summary>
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
    Partial Public Class VersionId
        
        ''' <summary>
        ''' Identifies the service interface the request targets. Every new instance is filled by
        ''' the constructor below.
        ''' </summary>
        Private serviceIdField As String
        
        Private majorField As Integer
        
        Private intermediateField As Integer
        
        Private minorField As Integer
        
        ''' <summary>
        ''' Because XmlSerializer calls this constructor before it reads a reply, the reply's own
        ''' values overwrite these defaults. Any element missing from the reply keeps ship 3.0.0.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.serviceIdField = "ship"
            ' The integer members have no Specified flags, so all three are always written, even
            ' when zero.
            Me.majorField = CType(3,Integer)
            Me.intermediateField = CType(0,Integer)
            Me.minorField = CType(0,Integer)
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class CloseRequest
        
        ''' <summary>
        ''' Request body for close. ReportOnly and CloseReportType each come with a Specified flag,
        ''' so they are optional on the wire.
        ''' </summary>
        Private webAuthenticationDetailField As WebAuthenticationDetail
        
        Private clientDetailField As ClientDetail
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' Date is a value type with no Specified flag, so this element is always sent. If it is
        ''' never assigned, it carries the Date default of 1 January 0001.
        ''' </summary>
        Private requestedTimestampField As Date
        
        Private trackingNumberField As String
        
        ''' <summary>
        ''' The value is ignored by the serializer unless ReportOnlySpecified is True.
        ''' </summary>
        Private reportOnlyField As Boolean
        
        ''' <summary>
        ''' XmlSerializer writes ReportOnly only when this flag is True. Example: setting ReportOnly
        ''' to True while this flag stays False sends no ReportOnly element at all.
        ''' </summary>
        Private reportOnlyFieldSpecified As Boolean
        
        ''' <summary>
        ''' Sent only when CloseReportTypeSpecified is True. Otherwise the enum's default value is
        ''' never transmitted.
        ''' </summary>
        Private closeReportTypeField As CloseReportType
        
        ''' <summary>
        ''' Controls whether CloseReportType is written, following the same pattern as
        ''' reportOnlyFieldSpecified.
        ''' </summary>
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
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer still reads it, by naming
        ''' convention, to decide whether ReportOnly is written.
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
        ''' Must be set to True together with CloseReportType, or the chosen report type is not
        ''' sent.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class ClientDetail
        
        ''' <summary>
        ''' Identifies the account and meter in each request. Both members are strings sent exactly
        ''' as assigned.
        ''' </summary>
        Private accountNumberField As String
        
        Private meterNumberField As String
        
        ''' <summary>
        ''' Optional Localization element for the client. It is omitted when Nothing.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class CancelEMailLabelReply
        
        ''' <summary>
        ''' Reply to cancelEMailLabel. It holds only status members: HighestSeverity, the
        ''' Notifications list, the echoed TransactionDetail and the Version.
        ''' </summary>
        Private highestSeverityField As NotificationSeverityType
        
        ''' <summary>
        ''' Repeated Notifications elements. The array may be Nothing when the service returns no
        ''' messages.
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
        
        ''' <summary>
        ''' Serialized without a wrapper element, like the Notifications member of CloseReply.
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
    End Class
    
End Namespace
