' Sends shipment, shipment-deletion, e-mail-label, label-cancellation and close requests to a
' remote shipping SOAP service, all as bare document/literal messages in one XML namespace. Each
' operation has a blocking function and a pair of async overloads. The function calls Invoke and
' casts the first result. The async overloads call InvokeAsync with a cached callback, and that
' callback raises the matching completed event. The constructor reads the endpoint from
' application settings. The shadowed Url and UseDefaultCredentials properties share a flag, so
' that default credentials turned on automatically for a localhost endpoint are turned off again
' when the address moves to another host.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports Microsoft.Web.Services3

Namespace fedex2
    
    ''' <summary>
    ''' The binding attribute names the SOAP binding and its namespace, which every operation below
    ''' reuses for its request and reply elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ShipServiceSoapBinding", [Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShipServiceWse
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Each of these five delegates serves one operation: it is created on that operation's
        ''' first async call and then reused for every later call.
        ''' </summary>
        Private processShipmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteShipmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private processEMailLabelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private cancelEMailLabelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private closeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has set UseDefaultCredentials, or when the starting URL was not
        ''' local; while it stays false, the Url setter is free to switch default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter below rather than straight to
            ' the base property.
            Me.Url = Global.dataSync.My.MySettings.Default.dataSync_fedex2_ShipService
            ' An endpoint on localhost with a port of 1024 or above gets default credentials
            ' automatically; any other endpoint counts as explicitly configured, so the Url setter
            ' will never touch its credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must follow the line above, because the shadowed setter has just set the
                ' flag to true; putting it back to false marks the credentials as automatic rather
                ' than chosen by the caller.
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
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so that the explicit flag stays false.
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
                ' Recording the choice keeps later Url changes from overriding what the caller
                ' set.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event processShipmentCompleted As processShipmentCompletedEventHandler
        
        '''<remarks/>
        Public Event deleteShipmentCompleted As deleteShipmentCompletedEventHandler
        
        '''<remarks/>
        Public Event processEMailLabelCompleted As processEMailLabelCompletedEventHandler
        
        '''<remarks/>
        Public Event cancelEMailLabelCompleted As cancelEMailLabelCompletedEventHandler
        
        '''<remarks/>
        Public Event closeCompleted As closeCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("processShipment", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function processShipment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal ProcessShipmentRequest As ProcessShipmentRequest) As <System.Xml.Serialization.XmlElementAttribute("ProcessShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v3")> ProcessShipmentReply
            ' Invoke serializes the request as the message body and deserializes the reply, so
            ' results(0) holds the single reply element; a SOAP fault surfaces as an exception
            ' from this call.
            Dim results() As Object = Me.Invoke("processShipment", New Object() {ProcessShipmentRequest})
            Return CType(results(0),ProcessShipmentReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub processShipmentAsync(ByVal ProcessShipmentRequest As ProcessShipmentRequest)
            ' With Nothing as the state, CancelAsync has no state of its own to single out this
            ' call by.
            Me.processShipmentAsync(ProcessShipmentRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub processShipmentAsync(ByVal ProcessShipmentRequest As ProcessShipmentRequest, ByVal userState As Object)
            ' The delegate is built lazily, once per client instance, and is shared by all later
            ' processShipment async calls.
            If (Me.processShipmentOperationCompleted Is Nothing) Then
                Me.processShipmentOperationCompleted = AddressOf Me.OnprocessShipmentOperationCompleted
            End If
            ' Returns immediately; the outcome, including any error or cancellation, arrives only
            ' through the callback and then the event.
            Me.InvokeAsync("processShipment", New Object() {ProcessShipmentRequest}, Me.processShipmentOperationCompleted, userState)
        End Sub
        
        Private Sub OnprocessShipmentOperationCompleted(ByVal arg As Object)
            ' processShipmentCompletedEvent is the backing field Visual Basic creates for the
            ' event; with no handler attached, the finished result and any error are simply
            ' dropped.
            If (Not (Me.processShipmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array, Error, Cancelled flag and caller's state are handed over
                ' unchanged for the event-args type to interpret.
                RaiseEvent processShipmentCompleted(Me, New processShipmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("deleteShipment", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function deleteShipment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal DeleteShipmentRequest As DeleteShipmentRequest) As <System.Xml.Serialization.XmlElementAttribute("ShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v3")> ShipmentReply
            ' Deletion replies with the general ShipmentReply type rather than a type specific to
            ' deletion.
            Dim results() As Object = Me.Invoke("deleteShipment", New Object() {DeleteShipmentRequest})
            Return CType(results(0),ShipmentReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub deleteShipmentAsync(ByVal DeleteShipmentRequest As DeleteShipmentRequest)
            ' Delegates to the overload below with no user state.
            Me.deleteShipmentAsync(DeleteShipmentRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteShipmentAsync(ByVal DeleteShipmentRequest As DeleteShipmentRequest, ByVal userState As Object)
            ' The deletion callback is created only on the first async deletion and kept for
            ' reuse.
            If (Me.deleteShipmentOperationCompleted Is Nothing) Then
                Me.deleteShipmentOperationCompleted = AddressOf Me.OndeleteShipmentOperationCompleted
            End If
            Me.InvokeAsync("deleteShipment", New Object() {DeleteShipmentRequest}, Me.deleteShipmentOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteShipmentOperationCompleted(ByVal arg As Object)
            ' When no handler listens, a completed deletion, even a failed one, goes unreported.
            If (Not (Me.deleteShipmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteShipmentCompleted(Me, New deleteShipmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("processEMailLabel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function processEMailLabel(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal ProcessEMailLabelRequest As ProcessEMailLabelRequest) As <System.Xml.Serialization.XmlElementAttribute("ProcessEMailLabelReply", [Namespace]:="http://fedex.com/ws/ship/v3")> ProcessEMailLabelReply
            ' Works like processShipment, but the reply is cast to ProcessEMailLabelReply.
            Dim results() As Object = Me.Invoke("processEMailLabel", New Object() {ProcessEMailLabelRequest})
            Return CType(results(0),ProcessEMailLabelReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub processEMailLabelAsync(ByVal ProcessEMailLabelRequest As ProcessEMailLabelRequest)
            Me.processEMailLabelAsync(ProcessEMailLabelRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub processEMailLabelAsync(ByVal ProcessEMailLabelRequest As ProcessEMailLabelRequest, ByVal userState As Object)
            ' Built once and reused, as with the other operations.
            If (Me.processEMailLabelOperationCompleted Is Nothing) Then
                Me.processEMailLabelOperationCompleted = AddressOf Me.OnprocessEMailLabelOperationCompleted
            End If
            Me.InvokeAsync("processEMailLabel", New Object() {ProcessEMailLabelRequest}, Me.processEMailLabelOperationCompleted, userState)
        End Sub
        
        Private Sub OnprocessEMailLabelOperationCompleted(ByVal arg As Object)
            ' Raising the event is skipped entirely when no handler is attached.
            If (Not (Me.processEMailLabelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent processEMailLabelCompleted(Me, New processEMailLabelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("cancelEMailLabel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function cancelEMailLabel(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal CancelEMailLabelRequest As CancelEMailLabelRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelEMailLabelReply", [Namespace]:="http://fedex.com/ws/ship/v3")> CancelEMailLabelReply
            ' The single reply element is cast to CancelEMailLabelReply; a fault throws from
            ' Invoke instead.
            Dim results() As Object = Me.Invoke("cancelEMailLabel", New Object() {CancelEMailLabelRequest})
            Return CType(results(0),CancelEMailLabelReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub cancelEMailLabelAsync(ByVal CancelEMailLabelRequest As CancelEMailLabelRequest)
            Me.cancelEMailLabelAsync(CancelEMailLabelRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub cancelEMailLabelAsync(ByVal CancelEMailLabelRequest As CancelEMailLabelRequest, ByVal userState As Object)
            ' The cancel-label callback is cached on first use.
            If (Me.cancelEMailLabelOperationCompleted Is Nothing) Then
                Me.cancelEMailLabelOperationCompleted = AddressOf Me.OncancelEMailLabelOperationCompleted
            End If
            Me.InvokeAsync("cancelEMailLabel", New Object() {CancelEMailLabelRequest}, Me.cancelEMailLabelOperationCompleted, userState)
        End Sub
        
        Private Sub OncancelEMailLabelOperationCompleted(ByVal arg As Object)
            ' With no handlers attached, the result is discarded.
            If (Not (Me.cancelEMailLabelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent cancelEMailLabelCompleted(Me, New cancelEMailLabelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("close", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function close(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal CloseRequest As CloseRequest) As <System.Xml.Serialization.XmlElementAttribute("CloseReply", [Namespace]:="http://fedex.com/ws/ship/v3")> CloseReply
            ' Sends the close request and returns its CloseReply.
            Dim results() As Object = Me.Invoke("close", New Object() {CloseRequest})
            Return CType(results(0),CloseReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub closeAsync(ByVal CloseRequest As CloseRequest)
            Me.closeAsync(CloseRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub closeAsync(ByVal CloseRequest As CloseRequest, ByVal userState As Object)
            ' The close callback is created once per instance.
            If (Me.closeOperationCompleted Is Nothing) Then
                Me.closeOperationCompleted = AddressOf Me.OncloseOperationCompleted
            End If
            Me.InvokeAsync("close", New Object() {CloseRequest}, Me.closeOperationCompleted, userState)
        End Sub
        
        Private Sub OncloseOperationCompleted(ByVal arg As Object)
            ' Errors from an async close reach the caller only through this event's arguments, so
            ' nothing is seen without a handler.
            If (Not (Me.closeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent closeCompleted(Me, New closeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending async call started with the same userState object; the base
            ' class does the work.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty string counts as non-local, so neither value reaches the Uri
            ' constructor below.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address throws UriFormatException here, which surfaces from
            ' the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
