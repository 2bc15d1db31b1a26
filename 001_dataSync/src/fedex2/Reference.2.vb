' Defines plain data classes that the .NET XmlSerializer converts to and from the XML messages of
' a label-by-email shipping service: a request to create an emailed label, a request to cancel
' one, and the reply that returns the label details and per-package tracking data. Each class
' holds private backing fields behind public read/write properties with no logic, so callers build
' an object graph (a ProcessEMailLabelRequest holding a RequestedShipment, which in turn holds
' Party, Address, Money and Weight objects) and pass it to the serializer. Value-type members that
' have an XmlIgnore'd ...Specified partner are written only when that flag is True. Arrays marked
' with XmlElement become repeated sibling elements with no wrapper element. No accessor checks,
' trims or copies its input, so Nothing, empty arrays and any string are stored exactly as given.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace fedex2
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class CancelEMailLabelRequest
        
        ''' <summary>
        ''' Request body for cancelling an emailed label. Its four leading members match, in name
        ''' and type, the first four of ProcessEMailLabelRequest, and TrackingNumber is the only
        ''' member beyond them. Every member is a reference type, so any member left Nothing is
        ''' omitted from the XML instead of being written as an empty element.
        ''' </summary>
        Private webAuthenticationDetailField As WebAuthenticationDetail
        
        Private clientDetailField As ClientDetail
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' Written as element text exactly as set, with no format or length check. An empty string
        ''' produces an empty TrackingNumber element, while Nothing produces no element at all.
        ''' </summary>
        Private trackingNumberField As String
        
        ''' <summary>
        ''' The properties hand the backing field straight through in both directions. The
        ''' serializer reads and writes through these public members, not through the private
        ''' fields, so renaming a property renames its XML element.
        ''' </summary>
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
        
        Public Property TrackingNumber() As String
            Get
                Return Me.trackingNumberField
            End Get
            Set
                Me.trackingNumberField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class EMailLabelReplyPackage
        
        ''' <summary>
        ''' One entry of CompletedEMailLabelDetail.Packages. It exists only to pair a TrackingId
        ''' with a SignatureOptionType for each package listed in a reply.
        ''' </summary>
        Private trackingIdField As TrackingId
        
        Private signatureOptionTypeField As SignatureOptionType
        
        ''' <summary>
        ''' Holds whatever TrackingId object the serializer or a caller assigned. It can be Nothing
        ''' when the matching element is absent from a reply, so readers should test it before using
        ''' FormId or TrackingNumber.
        ''' </summary>
        Public Property TrackingId() As TrackingId
            Get
                Return Me.trackingIdField
            End Get
            Set
                Me.trackingIdField = value
            End Set
        End Property
        
        Public Property SignatureOptionType() As SignatureOptionType
            Get
                Return Me.signatureOptionTypeField
            End Get
            Set
                Me.signatureOptionTypeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class TrackingId
        
        ''' <summary>
        ''' Used in three places in this file: as each reply package's id, and as
        ''' RequestedShipment's MasterTrackingId and CodReturnTrackingId. Adding or removing members
        ''' here changes the XML of all three elements.
        ''' </summary>
        Private formIdField As String
        
        ''' <summary>
        ''' FormId and TrackingNumber are independent strings. Nothing here requires both to be set
        ''' or checks that they match each other.
        ''' </summary>
        Private trackingNumberField As String
        
        Public Property FormId() As String
            Get
                Return Me.formIdField
            End Get
            Set
                Me.formIdField = value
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
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class CompletedEMailLabelDetail
        
        ''' <summary>
        ''' Result portion of ProcessEMailLabelReply. It holds the EmailLabelUrl, UserId and
        ''' Password strings returned together, plus the per-package array. Password is an ordinary
        ''' string like the others, so it is written back out unchanged if this object is serialized
        ''' again or logged as XML.
        ''' </summary>
        Private emailLabelUrlField As String
        
        Private userIdField As String
        
        Private passwordField As String
        
        ''' <summary>
        ''' The backing array starts as Nothing and receives a value only from the setter, so code
        ''' that reads a reply should allow for Nothing as well as an empty array before indexing or
        ''' looping.
        ''' </summary>
        Private packagesField() As EMailLabelReplyPackage
        
        Public Property EmailLabelUrl() As String
            Get
                Return Me.emailLabelUrlField
            End Get
            Set
                Me.emailLabelUrlField = value
            End Set
        End Property
        
        Public Property UserId() As String
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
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
        
        ''' <summary>
        ''' XmlElementAttribute on an array property makes each item its own Packages element
        ''' directly inside CompletedEMailLabelDetail, with no enclosing wrapper element. Without
        ''' the attribute, the serializer would instead write one Packages wrapper holding one child
        ''' element per item, which is a different XML shape.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Packages")>  _
        Public Property Packages() As EMailLabelReplyPackage()
            Get
                Return Me.packagesField
            End Get
            Set
                ' The setter stores the array reference itself, so later changes to the caller's
                ' array elements are visible through this property.
                Me.packagesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class ProcessEMailLabelReply
        
        ''' <summary>
        ''' Top-level reply object for label-by-email creation. HighestSeverity and the
        ''' Notifications array carry the outcome information, and CompletedEMailLabelDetail carries
        ''' the label data and packages. TransactionDetail and Version have the same types as the
        ''' request's members of those names.
        ''' </summary>
        Private highestSeverityField As NotificationSeverityType
        
        ''' <summary>
        ''' Each array item maps to one Notifications element, following the attribute on the
        ''' property below. The order of the array matches the order of the elements in the XML.
        ''' </summary>
        Private notificationsField() As Notification
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' This can be Nothing when a reply has no CompletedEMailLabelDetail element. Check it
        ''' before reading EmailLabelUrl or Packages.
        ''' </summary>
        Private completedEMailLabelDetailField As CompletedEMailLabelDetail
        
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
        
        ''' <summary>
        ''' Callers typically reach the package tracking data through this property's Packages
        ''' array. Each step of that chain can be Nothing, so the checks are needed at every level.
        ''' </summary>
        Public Property CompletedEMailLabelDetail() As CompletedEMailLabelDetail
            Get
                Return Me.completedEMailLabelDetailField
            End Get
            Set
                Me.completedEMailLabelDetailField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class ProcessEMailLabelRequest
        
        ''' <summary>
        ''' Request to create an emailed label. Its first four members have the same names and types
        ''' as those of CancelEMailLabelRequest, and RequestedShipment holds the full shipment
        ''' description. Nothing in this class ensures that any member is set before serialization.
        ''' </summary>
        Private webAuthenticationDetailField As WebAuthenticationDetail
        
        Private clientDetailField As ClientDetail
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' Holds the root of the shipment graph. A Nothing value omits the whole RequestedShipment
        ''' element from the request.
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class RequestedShipment
        
        ''' <summary>
        ''' Largest class here: it gathers the timestamp, parties, payment, options, label settings
        ''' and packages into one shipment description. ShipTimestamp is a Date, a value type with
        ''' no Specified partner, so it is always written. A RequestedShipment whose ShipTimestamp
        ''' was never assigned sends Date's default value instead of leaving the element out.
        ''' </summary>
        Private shipTimestampField As Date
        
        Private dropoffTypeField As DropoffType
        
        ''' <summary>
        ''' Companion flag for dropoffTypeField. Assigning DropoffType alone leaves this False, and
        ''' the serializer then skips the DropoffType element. For example, setting DropoffType
        ''' without also setting DropoffTypeSpecified to True sends no DropoffType at all. On read,
        ''' the serializer sets this flag to True when the element is present.
        ''' </summary>
        Private dropoffTypeFieldSpecified As Boolean
        
        Private serviceTypeField As ServiceType
        
        Private packagingTypeField As PackagingType
        
        ''' <summary>
        ''' TotalWeight and TotalInsuredValue are class references, so leaving either one Nothing
        ''' drops the element. Assigning an empty Weight or Money object still sends its Decimal
        ''' member as zero.
        ''' </summary>
        Private totalWeightField As Weight
        
        Private totalInsuredValueField As Money
        
        Private shipperField As Party
        
        Private recipientField As Party
        
        ''' <summary>
        ''' A free-text string with no validation. Empty and Nothing behave as described for
        ''' TrackingNumber.
        ''' </summary>
        Private recipientLocationNumberField As String
        
        ''' <summary>
        ''' Payment, special services, freight, handling charge and international detail are each
        ''' sent only when their object is non-Nothing. Nothing in this class ties them to
        ''' ServiceType or to one another.
        ''' </summary>
        Private shippingChargesPaymentField As Payment
        
        Private specialServicesRequestedField As ShipmentSpecialServicesRequested
        
        Private expressFreightDetailField As ExpressFreightDetail
        
        Private deliveryInstructionsField As String
        
        Private variableHandlingChargeDetailField As VariableHandlingChargeDetail
        
        Private internationalDetailField As InternationalDetail
        
        ''' <summary>
        ''' Together with blockInsightVisibilityFieldSpecified, this gives three outcomes. With the
        ''' flag False, nothing is written. With the flag True and this value False, the element is
        ''' sent as false. With both True, it is sent as true.
        ''' </summary>
        Private blockInsightVisibilityField As Boolean
        
        Private blockInsightVisibilityFieldSpecified As Boolean
        
        Private labelSpecificationField As LabelSpecification
        
        Private shippingDocumentSpecificationField As ShippingDocumentSpecification
        
        ''' <summary>
        ''' Each array item becomes its own RateRequestTypes element. A Nothing array or an empty
        ''' array both produce no elements.
        ''' </summary>
        Private rateRequestTypesField() As RateRequestType
        
        ''' <summary>
        ''' Both tracking-id members reuse the TrackingId class, so each one sends FormId and
        ''' TrackingNumber as child elements whenever it is non-Nothing.
        ''' </summary>
        Private masterTrackingIdField As TrackingId
        
        Private codReturnTrackingIdField As TrackingId
        
        ''' <summary>
        ''' Held as a String but mapped to the schema type nonNegativeInteger by the attribute on
        ''' PackageCount, so its text is meant to be digits only. For example, "2" fits that type,
        ''' while "-1" and "two" do not. This class does no conversion or check of its own.
        ''' </summary>
        Private packageCountField As String
        
        ''' <summary>
        ''' Nothing here keeps the length of this array in step with PackageCount. A caller sending
        ''' three RequestedPackage items must set PackageCount to "3" as well.
        ''' </summary>
        Private requestedPackagesField() As RequestedPackage
        
        ''' <summary>
        ''' A Date holds both date and time. The serializer writes the full date-time value here,
        ''' because the property carries no DataType that would narrow it to a date only.
        ''' </summary>
        Public Property ShipTimestamp() As Date
            Get
                Return Me.shipTimestampField
            End Get
            Set
                Me.shipTimestampField = value
            End Set
        End Property
        
        Public Property DropoffType() As DropoffType
            Get
                Return Me.dropoffTypeField
            End Get
            Set
                Me.dropoffTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML itself. The serializer uses it only as the
        ''' on/off switch for DropoffType, matched by the Specified suffix on the same property
        ''' name.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DropoffTypeSpecified() As Boolean
            Get
                Return Me.dropoffTypeFieldSpecified
            End Get
            Set
                Me.dropoffTypeFieldSpecified = value
            End Set
        End Property
        
        Public Property ServiceType() As ServiceType
            Get
                Return Me.serviceTypeField
            End Get
            Set
                Me.serviceTypeField = value
            End Set
        End Property
        
        Public Property PackagingType() As PackagingType
            Get
                Return Me.packagingTypeField
            End Get
            Set
                Me.packagingTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reads and writes the Weight reference without copying it. Sharing one Weight object
        ''' between shipments means that a change made through either one affects both.
        ''' </summary>
        Public Property TotalWeight() As Weight
            Get
                Return Me.totalWeightField
            End Get
            Set
                Me.totalWeightField = value
            End Set
        End Property
        
        Public Property TotalInsuredValue() As Money
            Get
                Return Me.totalInsuredValueField
            End Get
            Set
                Me.totalInsuredValueField = value
            End Set
        End Property
        
        Public Property Shipper() As Party
            Get
                Return Me.shipperField
            End Get
            Set
                Me.shipperField = value
            End Set
        End Property
        
        Public Property Recipient() As Party
            Get
                Return Me.recipientField
            End Get
            Set
                Me.recipientField = value
            End Set
        End Property
        
        Public Property RecipientLocationNumber() As String
            Get
                Return Me.recipientLocationNumberField
            End Get
            Set
                Me.recipientLocationNumberField = value
            End Set
        End Property
        
        Public Property ShippingChargesPayment() As Payment
            Get
                Return Me.shippingChargesPaymentField
            End Get
            Set
                Me.shippingChargesPaymentField = value
            End Set
        End Property
        
        Public Property SpecialServicesRequested() As ShipmentSpecialServicesRequested
            Get
                Return Me.specialServicesRequestedField
            End Get
            Set
                Me.specialServicesRequestedField = value
            End Set
        End Property
        
        Public Property ExpressFreightDetail() As ExpressFreightDetail
            Get
                Return Me.expressFreightDetailField
            End Get
            Set
                Me.expressFreightDetailField = value
            End Set
        End Property
        
        Public Property DeliveryInstructions() As String
            Get
                Return Me.deliveryInstructionsField
            End Get
            Set
                Me.deliveryInstructionsField = value
            End Set
        End Property
        
        Public Property VariableHandlingChargeDetail() As VariableHandlingChargeDetail
            Get
                Return Me.variableHandlingChargeDetailField
            End Get
            Set
                Me.variableHandlingChargeDetailField = value
            End Set
        End Property
        
        Public Property InternationalDetail() As InternationalDetail
            Get
                Return Me.internationalDetailField
            End Get
            Set
                Me.internationalDetailField = value
            End Set
        End Property
        
        Public Property BlockInsightVisibility() As Boolean
            Get
                Return Me.blockInsightVisibilityField
            End Get
            Set
                Me.blockInsightVisibilityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serves the same role as DropoffTypeSpecified, but for the Boolean
        ''' BlockInsightVisibility: it is the only way to tell "send false" apart from "send
        ''' nothing".
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BlockInsightVisibilitySpecified() As Boolean
            Get
                Return Me.blockInsightVisibilityFieldSpecified
            End Get
            Set
                Me.blockInsightVisibilityFieldSpecified = value
            End Set
        End Property
        
        Public Property LabelSpecification() As LabelSpecification
            Get
                Return Me.labelSpecificationField
            End Get
            Set
                Me.labelSpecificationField = value
            End Set
        End Property
        
        Public Property ShippingDocumentSpecification() As ShippingDocumentSpecification
            Get
                Return Me.shippingDocumentSpecificationField
            End Get
            Set
                Me.shippingDocumentSpecificationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each item is written as a separate RateRequestTypes element, with no wrapper element, in
        ''' array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RateRequestTypes")>  _
        Public Property RateRequestTypes() As RateRequestType()
            Get
                Return Me.rateRequestTypesField
            End Get
            Set
                Me.rateRequestTypesField = value
            End Set
        End Property
        
        Public Property MasterTrackingId() As TrackingId
            Get
                Return Me.masterTrackingIdField
            End Get
            Set
                Me.masterTrackingIdField = value
            End Set
        End Property
        
        Public Property CodReturnTrackingId() As TrackingId
            Get
                Return Me.codReturnTrackingIdField
            End Get
            Set
                Me.codReturnTrackingIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType tells the serializer to treat this String as the XML Schema nonNegativeInteger
        ''' type instead of the default string type. The property stays text in code while the XML
        ''' describes an integer.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property PackageCount() As String
            Get
                Return Me.packageCountField
            End Get
            Set
                Me.packageCountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each RequestedPackage in the array becomes its own RequestedPackages element directly
        ''' inside RequestedShipment.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RequestedPackages")>  _
        Public Property RequestedPackages() As RequestedPackage()
            Get
                Return Me.requestedPackagesField
            End Get
            Set
                ' The array reference is stored as given, so later edits to that array's items
                ' show up in the next serialization of this shipment.
                Me.requestedPackagesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class Weight
        
        ''' <summary>
        ''' A pair of a unit and a Decimal value. Value has no Specified flag, so it is always
        ''' written. A new Weight whose Value was never set sends 0.
        ''' </summary>
        Private unitsField As WeightUnits
        
        Private valueField As Decimal
        
        Public Property Units() As WeightUnits
            Get
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal keeps the exact digits assigned, so 1.50 and 1.5 are both stored without any
        ''' binary rounding. No range check is done here, so negative weights pass through
        ''' unchanged.
        ''' </summary>
        Public Property Value() As Decimal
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
    Partial Public Class Money
        
        ''' <summary>
        ''' Used for both TotalInsuredValue and CodCollectionAmount. Currency is free text, and
        ''' Amount is always written, so a Money object with only Currency set sends an Amount of 0.
        ''' </summary>
        Private currencyField As String
        
        Private amountField As Decimal
        
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set
                Me.currencyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like Weight.Value, this Decimal has no companion flag, so it cannot be left out once the
        ''' Money object itself is present.
        ''' </summary>
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class Party
        
        ''' <summary>
        ''' Used for Shipper, Recipient and CodRecipient, so any member added here or removed from
        ''' here changes all three elements. Every member is optional at this level, because each
        ''' one is a reference that is skipped when Nothing.
        ''' </summary>
        Private accountNumberField As String
        
        ''' <summary>
        ''' Holds the TaxpayerIdentification object, which pairs a TinType with a Number string. It
        ''' is sent only when this reference is non-Nothing.
        ''' </summary>
        Private tinField As TaxpayerIdentification
        
        Private contactField As Contact
        
        Private addressField As Address
        
        Public Property AccountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
            End Set
        End Property
        
        Public Property Tin() As TaxpayerIdentification
            Get
                Return Me.tinField
            End Get
            Set
                Me.tinField = value
            End Set
        End Property
        
        Public Property Contact() As Contact
            Get
                Return Me.contactField
            End Get
            Set
                Me.contactField = value
            End Set
        End Property
        
        Public Property Address() As Address
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class TaxpayerIdentification
        
        ''' <summary>
        ''' Two independent members: TinType and Number. No code here checks the Number text against
        ''' the chosen type.
        ''' </summary>
        Private tinTypeField As TinType
        
        Private numberField As String
        
        Public Property TinType() As TinType
            Get
                Return Me.tinTypeField
            End Get
            Set
                Me.tinTypeField = value
            End Set
        End Property
        
        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class Contact
        
        ''' <summary>
        ''' Seven free-text strings with no format checks. Phone, pager, fax and email values are
        ''' written exactly as assigned, including any spaces or punctuation.
        ''' </summary>
        Private personNameField As String
        
        Private titleField As String
        
        Private companyNameField As String
        
        Private phoneNumberField As String
        
        Private pagerNumberField As String
        
        Private faxNumberField As String
        
        Private eMailAddressField As String
        
        Public Property PersonName() As String
            Get
                Return Me.personNameField
            End Get
            Set
                Me.personNameField = value
            End Set
        End Property
        
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
            End Set
        End Property
        
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        Public Property PagerNumber() As String
            Get
                Return Me.pagerNumberField
            End Get
            Set
                Me.pagerNumberField = value
            End Set
        End Property
        
        Public Property FaxNumber() As String
            Get
                Return Me.faxNumberField
            End Get
            Set
                Me.faxNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' An empty string sends an empty EMailAddress element, while Nothing omits it. Those two
        ''' results can be handled differently on the receiving side.
        ''' </summary>
        Public Property EMailAddress() As String
            Get
                Return Me.eMailAddressField
            End Get
            Set
                Me.eMailAddressField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class Address
        
        ''' <summary>
        ''' Street lines are kept as an array. Each entry is written as its own StreetLines element
        ''' in array order, so a two-line street address produces two sibling elements.
        ''' </summary>
        Private streetLinesField() As String
        
        Private cityField As String
        
        Private stateOrProvinceCodeField As String
        
        Private postalCodeField As String
        
        Private urbanizationCodeField As String
        
        Private countryCodeField As String
        
        ''' <summary>
        ''' Residential follows the Specified pattern. Setting Residential to True without also
        ''' setting ResidentialSpecified to True leaves the element out of the XML.
        ''' </summary>
        Private residentialField As Boolean
        
        Private residentialFieldSpecified As Boolean
        
        ''' <summary>
        ''' The attribute flattens the array into repeated StreetLines elements directly inside
        ''' Address. Without it, the serializer would write a wrapper element with child string
        ''' elements instead.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("StreetLines")>  _
        Public Property StreetLines() As String()
            Get
                Return Me.streetLinesField
            End Get
            Set
                Me.streetLinesField = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' State, postal, urbanization and country codes are free strings. Nothing here checks
        ''' their length, case or agreement with each other.
        ''' </summary>
        Public Property StateOrProvinceCode() As String
            Get
                Return Me.stateOrProvinceCodeField
            End Get
            Set
                Me.stateOrProvinceCodeField = value
            End Set
        End Property
        
        Public Property PostalCode() As String
            Get
                Return Me.postalCodeField
            End Get
            Set
                Me.postalCodeField = value
            End Set
        End Property
        
        Public Property UrbanizationCode() As String
            Get
                Return Me.urbanizationCodeField
            End Get
            Set
                Me.urbanizationCodeField = value
            End Set
        End Property
        
        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        Public Property Residential() As Boolean
            Get
                Return Me.residentialField
            End Get
            Set
                Me.residentialField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Switch for Residential. It is ignored as XML content and is set to True by the
        ''' serializer when a Residential element is read.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class Payment
        
        ''' <summary>
        ''' Pairs PaymentType with an optional Payor. Nothing here requires Payor to be set for any
        ''' particular PaymentType value.
        ''' </summary>
        Private paymentTypeField As PaymentType
        
        Private payorField As Payor
        
        Public Property PaymentType() As PaymentType
            Get
                Return Me.paymentTypeField
            End Get
            Set
                Me.paymentTypeField = value
            End Set
        End Property
        
        Public Property Payor() As Payor
            Get
                Return Me.payorField
            End Get
            Set
                Me.payorField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class Payor
        
        ''' <summary>
        ''' AccountNumber and CountryCode are plain strings, separate from the same-named members on
        ''' Party and Address. Values must be copied over by the caller if they need to match.
        ''' </summary>
        Private accountNumberField As String
        
        Private countryCodeField As String
        
        Public Property AccountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
            End Set
        End Property
        
        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class ShipmentSpecialServicesRequested
        
        ''' <summary>
        ''' Container for optional service settings. SpecialServiceTypes lists the chosen services,
        ''' and each detail object is sent only when it is non-Nothing. No code here links a listed
        ''' type to the presence of its detail object, so callers have to keep the two consistent.
        ''' </summary>
        Private specialServiceTypesField() As ShipmentSpecialServiceType
        
        Private codDetailField As CodDetail
        
        ''' <summary>
        ''' A Money object separate from CodDetail. The collection amount sits at this level, beside
        ''' the CodDetail reference, rather than inside it.
        ''' </summary>
        Private codCollectionAmountField As Money
        
        Private holdAtLocationDetailField As HoldAtLocationDetail
        
        Private eMailNotificationDetailField As EMailNotificationDetail
        
        Private returnShipmentDetailField As ReturnShipmentDetail
        
        Private shipmentDryIceDetailField As ShipmentDryIceDetail
        
        Private homeDeliveryPremiumDetailField As HomeDeliveryPremiumDetail
        
        ''' <summary>
        ''' Each service type in the array is written as its own SpecialServiceTypes element, in
        ''' array order and with no wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SpecialServiceTypes")>  _
        Public Property SpecialServiceTypes() As ShipmentSpecialServiceType()
            Get
                Return Me.specialServiceTypesField
            End Get
            Set
                Me.specialServiceTypesField = value
            End Set
        End Property
        
        Public Property CodDetail() As CodDetail
            Get
                Return Me.codDetailField
            End Get
            Set
                Me.codDetailField = value
            End Set
        End Property
        
        Public Property CodCollectionAmount() As Money
            Get
                Return Me.codCollectionAmountField
            End Get
            Set
                Me.codCollectionAmountField = value
            End Set
        End Property
        
        Public Property HoldAtLocationDetail() As HoldAtLocationDetail
            Get
                Return Me.holdAtLocationDetailField
            End Get
            Set
                Me.holdAtLocationDetailField = value
            End Set
        End Property
        
        Public Property EMailNotificationDetail() As EMailNotificationDetail
            Get
                Return Me.eMailNotificationDetailField
            End Get
            Set
                Me.eMailNotificationDetailField = value
            End Set
        End Property
        
        Public Property ReturnShipmentDetail() As ReturnShipmentDetail
            Get
                Return Me.returnShipmentDetailField
            End Get
            Set
                Me.returnShipmentDetailField = value
            End Set
        End Property
        
        Public Property ShipmentDryIceDetail() As ShipmentDryIceDetail
            Get
                Return Me.shipmentDryIceDetailField
            End Get
            Set
                Me.shipmentDryIceDetailField = value
            End Set
        End Property
        
        Public Property HomeDeliveryPremiumDetail() As HomeDeliveryPremiumDetail
            Get
                Return Me.homeDeliveryPremiumDetailField
            End Get
            Set
                Me.homeDeliveryPremiumDetailField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class CodDetail
        
        ''' <summary>
        ''' Two of its value-type members have Specified partners: AddTransportationCharges and
        ''' ReferenceIndicator. CollectionType has no partner and is written whenever a CodDetail
        ''' object is sent.
        ''' </summary>
        Private addTransportationChargesField As CodAddTransportationChargesType
        
        Private addTransportationChargesFieldSpecified As Boolean
        
        Private collectionTypeField As CodCollectionType
        
        ''' <summary>
        ''' Reuses Party, so a CodRecipient carries the same AccountNumber, Tin, Contact and Address
        ''' shape as the shipper and recipient.
        ''' </summary>
        Private codRecipientField As Party
        
        Private referenceIndicatorField As CodReturnReferenceIndicatorType
        
        Private referenceIndicatorFieldSpecified As Boolean
        
        Public Property AddTransportationCharges() As CodAddTransportationChargesType
            Get
                Return Me.addTransportationChargesField
            End Get
            Set
                Me.addTransportationChargesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be True for AddTransportationCharges to be written. Assigning the charge type alone
        ''' does not change this flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AddTransportationChargesSpecified() As Boolean
            Get
                Return Me.addTransportationChargesFieldSpecified
            End Get
            Set
                Me.addTransportationChargesFieldSpecified = value
            End Set
        End Property
        
        Public Property CollectionType() As CodCollectionType
            Get
                Return Me.collectionTypeField
            End Get
            Set
                Me.collectionTypeField = value
            End Set
        End Property
        
        Public Property CodRecipient() As Party
            Get
                Return Me.codRecipientField
            End Get
            Set
                Me.codRecipientField = value
            End Set
        End Property
        
        Public Property ReferenceIndicator() As CodReturnReferenceIndicatorType
            Get
                Return Me.referenceIndicatorField
            End Get
            Set
                Me.referenceIndicatorField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Plays the same role for ReferenceIndicator. With the flag False, the assigned indicator
        ''' stays in memory but is not sent.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class HoldAtLocationDetail
        
        ''' <summary>
        ''' Pairs a phone string with an Address. The Address class is shared with Party, so changes
        ''' to Address reach this element too.
        ''' </summary>
        Private phoneNumberField As String
        
        Private addressField As Address
        
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
            End Set
        End Property
        
        Public Property Address() As Address
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class EMailNotificationDetail
        
        ''' <summary>
        ''' Holds one optional message string and an array of recipients. With a Nothing or empty
        ''' Recipients array, only PersonalMessage, if set, is written.
        ''' </summary>
        Private personalMessageField As String
        
        Private recipientsField() As EMailNotificationRecipient
        
        Public Property PersonalMessage() As String
            Get
                Return Me.personalMessageField
            End Get
            Set
                Me.personalMessageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each recipient becomes a separate Recipients element directly inside
        ''' EMailNotificationDetail.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class EMailNotificationRecipient
        
        ''' <summary>
        ''' Each of the three notify Booleans, and Format, has its own Specified flag. Each one is
        ''' sent only when its flag is True. For example, to request a delivery notice, both
        ''' NotifyOnDelivery and NotifyOnDeliverySpecified must be set to True.
        ''' </summary>
        Private eMailNotificationRecipientTypeField As EMailNotificationRecipientType
        
        ''' <summary>
        ''' Written as given, with no address format check. The recipient type and the address are
        ''' independent members.
        ''' </summary>
        Private eMailAddressField As String
        
        Private notifyOnShipmentField As Boolean
        
        Private notifyOnShipmentFieldSpecified As Boolean
        
        Private notifyOnExceptionField As Boolean
        
        Private notifyOnExceptionFieldSpecified As Boolean
        
        Private notifyOnDeliveryField As Boolean
        
        Private notifyOnDeliveryFieldSpecified As Boolean
        
        Private formatField As EMailNotificationFormatType
        
        Private formatFieldSpecified As Boolean
        
        ''' <summary>
        ''' Localization is a class reference, so it is sent only when it is assigned.
        ''' </summary>
        Private localizationField As Localization
        
        Public Property EMailNotificationRecipientType() As EMailNotificationRecipientType
            Get
                Return Me.eMailNotificationRecipientTypeField
            End Get
            Set
                Me.eMailNotificationRecipientTypeField = value
            End Set
        End Property
        
        Public Property EMailAddress() As String
            Get
                Return Me.eMailAddressField
            End Get
            Set
                Me.eMailAddressField = value
            End Set
        End Property
        
        Public Property NotifyOnShipment() As Boolean
            Get
                Return Me.notifyOnShipmentField
            End Get
            Set
                Me.notifyOnShipmentField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore hides this switch from the XML. The serializer reads it to decide whether
        ''' NotifyOnShipment is written, and it sets it on read when that element appears.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NotifyOnShipmentSpecified() As Boolean
            Get
                Return Me.notifyOnShipmentFieldSpecified
            End Get
            Set
                Me.notifyOnShipmentFieldSpecified = value
            End Set
        End Property
        
        Public Property NotifyOnException() As Boolean
            Get
                Return Me.notifyOnExceptionField
            End Get
            Set
                Me.notifyOnExceptionField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NotifyOnExceptionSpecified() As Boolean
            Get
                Return Me.notifyOnExceptionFieldSpecified
            End Get
            Set
                Me.notifyOnExceptionFieldSpecified = value
            End Set
        End Property
        
        Public Property NotifyOnDelivery() As Boolean
            Get
                Return Me.notifyOnDeliveryField
            End Get
            Set
                Me.notifyOnDeliveryField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NotifyOnDeliverySpecified() As Boolean
            Get
                Return Me.notifyOnDeliveryFieldSpecified
            End Get
            Set
                Me.notifyOnDeliveryFieldSpecified = value
            End Set
        End Property
        
        Public Property Format() As EMailNotificationFormatType
            Get
                Return Me.formatField
            End Get
            Set
                Me.formatField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Without this flag set to True, the Format value is dropped from the XML, even when a
        ''' Format value has been assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FormatSpecified() As Boolean
            Get
                Return Me.formatFieldSpecified
            End Get
            Set
                Me.formatFieldSpecified = value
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
    Partial Public Class ReturnShipmentDetail
        
        ''' <summary>
        ''' Groups ReturnType, an optional Rma and an optional EMailLabelDetail. EMailLabelDetail is
        ''' a different type from CompletedEMailLabelDetail, even though the names are similar.
        ''' </summary>
        Private returnTypeField As ReturnType
        
        ''' <summary>
        ''' Sent only when non-Nothing. Rma's Number and Reason strings are written exactly as set.
        ''' </summary>
        Private rmaField As Rma
        
        Private emailLabelDetailField As EMailLabelDetail
        
        Public Property ReturnType() As ReturnType
            Get
                Return Me.returnTypeField
            End Get
            Set
                Me.returnTypeField = value
            End Set
        End Property
        
        Public Property Rma() As Rma
            Get
                Return Me.rmaField
            End Get
            Set
                Me.rmaField = value
            End Set
        End Property
        
        Public Property EmailLabelDetail() As EMailLabelDetail
            Get
                Return Me.emailLabelDetailField
            End Get
            Set
                Me.emailLabelDetailField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Partial Public Class Rma
        
        ''' <summary>
        ''' Two free strings with no validation. Either one can be set without the other.
        ''' </summary>
        Private numberField As String
        
        Private reasonField As String
        
        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
            End Set
        End Property
        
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
