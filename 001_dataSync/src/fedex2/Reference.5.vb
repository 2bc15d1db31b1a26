' Defines the XML-serializable reply types for the ship/v3 SOAP namespace and a client proxy that
' sends processShipment, deleteShipment, processEMailLabel, cancelEMailLabel and close requests.
' Each remote operation has a blocking method that returns the deserialized reply, and an Async
' pair that starts the call and later raises a matching Completed event. That event carries a
' typed event-args object. The event-args classes keep the framework's raw results array and
' unwrap element 0 only after rethrowing any stored error or cancellation. The proxy's Url and
' UseDefaultCredentials properties share a flag that decides whether moving away from a local
' development endpoint switches default credentials off.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports dataSync.fedex2

Namespace fedex2
    
    ''' <summary>
    ''' The completed-shipment section of a processShipment reply. XmlSerializer maps each public
    ''' read/write property to a child element in the ship/v3 namespace, in declaration order. The
    ''' XmlIgnore-marked Specified properties are control flags for the serializer, not elements of
    ''' their own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CompletedShipmentDetail
        
        ''' <summary>
        ''' A Boolean can never be Nothing, so this field is paired with usDomesticFieldSpecified,
        ''' which records whether the element was actually present in the XML.
        ''' </summary>
        Private usDomesticField As Boolean
        
        ''' <summary>
        ''' XmlSerializer sets this True when it reads a UsDomestic element. When writing, it emits
        ''' UsDomestic only if this is True, so code that builds the object must set both the value
        ''' and the flag.
        ''' </summary>
        Private usDomesticFieldSpecified As Boolean
        
        ''' <summary>
        ''' An enum field defaults to its first member, so without carrierCodeFieldSpecified a
        ''' missing CarrierCode element could not be told apart from that first value.
        ''' </summary>
        Private carrierCodeField As CarrierCodeType
        
        Private carrierCodeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Reference-typed members need no Specified flag: Nothing means the element is omitted on
        ''' write and was absent on read.
        ''' </summary>
        Private masterTrackingIdField As TrackingId
        
        Private serviceTypeDescriptionField As String
        
        Private packagingDescriptionField As String
        
        Private routingDetailField As ShipmentRoutingDetail
        
        ''' <summary>
        ''' Kept as plain text. This class does no parsing or validation of it.
        ''' </summary>
        Private groundServiceCodeField As String
        
        ''' <summary>
        ''' Value-typed enum, so it is paired with signatureOptionFieldSpecified in the same way as
        ''' carrierCodeField.
        ''' </summary>
        Private signatureOptionField As SignatureOptionType
        
        Private signatureOptionFieldSpecified As Boolean
        
        Private shipmentRatingField As ShipmentRating
        
        Private codReturnDetailField As CodReturnShipmentDetail
        
        ''' <summary>
        ''' A False here is ambiguous on its own. The Specified companion tells an explicit false
        ''' apart from a missing element.
        ''' </summary>
        Private ineligibleForMoneyBackGuaranteeField As Boolean
        
        Private ineligibleForMoneyBackGuaranteeFieldSpecified As Boolean
        
        Private exportComplianceStatementField As String
        
        ''' <summary>
        ''' With the XmlElement attribute on its property, each array entry becomes a repeated
        ''' ShipmentDocuments element with no wrapper element. Nothing or an empty array writes no
        ''' elements at all.
        ''' </summary>
        Private shipmentDocumentsField() As ShippingDocument
        
        ''' <summary>
        ''' Uses the same repeated-element mapping as shipmentDocumentsField, with one
        ''' CompletedPackageDetails element per entry.
        ''' </summary>
        Private completedPackageDetailsField() As CompletedPackageDetail
        
        '''<remarks/>
        Public Property UsDomestic() As Boolean
            Get
                Return Me.usDomesticField
            End Get
            Set
                ' Assigning the value leaves UsDomesticSpecified untouched. The element is
                ' serialized only once that flag is also set True.
                Me.usDomesticField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UsDomesticSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML. XmlSerializer recognises the
                ' member-name-plus-Specified pattern and reads and writes this property to decide
                ' whether UsDomestic is present.
                Return Me.usDomesticFieldSpecified
            End Get
            Set
                Me.usDomesticFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CarrierCode() As CarrierCodeType
            Get
                Return Me.carrierCodeField
            End Get
            Set
                ' As with UsDomestic, set CarrierCodeSpecified to True as well, or the carrier
                ' code is left out of the serialized XML.
                Me.carrierCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CarrierCodeSpecified() As Boolean
            Get
                Return Me.carrierCodeFieldSpecified
            End Get
            Set
                ' Set True by XmlSerializer on read when CarrierCode was present, so check it
                ' before trusting CarrierCode.
                Me.carrierCodeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MasterTrackingId() As TrackingId
            Get
                Return Me.masterTrackingIdField
            End Get
            Set
                Me.masterTrackingIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceTypeDescription() As String
            Get
                Return Me.serviceTypeDescriptionField
            End Get
            Set
                Me.serviceTypeDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PackagingDescription() As String
            Get
                Return Me.packagingDescriptionField
            End Get
            Set
                ' Descriptive text only. Nothing in this class derives it from or checks it
                ' against other members.
                Me.packagingDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RoutingDetail() As ShipmentRoutingDetail
            Get
                Return Me.routingDetailField
            End Get
            Set
                Me.routingDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property GroundServiceCode() As String
            Get
                Return Me.groundServiceCodeField
            End Get
            Set
                Me.groundServiceCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SignatureOption() As SignatureOptionType
            Get
                Return Me.signatureOptionField
            End Get
            Set
                ' Only serialized when SignatureOptionSpecified is also True. Otherwise the enum
                ' default is silently dropped on write.
                Me.signatureOptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SignatureOptionSpecified() As Boolean
            Get
                Return Me.signatureOptionFieldSpecified
            End Get
            Set
                ' On read, False means the reply carried no SignatureOption element and
                ' SignatureOption holds its enum default.
                Me.signatureOptionFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipmentRating() As ShipmentRating
            Get
                Return Me.shipmentRatingField
            End Get
            Set
                Me.shipmentRatingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CodReturnDetail() As CodReturnShipmentDetail
            Get
                Return Me.codReturnDetailField
            End Get
            Set
                Me.codReturnDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IneligibleForMoneyBackGuarantee() As Boolean
            Get
                Return Me.ineligibleForMoneyBackGuaranteeField
            End Get
            Set
                ' Writing this value alone does not put the element in the XML.
                ' IneligibleForMoneyBackGuaranteeSpecified must be True too.
                Me.ineligibleForMoneyBackGuaranteeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IneligibleForMoneyBackGuaranteeSpecified() As Boolean
            Get
                Return Me.ineligibleForMoneyBackGuaranteeFieldSpecified
            End Get
            Set
                Me.ineligibleForMoneyBackGuaranteeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExportComplianceStatement() As String
            Get
                Return Me.exportComplianceStatementField
            End Get
            Set
                Me.exportComplianceStatementField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ShipmentDocuments")>  _
        Public Property ShipmentDocuments() As ShippingDocument()
            Get
                ' Returns the stored array itself, not a copy, so changing its elements changes
                ' this object's contents.
                Return Me.shipmentDocumentsField
            End Get
            Set
                Me.shipmentDocumentsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CompletedPackageDetails")>  _
        Public Property CompletedPackageDetails() As CompletedPackageDetail()
            Get
                Return Me.completedPackageDetailsField
            End Get
            Set
                ' Replaces the whole array reference. The caller's array is shared with this
                ' object from then on.
                Me.completedPackageDetailsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ProcessShipmentReply
        
        ''' <summary>
        ''' HighestSeverity has no Specified companion, so XmlSerializer always writes it. On read,
        ''' a missing element leaves the enum at its first member.
        ''' </summary>
        Private highestSeverityField As NotificationSeverityType
        
        ''' <summary>
        ''' Each Notification becomes a repeated Notifications element. Nothing when the reply
        ''' carries none, so callers must check before iterating.
        ''' </summary>
        Private notificationsField() As Notification
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' The nested shipment result. Nothing when the reply has no CompletedShipmentDetail
        ''' element, so callers must check it before reading tracking or package data.
        ''' </summary>
        Private completedShipmentDetailField As CompletedShipmentDetail
        
        '''<remarks/>
        Public Property HighestSeverity() As NotificationSeverityType
            Get
                Return Me.highestSeverityField
            End Get
            Set
                Me.highestSeverityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Notifications")>  _
        Public Property Notifications() As Notification()
            Get
                Return Me.notificationsField
            End Get
            Set
                Me.notificationsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TransactionDetail() As TransactionDetail
            Get
                Return Me.transactionDetailField
            End Get
            Set
                Me.transactionDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Version() As VersionId
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompletedShipmentDetail() As CompletedShipmentDetail
            Get
                Return Me.completedShipmentDetailField
            End Get
            Set
                Me.completedShipmentDetailField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class processShipmentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The framework's results array for the call. For these operations index 0 holds the
        ''' single deserialized reply.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores the error, the cancellation flag and the user state. They are
            ' exposed as Error, Cancelled and UserState.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProcessShipmentReply
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when
                ' the call failed, or an InvalidOperationException when it was cancelled. Handlers
                ' should check Error and Cancelled first to avoid the throw.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is the reply object. If it held another type, this CType would throw
                ' InvalidCastException.
                Return CType(Me.results(0),ProcessShipmentReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class deleteShipmentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference handed over by OndeleteShipmentOperationCompleted without
            ' copying it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ShipmentReply
            Get
                ' Same guard as processShipment: a failed or cancelled deleteShipment call throws
                ' here instead of returning a reply.
                Me.RaiseExceptionIfNecessary
                ' deleteShipment's reply is the general ShipmentReply type, not an
                ' operation-specific reply class.
                Return CType(Me.results(0),ShipmentReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class processEMailLabelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ProcessEMailLabelReply
            Get
                ' Rethrows a stored failure or cancellation before the results array is touched,
                ' since that array is not read for such calls.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ProcessEMailLabelReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cancelEMailLabelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CancelEMailLabelReply
            Get
                ' Same rethrow-then-unwrap order as the other Result properties.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CancelEMailLabelReply)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class closeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CloseReply
            Get
                ' Unwraps the close reply only after a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CloseReply)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler shape for processShipmentCompleted. Sender is the ShipServiceWse instance that
    ''' raised the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub processShipmentCompletedEventHandler(ByVal sender As Object, ByVal e As processShipmentCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for deleteShipmentCompleted. It receives the ShipmentReply through e.Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub deleteShipmentCompletedEventHandler(ByVal sender As Object, ByVal e As deleteShipmentCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for processEMailLabelCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub processEMailLabelCompletedEventHandler(ByVal sender As Object, ByVal e As processEMailLabelCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for cancelEMailLabelCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub cancelEMailLabelCompletedEventHandler(ByVal sender As Object, ByVal e As cancelEMailLabelCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for closeCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub closeCompletedEventHandler(ByVal sender As Object, ByVal e As closeCompletedEventArgs)
End Namespace

Namespace fedex
    
    ''' <summary>
    ''' Client proxy for the ShipServiceSoapBinding of the ship/v3 namespace. It inherits the
    ''' Microsoft.Web.Services3 client protocol, so each request travels through that library's SOAP
    ''' message pipeline.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ShipServiceSoapBinding", [Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShipServiceWse
        Inherits Microsoft.Web.Services3.WebServicesClientProtocol
        
        ''' <summary>
        ''' Completion callbacks are created on the first async call of each operation and reused
        ''' afterwards. There is one per operation.
        ''' </summary>
        Private processShipmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteShipmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private processEMailLabelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private cancelEMailLabelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private closeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials, or when the constructor's URL is
        ''' not local. The Url setter clears default credentials only while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings. This assignment goes through the
            ' shadowed Url setter. The base URL is not yet a local endpoint at that point, so the
            ' setter changes no credentials.
            Me.Url = My.MySettings.Default.dataSync_fedex_ShipService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Goes through the shadowed setter, which marks the flag True. The next line must
                ' follow it to reset the flag to False; swapping the two lines would leave the
                ' flag True and disable the switch-off in the Url setter.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint, credentials count as explicitly chosen, so later Url
                ' changes never alter them on their own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base Url only for callers using the ShipServiceWse type. Code holding
        ''' a base-class reference sets the base Url directly and skips this check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: constructed against localhost:8080 with the flag False. Setting a
                ' remote host meets all three conditions, so default credentials are dropped.
                ' Setting localhost:9090 instead keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Uses MyBase so the flag stays False and this automatic change is not
                    ' recorded as a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored last, because the check above needed the old value still in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed like Url so that any assignment here counts as explicit and stops the Url
        ''' setter from changing credentials later.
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
            ' Invoke serializes the request as the bare literal SOAP body element and blocks until
            ' the reply arrives. It returns the deserialized return values, and a SOAP fault
            ' surfaces as a SoapException.
            Dim results() As Object = Me.Invoke("processShipment", New Object() {ProcessShipmentRequest})
            ' Index 0 is the operation's single return value, cast to the reply type.
            Return CType(results(0),ProcessShipmentReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub processShipmentAsync(ByVal ProcessShipmentRequest As ProcessShipmentRequest)
            ' Passes Nothing as userState, so the Completed event cannot tell this call apart from
            ' other pending processShipment calls.
            Me.processShipmentAsync(ProcessShipmentRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub processShipmentAsync(ByVal ProcessShipmentRequest As ProcessShipmentRequest, ByVal userState As Object)
            ' Builds the callback delegate only once and keeps it for every later processShipment
            ' call.
            If (Me.processShipmentOperationCompleted Is Nothing) Then
                Me.processShipmentOperationCompleted = AddressOf Me.OnprocessShipmentOperationCompleted
            End If
            ' InvokeAsync returns at once. The callback later receives an InvokeCompletedEventArgs
            ' on the synchronization context captured at call time. userState comes back in the
            ' event and is the key CancelAsync uses.
            Me.InvokeAsync("processShipment", New Object() {ProcessShipmentRequest}, Me.processShipmentOperationCompleted, userState)
        End Sub
        
        Private Sub OnprocessShipmentOperationCompleted(ByVal arg As Object)
            ' processShipmentCompletedEvent is the backing delegate field that VB declares for the
            ' event. With no handler attached, the result and any error are discarded silently.
            If (Not (Me.processShipmentCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync passing InvokeCompletedEventArgs to this
                ' callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies Results, Error, Cancelled and UserState into the typed args, whose Result
                ' rethrows any error when it is read.
                RaiseEvent processShipmentCompleted(Me, New processShipmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("deleteShipment", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function deleteShipment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal DeleteShipmentRequest As DeleteShipmentRequest) As <System.Xml.Serialization.XmlElementAttribute("ShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v3")> ShipmentReply
            ' Sends the delete request and blocks. A SOAP fault becomes an exception rather than a
            ' reply.
            Dim results() As Object = Me.Invoke("deleteShipment", New Object() {DeleteShipmentRequest})
            Return CType(results(0),ShipmentReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub deleteShipmentAsync(ByVal DeleteShipmentRequest As DeleteShipmentRequest)
            ' No user state, so a handler cannot match this completion to a particular request.
            Me.deleteShipmentAsync(DeleteShipmentRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteShipmentAsync(ByVal DeleteShipmentRequest As DeleteShipmentRequest, ByVal userState As Object)
            ' Creates the delete callback delegate on first use.
            If (Me.deleteShipmentOperationCompleted Is Nothing) Then
                Me.deleteShipmentOperationCompleted = AddressOf Me.OndeleteShipmentOperationCompleted
            End If
            Me.InvokeAsync("deleteShipment", New Object() {DeleteShipmentRequest}, Me.deleteShipmentOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteShipmentOperationCompleted(ByVal arg As Object)
            ' Without any deleteShipmentCompleted handler, the completion is dropped, including
            ' any error.
            If (Not (Me.deleteShipmentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw completion in deleteShipmentCompletedEventArgs for handlers.
                RaiseEvent deleteShipmentCompleted(Me, New deleteShipmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("processEMailLabel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function processEMailLabel(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal ProcessEMailLabelRequest As ProcessEMailLabelRequest) As <System.Xml.Serialization.XmlElementAttribute("ProcessEMailLabelReply", [Namespace]:="http://fedex.com/ws/ship/v3")> ProcessEMailLabelReply
            ' Blocking e-mail label request, serialized the same bare literal way as
            ' processShipment.
            Dim results() As Object = Me.Invoke("processEMailLabel", New Object() {ProcessEMailLabelRequest})
            Return CType(results(0),ProcessEMailLabelReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub processEMailLabelAsync(ByVal ProcessEMailLabelRequest As ProcessEMailLabelRequest)
            Me.processEMailLabelAsync(ProcessEMailLabelRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub processEMailLabelAsync(ByVal ProcessEMailLabelRequest As ProcessEMailLabelRequest, ByVal userState As Object)
            ' Reuses one callback delegate for all processEMailLabel async calls.
            If (Me.processEMailLabelOperationCompleted Is Nothing) Then
                Me.processEMailLabelOperationCompleted = AddressOf Me.OnprocessEMailLabelOperationCompleted
            End If
            Me.InvokeAsync("processEMailLabel", New Object() {ProcessEMailLabelRequest}, Me.processEMailLabelOperationCompleted, userState)
        End Sub
        
        Private Sub OnprocessEMailLabelOperationCompleted(ByVal arg As Object)
            ' Raises processEMailLabelCompleted only when a handler exists. Otherwise the outcome
            ' is not observed.
            If (Not (Me.processEMailLabelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent processEMailLabelCompleted(Me, New processEMailLabelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("cancelEMailLabel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function cancelEMailLabel(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal CancelEMailLabelRequest As CancelEMailLabelRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelEMailLabelReply", [Namespace]:="http://fedex.com/ws/ship/v3")> CancelEMailLabelReply
            ' Blocking label cancellation. The reply comes back as CancelEMailLabelReply from
            ' index 0.
            Dim results() As Object = Me.Invoke("cancelEMailLabel", New Object() {CancelEMailLabelRequest})
            Return CType(results(0),CancelEMailLabelReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub cancelEMailLabelAsync(ByVal CancelEMailLabelRequest As CancelEMailLabelRequest)
            Me.cancelEMailLabelAsync(CancelEMailLabelRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub cancelEMailLabelAsync(ByVal CancelEMailLabelRequest As CancelEMailLabelRequest, ByVal userState As Object)
            If (Me.cancelEMailLabelOperationCompleted Is Nothing) Then
                Me.cancelEMailLabelOperationCompleted = AddressOf Me.OncancelEMailLabelOperationCompleted
            End If
            ' Starts the cancellation asynchronously. Completion is reported through
            ' cancelEMailLabelCompleted.
            Me.InvokeAsync("cancelEMailLabel", New Object() {CancelEMailLabelRequest}, Me.cancelEMailLabelOperationCompleted, userState)
        End Sub
        
        Private Sub OncancelEMailLabelOperationCompleted(ByVal arg As Object)
            ' Drops the completion when no cancelEMailLabelCompleted handler is attached.
            If (Not (Me.cancelEMailLabelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent cancelEMailLabelCompleted(Me, New cancelEMailLabelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("close", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function close(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v3")> ByVal CloseRequest As CloseRequest) As <System.Xml.Serialization.XmlElementAttribute("CloseReply", [Namespace]:="http://fedex.com/ws/ship/v3")> CloseReply
            ' Sends a remote close request. It does not dispose this proxy or its connection.
            Dim results() As Object = Me.Invoke("close", New Object() {CloseRequest})
            Return CType(results(0),CloseReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub closeAsync(ByVal CloseRequest As CloseRequest)
            Me.closeAsync(CloseRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub closeAsync(ByVal CloseRequest As CloseRequest, ByVal userState As Object)
            If (Me.closeOperationCompleted Is Nothing) Then
                Me.closeOperationCompleted = AddressOf Me.OncloseOperationCompleted
            End If
            ' Starts close asynchronously. userState is returned unchanged in
            ' closeCompletedEventArgs.
            Me.InvokeAsync("close", New Object() {CloseRequest}, Me.closeOperationCompleted, userState)
        End Sub
        
        Private Sub OncloseOperationCompleted(ByVal arg As Object)
            ' Raises closeCompleted only when a handler is attached.
            If (Not (Me.closeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent closeCompleted(Me, New closeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which cancels the pending call registered with this
            ' userState. That call's Completed event then reports Cancelled, and its Result
            ' throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty URL counts as not local, which is why the constructor's first
            ' Url assignment changes nothing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for relative or malformed text, so a bad settings
            ' value fails in the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
End Namespace
