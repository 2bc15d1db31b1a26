' Defines the object graph that XmlSerializer turns into and out of XML for the ship v3 namespace:
' a request that processes an e-mailed label, a request that cancels one by tracking number, the
' reply, and the shipment, party, address, payment and special-service types nested inside them.
' Every class is private fields behind plain get/set properties with no logic, so a caller builds
' a message by filling objects top-down and the serializer walks them in declared order. A
' value-typed member paired with an XmlIgnore'd Boolean ending in Specified is written only when
' that flag is True, and the flag is set True when the element is read back. Several types are
' shared across the graph: Party for shipper, recipient and Cod recipient, Address inside parties
' and hold-at-location, Money for insured value and Cod amount, and TrackingId in reply packages
' and in the shipment.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace fedex
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CancelEMailLabelRequest
        Inherits Object
        
        ''' <summary>
        ''' The first four members form the same header block that ProcessEMailLabelRequest carries,
        ''' so code that builds either request can fill them the same way. A reference member left
        ''' Nothing is left out of the XML rather than sent as an empty element, because no property
        ''' here asks for nillable output.
        ''' </summary>
        Private webAuthenticationDetailField As WebAuthenticationDetail
        
        ''' <summary>
        ''' Child elements come out in the order these properties are declared, so moving a property
        ''' changes the element order on the wire and can stop the message matching the schema's
        ''' sequence.
        ''' </summary>
        Private clientDetailField As ClientDetail
        
        Private transactionDetailField As TransactionDetail
        
        ''' <summary>
        ''' Element names come from the property names, because only array properties in these
        ''' classes carry an XmlElement name; renaming a property renames its element.
        ''' </summary>
        Private versionField As VersionId
        
        ''' <summary>
        ''' Sent as-is with no format check here; an empty string yields an empty TrackingNumber
        ''' element, whereas Nothing yields no element at all.
        ''' </summary>
        Private trackingNumberField As String
        
        '''<remarks/>
        Public Property WebAuthenticationDetail() As WebAuthenticationDetail
            Get
                ' The getter hands back the stored object itself, so changes made through the
                ' returned reference show up in this request when it is serialized.
                Return Me.webAuthenticationDetailField
            End Get
            Set
                Me.webAuthenticationDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientDetail() As ClientDetail
            Get
                Return Me.clientDetailField
            End Get
            Set
                Me.clientDetailField = value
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
        Public Property TrackingNumber() As String
            Get
                Return Me.trackingNumberField
            End Get
            Set
                Me.trackingNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class EMailLabelReplyPackage
        Inherits Object
        
        ''' <summary>
        ''' Pairs a TrackingId with a signature option. SignatureOptionType has no Specified
        ''' partner, so it is always written; when the element is missing from incoming XML the
        ''' property keeps the enum's zero value, which cannot be told apart from an explicit one.
        ''' </summary>
        Private trackingIdField As TrackingId
        
        Private signatureOptionTypeField As SignatureOptionType
        
        '''<remarks/>
        Public Property TrackingId() As TrackingId
            Get
                Return Me.trackingIdField
            End Get
            Set
                ' Assigning Nothing here drops the TrackingId element from the output.
                Me.trackingIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SignatureOptionType() As SignatureOptionType
            Get
                Return Me.signatureOptionTypeField
            End Get
            Set
                Me.signatureOptionTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class TrackingId
        Inherits Object
        
        ''' <summary>
        ''' Both members are strings and so both are optional in the XML: each is omitted when
        ''' Nothing. The same type is used for reply packages and for the master and Cod return ids
        ''' of a RequestedShipment, so a change here alters all three.
        ''' </summary>
        Private formIdField As String
        
        ''' <summary>
        ''' Holds the number as text, so leading zeros survive a round trip; nothing here checks its
        ''' length or characters.
        ''' </summary>
        Private trackingNumberField As String
        
        '''<remarks/>
        Public Property FormId() As String
            Get
                Return Me.formIdField
            End Get
            Set
                Me.formIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TrackingNumber() As String
            Get
                Return Me.trackingNumberField
            End Get
            Set
                Me.trackingNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CompletedEMailLabelDetail
        Inherits Object
        
        ''' <summary>
        ''' Filled from the reply's element text; each string stays Nothing when its element is
        ''' absent, so check before using the URL.
        ''' </summary>
        Private emailLabelUrlField As String
        
        Private userIdField As String
        
        ''' <summary>
        ''' Kept as an ordinary String on the reply object and returned as stored by the getter
        ''' below.
        ''' </summary>
        Private passwordField As String
        
        ''' <summary>
        ''' Each package appears as its own repeated Packages element with no wrapper element around
        ''' the list. When the reply holds no Packages elements this can come back as Nothing rather
        ''' than an empty array, so check for Nothing before looping.
        ''' </summary>
        Private packagesField() As EMailLabelReplyPackage
        
        '''<remarks/>
        Public Property EmailLabelUrl() As String
            Get
                Return Me.emailLabelUrlField
            End Get
            Set
                Me.emailLabelUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Packages")>  _
        Public Property Packages() As EMailLabelReplyPackage()
            Get
                ' Returns the stored array itself; editing its elements changes this object, and
                ' assigning a new array replaces the whole list.
                Return Me.packagesField
            End Get
            Set
                Me.packagesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ProcessEMailLabelReply
        Inherits Object
        
        ''' <summary>
        ''' An enum with no Specified partner, so it is always present on the object; if the element
        ''' were missing from the XML it would hold the enum's zero value, indistinguishable from a
        ''' reply that sent that value.
        ''' </summary>
        Private highestSeverityField As NotificationSeverityType
        
        ''' <summary>
        ''' Notifications repeat as flat sibling elements, one per entry, and the array order
        ''' follows their order in the document. A reply with none may leave this Nothing.
        ''' </summary>
        Private notificationsField() As Notification
        
        ''' <summary>
        ''' Same TransactionDetail type the requests carry, so whatever a request put there can be
        ''' compared with what arrives here.
        ''' </summary>
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' Left Nothing when the reply has no CompletedEMailLabelDetail element, so read
        ''' HighestSeverity and Notifications first and test this for Nothing before reaching into
        ''' it.
        ''' </summary>
        Private completedEMailLabelDetailField As CompletedEMailLabelDetail
        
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
        Public Property CompletedEMailLabelDetail() As CompletedEMailLabelDetail
            Get
                Return Me.completedEMailLabelDetailField
            End Get
            Set
                Me.completedEMailLabelDetailField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ProcessEMailLabelRequest
        Inherits Object
        
        ''' <summary>
        ''' Carries the same four header members as CancelEMailLabelRequest, followed by the
        ''' shipment to be labelled; a member left Nothing is omitted from the request.
        ''' </summary>
        Private webAuthenticationDetailField As WebAuthenticationDetail
        
        Private clientDetailField As ClientDetail
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' Holds the entire shipment description; when Nothing the request goes out with the header
        ''' block only.
        ''' </summary>
        Private requestedShipmentField As RequestedShipment
        
        '''<remarks/>
        Public Property WebAuthenticationDetail() As WebAuthenticationDetail
            Get
                Return Me.webAuthenticationDetailField
            End Get
            Set
                Me.webAuthenticationDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientDetail() As ClientDetail
            Get
                Return Me.clientDetailField
            End Get
            Set
                Me.clientDetailField = value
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
        Public Property RequestedShipment() As RequestedShipment
            Get
                Return Me.requestedShipmentField
            End Get
            Set
                Me.requestedShipmentField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class RequestedShipment
        Inherits Object
        
        ''' <summary>
        ''' Date has no Specified partner, so this is always written; if never set it goes out as
        ''' Date.MinValue. The DateTime Kind decides whether a time-zone offset is written, so set
        ''' the Kind deliberately.
        ''' </summary>
        Private shipTimestampField As Date
        
        ''' <summary>
        ''' Written only when DropoffTypeSpecified is True: setting a value here while leaving the
        ''' flag False sends no DropoffType element at all.
        ''' </summary>
        Private dropoffTypeField As DropoffType
        
        ''' <summary>
        ''' The serializer reads this flag by its name pattern, member name plus Specified; renaming
        ''' either property breaks the link and the value is then always or never sent.
        ''' </summary>
        Private dropoffTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' No Specified partner, so ServiceType is always sent; an unset field sends the enum's
        ''' zero value rather than being left out.
        ''' </summary>
        Private serviceTypeField As ServiceType
        
        ''' <summary>
        ''' Always written for the same reason as ServiceType, so assign it before serializing.
        ''' </summary>
        Private packagingTypeField As PackagingType
        
        ''' <summary>
        ''' A reference, so Nothing omits the element; when set, both its Units and Value are
        ''' written, as Weight shows below.
        ''' </summary>
        Private totalWeightField As Weight
        
        ''' <summary>
        ''' Shares the Money type with CodCollectionAmount; Nothing leaves the insured value out of
        ''' the request.
        ''' </summary>
        Private totalInsuredValueField As Money
        
        ''' <summary>
        ''' Shipper and Recipient share the Party type; the same Party instance may be assigned to
        ''' both, and the serializer will simply write it twice.
        ''' </summary>
        Private shipperField As Party
        
        Private recipientField As Party
        
        ''' <summary>
        ''' Optional text; omitted when Nothing, written as an empty element when an empty string.
        ''' </summary>
        Private recipientLocationNumberField As String
        
        Private shippingChargesPaymentField As Payment
        
        ''' <summary>
        ''' Groups the Cod, hold, notification, return, dry ice and home delivery details; Nothing
        ''' omits the whole block.
        ''' </summary>
        Private specialServicesRequestedField As ShipmentSpecialServicesRequested
        
        Private expressFreightDetailField As ExpressFreightDetail
        
        Private deliveryInstructionsField As String
        
        Private variableHandlingChargeDetailField As VariableHandlingChargeDetail
        
        Private internationalDetailField As InternationalDetail
        
        ''' <summary>
        ''' Sent only when BlockInsightVisibilitySpecified is also True. Example: value True with
        ''' flag False sends nothing; value False with flag True sends the element with text false.
        ''' </summary>
        Private blockInsightVisibilityField As Boolean
        
        ''' <summary>
        ''' Excluded from the XML itself by XmlIgnore; it exists only to steer whether
        ''' BlockInsightVisibility is emitted.
        ''' </summary>
        Private blockInsightVisibilityFieldSpecified As Boolean
        
        Private labelSpecificationField As LabelSpecification
        
        Private shippingDocumentSpecificationField As ShippingDocumentSpecification
        
        ''' <summary>
        ''' Each entry becomes its own RateRequestTypes element; for example a two-entry array
        ''' produces two sibling elements in array order, and Nothing or an empty array produces
        ''' none.
        ''' </summary>
        Private rateRequestTypesField() As RateRequestType
        
        ''' <summary>
        ''' Master and Cod return ids reuse TrackingId, so each is a pair of optional strings when
        ''' set.
        ''' </summary>
        Private masterTrackingIdField As TrackingId
        
        Private codReturnTrackingIdField As TrackingId
        
        ''' <summary>
        ''' Typed String but mapped to nonNegativeInteger, so it must hold digits such as "2" for
        ''' two packages; nothing in this class checks the text or ties it to the length of
        ''' RequestedPackages.
        ''' </summary>
        Private packageCountField As String
        
        ''' <summary>
        ''' Flattened like RateRequestTypes: one RequestedPackages element per entry, no wrapper;
        ''' the caller keeps the count and PackageCount consistent.
        ''' </summary>
        Private requestedPackagesField() As RequestedPackage
        
        '''<remarks/>
        Public Property ShipTimestamp() As Date
            Get
                ' Returns the stored Date by value, so changing the returned copy does not touch
                ' the shipment.
                Return Me.shipTimestampField
            End Get
            Set
                Me.shipTimestampField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DropoffType() As DropoffType
            Get
                Return Me.dropoffTypeField
            End Get
            Set
                Me.dropoffTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DropoffTypeSpecified() As Boolean
            Get
                Return Me.dropoffTypeFieldSpecified
            End Get
            Set
                Me.dropoffTypeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceType() As ServiceType
            Get
                Return Me.serviceTypeField
            End Get
            Set
                Me.serviceTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PackagingType() As PackagingType
            Get
                Return Me.packagingTypeField
            End Get
            Set
                Me.packagingTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalWeight() As Weight
            Get
                Return Me.totalWeightField
            End Get
            Set
                Me.totalWeightField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotalInsuredValue() As Money
            Get
                Return Me.totalInsuredValueField
            End Get
            Set
                Me.totalInsuredValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Shipper() As Party
            Get
                Return Me.shipperField
            End Get
            Set
                Me.shipperField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Recipient() As Party
            Get
                Return Me.recipientField
            End Get
            Set
                Me.recipientField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RecipientLocationNumber() As String
            Get
                Return Me.recipientLocationNumberField
            End Get
            Set
                Me.recipientLocationNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShippingChargesPayment() As Payment
            Get
                Return Me.shippingChargesPaymentField
            End Get
            Set
                Me.shippingChargesPaymentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SpecialServicesRequested() As ShipmentSpecialServicesRequested
            Get
                Return Me.specialServicesRequestedField
            End Get
            Set
                Me.specialServicesRequestedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpressFreightDetail() As ExpressFreightDetail
            Get
                Return Me.expressFreightDetailField
            End Get
            Set
                Me.expressFreightDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeliveryInstructions() As String
            Get
                Return Me.deliveryInstructionsField
            End Get
            Set
                Me.deliveryInstructionsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VariableHandlingChargeDetail() As VariableHandlingChargeDetail
            Get
                Return Me.variableHandlingChargeDetailField
            End Get
            Set
                Me.variableHandlingChargeDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InternationalDetail() As InternationalDetail
            Get
                Return Me.internationalDetailField
            End Get
            Set
                Me.internationalDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BlockInsightVisibility() As Boolean
            Get
                Return Me.blockInsightVisibilityField
            End Get
            Set
                Me.blockInsightVisibilityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BlockInsightVisibilitySpecified() As Boolean
            Get
                Return Me.blockInsightVisibilityFieldSpecified
            End Get
            Set
                Me.blockInsightVisibilityFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LabelSpecification() As LabelSpecification
            Get
                Return Me.labelSpecificationField
            End Get
            Set
                Me.labelSpecificationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShippingDocumentSpecification() As ShippingDocumentSpecification
            Get
                Return Me.shippingDocumentSpecificationField
            End Get
            Set
                Me.shippingDocumentSpecificationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("RateRequestTypes")>  _
        Public Property RateRequestTypes() As RateRequestType()
            Get
                Return Me.rateRequestTypesField
            End Get
            Set
                Me.rateRequestTypesField = value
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
        Public Property CodReturnTrackingId() As TrackingId
            Get
                Return Me.codReturnTrackingIdField
            End Get
            Set
                Me.codReturnTrackingIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property PackageCount() As String
            Get
                Return Me.packageCountField
            End Get
            Set
                Me.packageCountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("RequestedPackages")>  _
        Public Property RequestedPackages() As RequestedPackage()
            Get
                Return Me.requestedPackagesField
            End Get
            Set
                Me.requestedPackagesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Weight
        Inherits Object
        
        ''' <summary>
        ''' Both members are value types without Specified partners, so a Weight that is set always
        ''' writes Units and Value; unset they go out as the enum's zero value and 0.
        ''' </summary>
        Private unitsField As WeightUnits
        
        ''' <summary>
        ''' Decimal is written in invariant form, so 12.5 goes out as 12.5 whatever the machine's
        ''' culture is.
        ''' </summary>
        Private valueField As Decimal
        
        '''<remarks/>
        Public Property Units() As WeightUnits
            Get
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Money
        Inherits Object
        
        ''' <summary>
        ''' Currency is optional text omitted when Nothing, while Amount is always written; a Money
        ''' object with only Currency set still sends an Amount of 0.
        ''' </summary>
        Private currencyField As String
        
        ''' <summary>
        ''' Decimal keeps exact cents, so a value such as 19.99 is written as typed without binary
        ''' rounding.
        ''' </summary>
        Private amountField As Decimal
        
        '''<remarks/>
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set
                Me.currencyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Party
        Inherits Object
        
        ''' <summary>
        ''' Every member is a reference and thus optional; a Party with nothing set serializes to an
        ''' empty element, while a Party reference of Nothing is omitted entirely.
        ''' </summary>
        Private accountNumberField As String
        
        ''' <summary>
        ''' Property is named Tin, so its element is named Tin even though the type is
        ''' TaxpayerIdentification.
        ''' </summary>
        Private tinField As TaxpayerIdentification
        
        Private contactField As Contact
        
        ''' <summary>
        ''' The same Address type is used by HoldAtLocationDetail, so its layout rules apply in both
        ''' places.
        ''' </summary>
        Private addressField As Address
        
        '''<remarks/>
        Public Property AccountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Tin() As TaxpayerIdentification
            Get
                Return Me.tinField
            End Get
            Set
                Me.tinField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Contact() As Contact
            Get
                Return Me.contactField
            End Get
            Set
                Me.contactField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Address() As Address
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class TaxpayerIdentification
        Inherits Object
        
        ''' <summary>
        ''' TinType has no Specified partner and is always written once a TaxpayerIdentification
        ''' exists; Number is omitted when Nothing.
        ''' </summary>
        Private tinTypeField As TinType
        
        Private numberField As String
        
        '''<remarks/>
        Public Property TinType() As TinType
            Get
                Return Me.tinTypeField
            End Get
            Set
                Me.tinTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Contact
        Inherits Object
        
        ''' <summary>
        ''' All seven members are strings, each omitted when Nothing and written in declared order;
        ''' nothing here validates phone or e-mail text.
        ''' </summary>
        Private personNameField As String
        
        Private titleField As String
        
        Private companyNameField As String
        
        Private phoneNumberField As String
        
        Private pagerNumberField As String
        
        Private faxNumberField As String
        
        ''' <summary>
        ''' Sent verbatim; the class does no trimming or format check on the address.
        ''' </summary>
        Private eMailAddressField As String
        
        '''<remarks/>
        Public Property PersonName() As String
            Get
                Return Me.personNameField
            End Get
            Set
                Me.personNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PagerNumber() As String
            Get
                Return Me.pagerNumberField
            End Get
            Set
                Me.pagerNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FaxNumber() As String
            Get
                Return Me.faxNumberField
            End Get
            Set
                Me.faxNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EMailAddress() As String
            Get
                Return Me.eMailAddressField
            End Get
            Set
                Me.eMailAddressField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Address
        Inherits Object
        
        ''' <summary>
        ''' Each line becomes a repeated StreetLines element; for example a two-line array writes
        ''' two StreetLines elements in array order, and the number of lines is not limited here.
        ''' </summary>
        Private streetLinesField() As String
        
        Private cityField As String
        
        Private stateOrProvinceCodeField As String
        
        Private postalCodeField As String
        
        Private urbanizationCodeField As String
        
        ''' <summary>
        ''' Free text; nothing in the class checks it against a list of codes or its length.
        ''' </summary>
        Private countryCodeField As String
        
        ''' <summary>
        ''' Written only when ResidentialSpecified is True. Example: Residential True with the flag
        ''' left False sends no Residential element, so the receiver never sees the value.
        ''' </summary>
        Private residentialField As Boolean
        
        ''' <summary>
        ''' When an incoming Address contains Residential, the serializer sets this True, letting a
        ''' reader tell an explicit false from a missing element.
        ''' </summary>
        Private residentialFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("StreetLines")>  _
        Public Property StreetLines() As String()
            Get
                ' Returns the stored array itself, so adding a line means assigning a new, longer
                ' array.
                Return Me.streetLinesField
            End Get
            Set
                Me.streetLinesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StateOrProvinceCode() As String
            Get
                Return Me.stateOrProvinceCodeField
            End Get
            Set
                Me.stateOrProvinceCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PostalCode() As String
            Get
                Return Me.postalCodeField
            End Get
            Set
                Me.postalCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UrbanizationCode() As String
            Get
                Return Me.urbanizationCodeField
            End Get
            Set
                Me.urbanizationCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Residential() As Boolean
            Get
                Return Me.residentialField
            End Get
            Set
                Me.residentialField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ResidentialSpecified() As Boolean
            Get
                Return Me.residentialFieldSpecified
            End Get
            Set
                Me.residentialFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Payment
        Inherits Object
        
        ''' <summary>
        ''' PaymentType has no Specified partner and is always written once a Payment exists; Payor
        ''' is omitted when Nothing.
        ''' </summary>
        Private paymentTypeField As PaymentType
        
        Private payorField As Payor
        
        '''<remarks/>
        Public Property PaymentType() As PaymentType
            Get
                Return Me.paymentTypeField
            End Get
            Set
                Me.paymentTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Payor() As Payor
            Get
                Return Me.payorField
            End Get
            Set
                Me.payorField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Payor
        Inherits Object
        
        ''' <summary>
        ''' Two optional strings; either is left out of the XML when Nothing.
        ''' </summary>
        Private accountNumberField As String
        
        Private countryCodeField As String
        
        '''<remarks/>
        Public Property AccountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShipmentSpecialServicesRequested
        Inherits Object
        
        ''' <summary>
        ''' Each listed type is its own repeated SpecialServiceTypes element. Nothing in these
        ''' classes ties the list to which detail objects below are filled, so the caller keeps them
        ''' in step.
        ''' </summary>
        Private specialServiceTypesField() As ShipmentSpecialServiceType
        
        ''' <summary>
        ''' A reference, omitted when Nothing; its own optional members follow the Specified rules
        ''' shown in CodDetail.
        ''' </summary>
        Private codDetailField As CodDetail
        
        ''' <summary>
        ''' Money again, so when set it always writes an Amount, 0 if never assigned.
        ''' </summary>
        Private codCollectionAmountField As Money
        
        Private holdAtLocationDetailField As HoldAtLocationDetail
        
        ''' <summary>
        ''' Carries the personal message and the flattened list of notification recipients; Nothing
        ''' omits the block.
        ''' </summary>
        Private eMailNotificationDetailField As EMailNotificationDetail
        
        Private returnShipmentDetailField As ReturnShipmentDetail
        
        ''' <summary>
        ''' Type not defined in this file; like the other detail members it is omitted when Nothing.
        ''' </summary>
        Private shipmentDryIceDetailField As ShipmentDryIceDetail
        
        Private homeDeliveryPremiumDetailField As HomeDeliveryPremiumDetail
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SpecialServiceTypes")>  _
        Public Property SpecialServiceTypes() As ShipmentSpecialServiceType()
            Get
                Return Me.specialServiceTypesField
            End Get
            Set
                Me.specialServiceTypesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CodDetail() As CodDetail
            Get
                Return Me.codDetailField
            End Get
            Set
                Me.codDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CodCollectionAmount() As Money
            Get
                Return Me.codCollectionAmountField
            End Get
            Set
                Me.codCollectionAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HoldAtLocationDetail() As HoldAtLocationDetail
            Get
                Return Me.holdAtLocationDetailField
            End Get
            Set
                Me.holdAtLocationDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EMailNotificationDetail() As EMailNotificationDetail
            Get
                Return Me.eMailNotificationDetailField
            End Get
            Set
                Me.eMailNotificationDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReturnShipmentDetail() As ReturnShipmentDetail
            Get
                Return Me.returnShipmentDetailField
            End Get
            Set
                Me.returnShipmentDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShipmentDryIceDetail() As ShipmentDryIceDetail
            Get
                Return Me.shipmentDryIceDetailField
            End Get
            Set
                Me.shipmentDryIceDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HomeDeliveryPremiumDetail() As HomeDeliveryPremiumDetail
            Get
                Return Me.homeDeliveryPremiumDetailField
            End Get
            Set
                Me.homeDeliveryPremiumDetailField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CodDetail
        Inherits Object
        
        ''' <summary>
        ''' Written only when AddTransportationChargesSpecified is True; a value set here with the
        ''' flag False leaves the element out.
        ''' </summary>
        Private addTransportationChargesField As CodAddTransportationChargesType
        
        Private addTransportationChargesFieldSpecified As Boolean
        
        ''' <summary>
        ''' No Specified partner, so CollectionType is always written once a CodDetail exists, as
        ''' the enum's zero value if never assigned.
        ''' </summary>
        Private collectionTypeField As CodCollectionType
        
        ''' <summary>
        ''' Party again; a Cod recipient with only an Address set writes just that Address element
        ''' inside CodRecipient.
        ''' </summary>
        Private codRecipientField As Party
        
        ''' <summary>
        ''' Paired with ReferenceIndicatorSpecified below; both must be set for the indicator to
        ''' reach the XML.
        ''' </summary>
        Private referenceIndicatorField As CodReturnReferenceIndicatorType
        
        ''' <summary>
        ''' Hidden from the XML by XmlIgnore and matched to ReferenceIndicator purely by its name.
        ''' </summary>
        Private referenceIndicatorFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property AddTransportationCharges() As CodAddTransportationChargesType
            Get
                Return Me.addTransportationChargesField
            End Get
            Set
                Me.addTransportationChargesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AddTransportationChargesSpecified() As Boolean
            Get
                Return Me.addTransportationChargesFieldSpecified
            End Get
            Set
                Me.addTransportationChargesFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CollectionType() As CodCollectionType
            Get
                Return Me.collectionTypeField
            End Get
            Set
                Me.collectionTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CodRecipient() As Party
            Get
                Return Me.codRecipientField
            End Get
            Set
                Me.codRecipientField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferenceIndicator() As CodReturnReferenceIndicatorType
            Get
                Return Me.referenceIndicatorField
            End Get
            Set
                Me.referenceIndicatorField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ReferenceIndicatorSpecified() As Boolean
            Get
                Return Me.referenceIndicatorFieldSpecified
            End Get
            Set
                Me.referenceIndicatorFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class HoldAtLocationDetail
        Inherits Object
        
        ''' <summary>
        ''' Phone is optional text and Address reuses the Address type, including its StreetLines
        ''' and Residential rules.
        ''' </summary>
        Private phoneNumberField As String
        
        Private addressField As Address
        
        '''<remarks/>
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Address() As Address
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class EMailNotificationDetail
        Inherits Object
        
        ''' <summary>
        ''' Optional free text, omitted when Nothing; nothing here limits its length.
        ''' </summary>
        Private personalMessageField As String
        
        ''' <summary>
        ''' One Recipients element per entry, repeated with no wrapper; Nothing or an empty array
        ''' sends none.
        ''' </summary>
        Private recipientsField() As EMailNotificationRecipient
        
        '''<remarks/>
        Public Property PersonalMessage() As String
            Get
                Return Me.personalMessageField
            End Get
            Set
                Me.personalMessageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Recipients")>  _
        Public Property Recipients() As EMailNotificationRecipient()
            Get
                Return Me.recipientsField
            End Get
            Set
                Me.recipientsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class EMailNotificationRecipient
        Inherits Object
        
        ''' <summary>
        ''' No Specified partner, so the recipient type is always written once a recipient object
        ''' exists.
        ''' </summary>
        Private eMailNotificationRecipientTypeField As EMailNotificationRecipientType
        
        ''' <summary>
        ''' Sent verbatim with no format check; Nothing omits the element.
        ''' </summary>
        Private eMailAddressField As String
        
        ''' <summary>
        ''' Each notify flag has its own Specified partner, so each is sent independently. Example:
        ''' NotifyOnDelivery True with NotifyOnDeliverySpecified True writes the element as true;
        ''' with the flag False it is left out regardless of the value.
        ''' </summary>
        Private notifyOnShipmentField As Boolean
        
        Private notifyOnShipmentFieldSpecified As Boolean
        
        ''' <summary>
        ''' Sent only when NotifyOnExceptionSpecified is True, the same rule as NotifyOnShipment.
        ''' </summary>
        Private notifyOnExceptionField As Boolean
        
        Private notifyOnExceptionFieldSpecified As Boolean
        
        Private notifyOnDeliveryField As Boolean
        
        Private notifyOnDeliveryFieldSpecified As Boolean
        
        ''' <summary>
        ''' Format follows the same pattern: the enum value is written only when FormatSpecified is
        ''' True.
        ''' </summary>
        Private formatField As EMailNotificationFormatType
        
        Private formatFieldSpecified As Boolean
        
        ''' <summary>
        ''' A reference, omitted when Nothing; its type is not defined in this file.
        ''' </summary>
        Private localizationField As Localization
        
        '''<remarks/>
        Public Property EMailNotificationRecipientType() As EMailNotificationRecipientType
            Get
                Return Me.eMailNotificationRecipientTypeField
            End Get
            Set
                Me.eMailNotificationRecipientTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EMailAddress() As String
            Get
                Return Me.eMailAddressField
            End Get
            Set
                Me.eMailAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NotifyOnShipment() As Boolean
            Get
                Return Me.notifyOnShipmentField
            End Get
            Set
                Me.notifyOnShipmentField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NotifyOnShipmentSpecified() As Boolean
            Get
                Return Me.notifyOnShipmentFieldSpecified
            End Get
            Set
                Me.notifyOnShipmentFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NotifyOnException() As Boolean
            Get
                Return Me.notifyOnExceptionField
            End Get
            Set
                Me.notifyOnExceptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NotifyOnExceptionSpecified() As Boolean
            Get
                Return Me.notifyOnExceptionFieldSpecified
            End Get
            Set
                Me.notifyOnExceptionFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NotifyOnDelivery() As Boolean
            Get
                Return Me.notifyOnDeliveryField
            End Get
            Set
                Me.notifyOnDeliveryField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NotifyOnDeliverySpecified() As Boolean
            Get
                Return Me.notifyOnDeliveryFieldSpecified
            End Get
            Set
                Me.notifyOnDeliveryFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Format() As EMailNotificationFormatType
            Get
                Return Me.formatField
            End Get
            Set
                Me.formatField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FormatSpecified() As Boolean
            Get
                Return Me.formatFieldSpecified
            End Get
            Set
                Me.formatFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Localization() As Localization
            Get
                Return Me.localizationField
            End Get
            Set
                Me.localizationField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ReturnShipmentDetail
        Inherits Object
        
        ''' <summary>
        ''' ReturnType has no Specified partner and is always written once a ReturnShipmentDetail
        ''' exists, as the enum's zero value if never assigned.
        ''' </summary>
        Private returnTypeField As ReturnType
        
        ''' <summary>
        ''' Optional reference; Nothing leaves the Rma element out.
        ''' </summary>
        Private rmaField As Rma
        
        ''' <summary>
        ''' Property is named EmailLabelDetail while its type is EMailLabelDetail; the element takes
        ''' the property's spelling.
        ''' </summary>
        Private emailLabelDetailField As EMailLabelDetail
        
        '''<remarks/>
        Public Property ReturnType() As ReturnType
            Get
                Return Me.returnTypeField
            End Get
            Set
                Me.returnTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rma() As Rma
            Get
                Return Me.rmaField
            End Get
            Set
                Me.rmaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EmailLabelDetail() As EMailLabelDetail
            Get
                Return Me.emailLabelDetailField
            End Get
            Set
                Me.emailLabelDetailField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Rma
        Inherits Object
        
        ''' <summary>
        ''' Two optional strings, each omitted when Nothing and written in declared order when set.
        ''' </summary>
        Private numberField As String
        
        ''' <summary>
        ''' Free text sent verbatim; no length or content check is done here.
        ''' </summary>
        Private reasonField As String
        
        '''<remarks/>
        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Reason() As String
            Get
                Return Me.reasonField
            End Get
            Set
                Me.reasonField = value
            End Set
        End Property
    End Class
    
End Namespace
