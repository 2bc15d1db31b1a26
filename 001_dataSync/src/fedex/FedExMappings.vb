' Defines plain data classes that XmlSerializer turns into XML, and reads back from it, for the
' ship v3 service namespace named in each XmlType attribute. The classes cover shipment options,
' international customs and export data, and label layout. Each class keeps private backing fields
' behind public read/write properties that contain no logic. A caller builds an object graph by
' setting properties, and the serializer walks it from outer objects such as InternationalDetail
' or LabelSpecification down to nested ones such as Commodity, DateRange and
' DocTabZoneSpecification. Value-type members that may be left out are paired with an XmlIgnore
' Boolean named with a Specified suffix, which decides whether that element is written. Reference
' members and arrays are simply left out when Nothing.
Imports dataSync.fedexSHIP
Imports dataSync.fedex
Namespace fedex

#Region "Shipment Mappings"
' EMailLabelDetail 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class EMailLabelDetail
    ''' <summary>
    ''' Fields declared with Dim inside a class are private, so XmlSerializer never sees them and
    ''' works only through the public properties below. The binary serialization allowed by the
    ''' Serializable attribute works on these fields instead.
    ''' </summary>
    Dim UrlDetail_Renamed As EMailLabelUrlDetail
    Dim MerchantPhoneNumber_Renamed As String
    Dim AllowedSpecialServices_Renamed() As EMailLabelAllowedSpecialServiceType

    ''' <summary>
    ''' UrlDetail is a reference type, so it needs no Specified partner: leaving it Nothing is what
    ''' keeps the UrlDetail element out of the output.
    ''' </summary>
    Public Property UrlDetail() As EMailLabelUrlDetail
        Get
            Return Me.UrlDetail_Renamed
        End Get
        Set(ByVal Value As EMailLabelUrlDetail)
            Me.UrlDetail_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' The text goes out unchanged with no format check. Nothing omits the element, while an empty
    ''' string still writes an empty MerchantPhoneNumber element.
    ''' </summary>
    Public Property MerchantPhoneNumber() As String
        Get
            Return Me.MerchantPhoneNumber_Renamed
        End Get
        Set(ByVal Value As String)
            Me.MerchantPhoneNumber_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' XmlElement on an array flattens it, so each entry becomes its own AllowedSpecialServices
    ''' element directly inside this object with no wrapper element. Nothing or a zero-length array
    ''' writes none, and on read the entries found are gathered into a new array.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AllowedSpecialServices")> _
    Public Property AllowedSpecialServices() As EMailLabelAllowedSpecialServiceType()
        Get
            Return Me.AllowedSpecialServices_Renamed
        End Get
        Set(ByVal Value As EMailLabelAllowedSpecialServiceType())
            Me.AllowedSpecialServices_Renamed = Value
        End Set
    End Property
End Class

' EMailLabelUrlDetail 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class EMailLabelUrlDetail
    ''' <summary>
    ''' ExpirationDate holds Date.MinValue until it is assigned, and whatever it holds is written
    ''' only when the flag field after it is True.
    ''' </summary>
    Dim ExpirationDate_Renamed As Date
    Dim ExpirationDateSpecified_Renamed As Boolean
    Dim NotificationEMailAddress_Renamed As String
    Dim NotificationMessage_Renamed As String

    ''' <summary>
    ''' DataType date makes the serializer write only the calendar date in xs:date form. Any time of
    ''' day in the assigned value is dropped, and the value reads back as midnight.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property ExpirationDate() As Date
        Get
            Return Me.ExpirationDate_Renamed
        End Get
        Set(ByVal Value As Date)
            Me.ExpirationDate_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps this flag out of the XML itself. By the serializer's Specified naming rule,
    ''' it decides whether ExpirationDate is written and is set to True when that element is read,
    ''' so assigning a date without setting this True sends no date.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ExpirationDateSpecified() As Boolean
        Get
            Return Me.ExpirationDateSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.ExpirationDateSpecified_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Both notification strings are written as given when non-Nothing and omitted when Nothing.
    ''' Neither depends on ExpirationDate or its flag.
    ''' </summary>
    Public Property NotificationEMailAddress() As String
        Get
            Return Me.NotificationEMailAddress_Renamed
        End Get
        Set(ByVal Value As String)
            Me.NotificationEMailAddress_Renamed = Value
        End Set
    End Property

    Public Property NotificationMessage() As String
        Get
            Return Me.NotificationMessage_Renamed
        End Get
        Set(ByVal Value As String)
            Me.NotificationMessage_Renamed = Value
        End Set
    End Property
End Class

' ShipmentDryIceDetail 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class ShipmentDryIceDetail
    ''' <summary>
    ''' PackageCount is text with no DataType, so the serializer emits whatever string is set, and
    ''' the property itself does not check that it is a number.
    ''' </summary>
    Dim PackageCount_Renamed As String
    Dim TotalWeight_Renamed As Weight

    Public Property PackageCount() As String
        Get
            Return Me.PackageCount_Renamed
        End Get
        Set(ByVal Value As String)
            Me.PackageCount_Renamed = Value
        End Set
    End Property


    ''' <summary>
    ''' TotalWeight is a reference member, so the dry ice detail can be sent with only a package
    ''' count by leaving it Nothing.
    ''' </summary>
    Public Property TotalWeight() As Weight
        Get
            Return Me.TotalWeight_Renamed
        End Get
        Set(ByVal Value As Weight)
            Me.TotalWeight_Renamed = Value
        End Set
    End Property
End Class


' HomeDeliveryPremiumDetail 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class HomeDeliveryPremiumDetail
    ''' <summary>
    ''' This enum field has no Specified partner, so its element is always written. A new object
    ''' sends the enum's zero value until the property is assigned.
    ''' </summary>
    Dim HomeDeliveryPremiumType_Renamed As HomeDeliveryPremiumType
    Dim Date_Renamed As Date
    Dim DateSpecified_Renamed As Boolean
    Dim PhoneNumber_Renamed As String

    Public Property HomeDeliveryPremiumType() As HomeDeliveryPremiumType
        Get
            Return Me.HomeDeliveryPremiumType_Renamed
        End Get
        Set(ByVal Value As HomeDeliveryPremiumType)
            Me.HomeDeliveryPremiumType_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Date is a Visual Basic keyword, so the property name is bracketed, but the element is still
    ''' named Date. As with the other date-typed members, the time of day is dropped.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property [Date]() As Date
        Get
            Return Me.Date_Renamed
        End Get
        Set(ByVal Value As Date)
            Me.Date_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the Date element is governed by this flag. When it is False the date is left out even
    ''' if one was assigned, and on read it turns True only if a Date element was present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DateSpecified() As Boolean
        Get
            Return Me.DateSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.DateSpecified_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' PhoneNumber is independent of the date and type above and is omitted only when Nothing.
    ''' </summary>
    Public Property PhoneNumber() As String
        Get
            Return Me.PhoneNumber_Renamed
        End Get
        Set(ByVal Value As String)
            Me.PhoneNumber_Renamed = Value
        End Set
    End Property
End Class

' ExpressFreightDetail 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class ExpressFreightDetail
    ''' <summary>
    ''' A Boolean cannot tell False apart from "not given", which is why the flag declared next
    ''' exists for PackingListEnclosed.
    ''' </summary>
    Dim PackingListEnclosed_Renamed As Boolean
    Dim PackingListEnclosedSpecified_Renamed As Boolean
    Dim ShippersLoadAndCount_Renamed As String
    Dim BookingConfirmationNumber_Renamed As String

    Public Property PackingListEnclosed() As Boolean
        Get
            Return Me.PackingListEnclosed_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.PackingListEnclosed_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' This must be True for PackingListEnclosed to appear at all, including when the value to send
    ''' is False. With the flag left False, the service receives no packing-list answer either way.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PackingListEnclosedSpecified() As Boolean
        Get
            Return Me.PackingListEnclosedSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.PackingListEnclosedSpecified_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' positiveInteger is mapped onto a String property, so the number is held as text. A count of
    ''' 3 is set as "3", and the schema type requires a value of 1 or more.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")> _
    Public Property ShippersLoadAndCount() As String
        Get
            Return Me.ShippersLoadAndCount_Renamed
        End Get
        Set(ByVal Value As String)
            Me.ShippersLoadAndCount_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' BookingConfirmationNumber is free text, omitted when Nothing, and not tied to the
    ''' packing-list flag.
    ''' </summary>
    Public Property BookingConfirmationNumber() As String
        Get
            Return Me.BookingConfirmationNumber_Renamed
        End Get
        Set(ByVal Value As String)
            Me.BookingConfirmationNumber_Renamed = Value
        End Set
    End Property
End Class

' VariableHandlingChargeDetail 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class VariableHandlingChargeDetail
    ''' <summary>
    ''' This enum is always emitted because it has no Specified flag. It must be assigned before
    ''' serializing to send anything other than the enum's zero value.
    ''' </summary>
    Dim VariableHandlingChargeType_Renamed As VariableHandlingChargeType
    Dim FixedValue_Renamed As Money
    Dim PercentValue_Renamed As Decimal
    Dim PercentValueSpecified_Renamed As Boolean

    Public Property VariableHandlingChargeType() As VariableHandlingChargeType
        Get
            Return Me.VariableHandlingChargeType_Renamed
        End Get
        Set(ByVal Value As VariableHandlingChargeType)
            Me.VariableHandlingChargeType_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' FixedValue is dropped when Nothing, independently of PercentValue. Nothing in this class
    ''' makes the two exclusive, so both go out if both are set.
    ''' </summary>
    Public Property FixedValue() As Money
        Get
            Return Me.FixedValue_Renamed
        End Get
        Set(ByVal Value As Money)
            Me.FixedValue_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Decimal values are written in invariant form with a dot separator, for example 12.5,
    ''' whatever the thread culture. This happens only when PercentValueSpecified is True.
    ''' </summary>
    Public Property PercentValue() As Decimal
        Get
            Return Me.PercentValue_Renamed
        End Get
        Set(ByVal Value As Decimal)
            Me.PercentValue_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' This gates PercentValue alone. A percent of 0 is still sent when this is True and not sent
    ''' when it is False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PercentValueSpecified() As Boolean
        Get
            Return Me.PercentValueSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.PercentValueSpecified_Renamed = Value
        End Set
    End Property
End Class

#End Region

#Region "International Shipping"

' International Detail 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class InternationalDetail
    ''' <summary>
    ''' ClearanceBrokerage, RecipientCustomsIdType, DocumentContent and AdmissibilityPackageType are
    ''' enums and each has a Specified Boolean beside it. The remaining reference and array fields
    ''' need no flag because Nothing already means absent.
    ''' </summary>
    Dim Broker_Renamed As Party
    Dim ClearanceBrokerage_Renamed As ClearanceBrokerageType
    Dim ClearanceBrokerageSpecified_Renamed As Boolean
    Dim ImporterOfRecord_Renamed As Party
    Dim RecipientCustomsIdType_Renamed As RecipientCustomsIdType
    Dim RecipientCustomsIdTypeSpecified_Renamed As Boolean
    Dim DutiesPayment_Renamed As Payment
    Dim DocumentContent_Renamed As InternationalDocumentContentType
    Dim DocumentContentSpecified_Renamed As Boolean
    Dim CustomsValue_Renamed As Money
    Dim CommercialInvoice_Renamed As CommercialInvoice
    ''' <summary>
    ''' The array properties below hand out the stored array itself, so changing an entry of the
    ''' returned array changes this object. Assigning through the setter replaces the whole array.
    ''' </summary>
    Dim Commodities_Renamed() As Commodity
    Dim ExportDetail_Renamed As ExportDetail
    Dim AdmissibilityPackageType_Renamed As AdmissibilityPackageType
    Dim AdmissibilityPackageTypeSpecified_Renamed As Boolean
    Dim RegulatoryControls_Renamed() As RegulatoryControlType

    ''' <summary>
    ''' Broker and ImporterOfRecord share the Party type but serialize as separate elements named
    ''' after their properties, so renaming a property changes the XML element name.
    ''' </summary>
    Public Property Broker() As Party
        Get
            Return Me.Broker_Renamed
        End Get
        Set(ByVal Value As Party)
            Me.Broker_Renamed = Value
        End Set
    End Property

    Public Property ClearanceBrokerage() As ClearanceBrokerageType
        Get
            Return Me.ClearanceBrokerage_Renamed
        End Get
        Set(ByVal Value As ClearanceBrokerageType)
            Me.ClearanceBrokerage_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' This pairs with ClearanceBrokerage. When it is False, the brokerage choice is omitted
    ''' whatever value the enum holds.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ClearanceBrokerageSpecified() As Boolean
        Get
            Return Me.ClearanceBrokerageSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.ClearanceBrokerageSpecified_Renamed = Value
        End Set
    End Property

    Public Property ImporterOfRecord() As Party
        Get
            Return Me.ImporterOfRecord_Renamed
        End Get
        Set(ByVal Value As Party)
            Me.ImporterOfRecord_Renamed = Value
        End Set
    End Property

    Public Property RecipientCustomsIdType() As RecipientCustomsIdType
        Get
            Return Me.RecipientCustomsIdType_Renamed
        End Get
        Set(ByVal Value As RecipientCustomsIdType)
            Me.RecipientCustomsIdType_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' RecipientCustomsIdType is written only while this is True. Deserialized objects have it set
    ''' only when that element arrived.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property RecipientCustomsIdTypeSpecified() As Boolean
        Get
            Return Me.RecipientCustomsIdTypeSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.RecipientCustomsIdTypeSpecified_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' DutiesPayment is a reference member and is omitted when Nothing. It has no link to the
    ''' customs value or the invoice below.
    ''' </summary>
    Public Property DutiesPayment() As Payment
        Get
            Return Me.DutiesPayment_Renamed
        End Get
        Set(ByVal Value As Payment)
            Me.DutiesPayment_Renamed = Value
        End Set
    End Property

    Public Property DocumentContent() As InternationalDocumentContentType
        Get
            Return Me.DocumentContent_Renamed
        End Get
        Set(ByVal Value As InternationalDocumentContentType)
            Me.DocumentContent_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' This gates DocumentContent. Leaving it False sends no document-content classification even
    ''' if the enum was assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property DocumentContentSpecified() As Boolean
        Get
            Return Me.DocumentContentSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.DocumentContentSpecified_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' This CustomsValue belongs to the whole international detail. Commodity has its own
    ''' CustomsValue element, and nothing here sums or checks one against the other.
    ''' </summary>
    Public Property CustomsValue() As Money
        Get
            Return Me.CustomsValue_Renamed
        End Get
        Set(ByVal Value As Money)
            Me.CustomsValue_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' The property shares its name with its type CommercialInvoice, which Visual Basic allows. The
    ''' element is named CommercialInvoice and is omitted when Nothing.
    ''' </summary>
    Public Property CommercialInvoice() As CommercialInvoice
        Get
            Return Me.CommercialInvoice_Renamed
        End Get
        Set(ByVal Value As CommercialInvoice)
            Me.CommercialInvoice_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Commodities are flattened into repeated Commodities elements with no wrapper. Their order in
    ''' the array is the order they appear in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Commodities")> _
    Public Property Commodities() As Commodity()
        Get
            Return Me.Commodities_Renamed
        End Get
        Set(ByVal Value As Commodity())
            Me.Commodities_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' ExportDetail is optional and carries its own nested DestinationControlDetail, which is
    ''' written only if both levels are non-Nothing.
    ''' </summary>
    Public Property ExportDetail() As ExportDetail
        Get
            Return Me.ExportDetail_Renamed
        End Get
        Set(ByVal Value As ExportDetail)
            Me.ExportDetail_Renamed = Value
        End Set
    End Property

    Public Property AdmissibilityPackageType() As AdmissibilityPackageType
        Get
            Return Me.AdmissibilityPackageType_Renamed
        End Get
        Set(ByVal Value As AdmissibilityPackageType)
            Me.AdmissibilityPackageType_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' AdmissibilityPackageType is sent only while this is True. The default False keeps it out of
    ''' a new object's XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AdmissibilityPackageTypeSpecified() As Boolean
        Get
            Return Me.AdmissibilityPackageTypeSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.AdmissibilityPackageTypeSpecified_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Each enum value in the array becomes one RegulatoryControls element holding the enum
    ''' member's XML name. Duplicate entries are written twice.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RegulatoryControls")> _
    Public Property RegulatoryControls() As RegulatoryControlType()
        Get
            Return Me.RegulatoryControls_Renamed
        End Get
        Set(ByVal Value As RegulatoryControlType())
            Me.RegulatoryControls_Renamed = Value
        End Set
    End Property
End Class


' CommercialInvoice 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class CommercialInvoice
    ''' <summary>
    ''' Each string in Comments becomes its own Comments element. The three Money charges that
    ''' follow are optional references, each omitted when Nothing.
    ''' </summary>
    Dim Comments_Renamed() As String
    Dim FreightCharge_Renamed As Money
    Dim InsuranceCharge_Renamed As Money
    Dim TaxesOrMiscellaneousCharge_Renamed As Money
    ''' <summary>
    ''' Purpose and TermsOfSale are the only value-type members here, so they alone carry Specified
    ''' flags.
    ''' </summary>
    Dim Purpose_Renamed As PurposeOfShipmentType
    Dim PurposeSpecified_Renamed As Boolean
    Dim CustomerInvoiceNumber_Renamed As String
    Dim TermsOfSale_Renamed As TermsOfSaleType
    Dim TermsOfSaleSpecified_Renamed As Boolean

    <System.Xml.Serialization.XmlElementAttribute("Comments")> _
    Public Property Comments() As String()
        Get
            Return Me.Comments_Renamed
        End Get
        Set(ByVal Value As String())
            Me.Comments_Renamed = Value
        End Set
    End Property

    Public Property FreightCharge() As Money
        Get
            Return Me.FreightCharge_Renamed
        End Get
        Set(ByVal Value As Money)
            Me.FreightCharge_Renamed = Value
        End Set
    End Property

    Public Property InsuranceCharge() As Money
        Get
            Return Me.InsuranceCharge_Renamed
        End Get
        Set(ByVal Value As Money)
            Me.InsuranceCharge_Renamed = Value
        End Set
    End Property

    Public Property TaxesOrMiscellaneousCharge() As Money
        Get
            Return Me.TaxesOrMiscellaneousCharge_Renamed
        End Get
        Set(ByVal Value As Money)
            Me.TaxesOrMiscellaneousCharge_Renamed = Value
        End Set
    End Property

    Public Property Purpose() As PurposeOfShipmentType
        Get
            Return Me.Purpose_Renamed
        End Get
        Set(ByVal Value As PurposeOfShipmentType)
            Me.Purpose_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Purpose is written only while this is True. It is set on read when a Purpose element was
    ''' found.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PurposeSpecified() As Boolean
        Get
            Return Me.PurposeSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.PurposeSpecified_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' CustomerInvoiceNumber is plain text with no check and is omitted when Nothing.
    ''' </summary>
    Public Property CustomerInvoiceNumber() As String
        Get
            Return Me.CustomerInvoiceNumber_Renamed
        End Get
        Set(ByVal Value As String)
            Me.CustomerInvoiceNumber_Renamed = Value
        End Set
    End Property

    Public Property TermsOfSale() As TermsOfSaleType
        Get
            Return Me.TermsOfSale_Renamed
        End Get
        Set(ByVal Value As TermsOfSaleType)
            Me.TermsOfSale_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' This controls TermsOfSale the same way PurposeSpecified controls Purpose. Each flag is
    ''' independent of the other.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TermsOfSaleSpecified() As Boolean
        Get
            Return Me.TermsOfSaleSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.TermsOfSaleSpecified_Renamed = Value
        End Set
    End Property
End Class

' Commodity 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class Commodity
    ''' <summary>
    ''' NumberOfPieces and Quantity are held as strings because their schema type is an unbounded
    ''' integer. ExportLicenseExpirationDate is the only value-type member, and so it is the only
    ''' one with a Specified flag.
    ''' </summary>
    Dim NumberOfPieces_Renamed As String
    Dim Description_Renamed As String
    Dim CountryOfManufacture_Renamed As String
    Dim HarmonizedCode_Renamed As String
    Dim Weight_Renamed As Weight
    Dim Quantity_Renamed As String
    Dim QuantityUnits_Renamed As String
    Dim UnitPrice_Renamed As Money
    Dim CustomsValue_Renamed As Money
    Dim ExportLicenseNumber_Renamed As String
    Dim ExportLicenseExpirationDate_Renamed As Date
    Dim ExportLicenseExpirationDateSpecified_Renamed As Boolean
    Dim CIMarksAndNumbers_Renamed As String
    Dim NaftaDetail_Renamed As NaftaCommodityDetail

    ''' <summary>
    ''' nonNegativeInteger allows 0, unlike positiveInteger. The count is set as text such as "0" or
    ''' "12".
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
    Public Property NumberOfPieces() As String
        Get
            Return Me.NumberOfPieces_Renamed
        End Get
        Set(ByVal Value As String)
            Me.NumberOfPieces_Renamed = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return Me.Description_Renamed
        End Get
        Set(ByVal Value As String)
            Me.Description_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' CountryOfManufacture and HarmonizedCode are passed through as text with no lookup or format
    ''' check in this class.
    ''' </summary>
    Public Property CountryOfManufacture() As String
        Get
            Return Me.CountryOfManufacture_Renamed
        End Get
        Set(ByVal Value As String)
            Me.CountryOfManufacture_Renamed = Value
        End Set
    End Property

    Public Property HarmonizedCode() As String
        Get
            Return Me.HarmonizedCode_Renamed
        End Get
        Set(ByVal Value As String)
            Me.HarmonizedCode_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' The property shares its name with its type Weight, and the element is omitted when Nothing.
    ''' </summary>
    Public Property Weight() As Weight
        Get
            Return Me.Weight_Renamed
        End Get
        Set(ByVal Value As Weight)
            Me.Weight_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Quantity is also nonNegativeInteger held as text. QuantityUnits is free text that this class
    ''' does not relate to Quantity.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
    Public Property Quantity() As String
        Get
            Return Me.Quantity_Renamed
        End Get
        Set(ByVal Value As String)
            Me.Quantity_Renamed = Value
        End Set
    End Property

    Public Property QuantityUnits() As String
        Get
            Return Me.QuantityUnits_Renamed
        End Get
        Set(ByVal Value As String)
            Me.QuantityUnits_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' UnitPrice and CustomsValue are stored separately as given, and nothing derives one from the
    ''' other. A caller who wants them consistent computes CustomsValue itself, for example 3 units
    ''' at 10.00 give 30.00.
    ''' </summary>
    Public Property UnitPrice() As Money
        Get
            Return Me.UnitPrice_Renamed
        End Get
        Set(ByVal Value As Money)
            Me.UnitPrice_Renamed = Value
        End Set
    End Property

    Public Property CustomsValue() As Money
        Get
            Return Me.CustomsValue_Renamed
        End Get
        Set(ByVal Value As Money)
            Me.CustomsValue_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' ExportLicenseNumber is independent of the expiration date, so either can be sent without the
    ''' other.
    ''' </summary>
    Public Property ExportLicenseNumber() As String
        Get
            Return Me.ExportLicenseNumber_Renamed
        End Get
        Set(ByVal Value As String)
            Me.ExportLicenseNumber_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' The license expiration is written as xs:date, so any time of day is lost. It goes out only
    ''' when the flag that follows is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property ExportLicenseExpirationDate() As Date
        Get
            Return Me.ExportLicenseExpirationDate_Renamed
        End Get
        Set(ByVal Value As Date)
            Me.ExportLicenseExpirationDate_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' This must be set True along with the date, or the license expiration is not sent.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ExportLicenseExpirationDateSpecified() As Boolean
        Get
            Return Me.ExportLicenseExpirationDateSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.ExportLicenseExpirationDateSpecified_Renamed = Value
        End Set
    End Property

    Public Property CIMarksAndNumbers() As String
        Get
            Return Me.CIMarksAndNumbers_Renamed
        End Get
        Set(ByVal Value As String)
            ' The setter writes the same backing field the getter reads, just without the Me
            ' qualifier used elsewhere, so the effect is the same.
            CIMarksAndNumbers_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' NaftaDetail is optional. When present, it serializes its own enum flags and date range as
    ''' shown in NaftaCommodityDetail.
    ''' </summary>
    Public Property NaftaDetail() As NaftaCommodityDetail
        Get
            Return Me.NaftaDetail_Renamed
        End Get
        Set(ByVal Value As NaftaCommodityDetail)
            Me.NaftaDetail_Renamed = Value
        End Set
    End Property
End Class

' NaftaCommodityDetail 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class NaftaCommodityDetail
    ''' <summary>
    ''' PreferenceCriterion, ProducerDetermination and NetCostMethod each have a Specified flag.
    ''' ProducerId and NetCostDateRange are references omitted when Nothing.
    ''' </summary>
    Dim PreferenceCriterion_Renamed As NaftaPreferenceCriterionCode
    Dim PreferenceCriterionSpecified_Renamed As Boolean
    Dim ProducerDetermination_Renamed As NaftaProducerDeterminationCode
    Dim ProducerDeterminationSpecified_Renamed As Boolean
    Dim ProducerId_Renamed As String
    Dim NetCostMethod_Renamed As NaftaNetCostMethodCode
    Dim NetCostMethodSpecified_Renamed As Boolean
    Dim NetCostDateRange_Renamed As DateRange

    Public Property PreferenceCriterion() As NaftaPreferenceCriterionCode
        Get
            Return Me.PreferenceCriterion_Renamed
        End Get
        Set(ByVal Value As NaftaPreferenceCriterionCode)
            Me.PreferenceCriterion_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' This gates PreferenceCriterion only, and each of the three flags in this class acts on its
    ''' own enum.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PreferenceCriterionSpecified() As Boolean
        Get
            Return Me.PreferenceCriterionSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.PreferenceCriterionSpecified_Renamed = Value
        End Set
    End Property

    Public Property ProducerDetermination() As NaftaProducerDeterminationCode
        Get
            Return Me.ProducerDetermination_Renamed
        End Get
        Set(ByVal Value As NaftaProducerDeterminationCode)
            Me.ProducerDetermination_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' ProducerDetermination is written only while this is True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ProducerDeterminationSpecified() As Boolean
        Get
            Return Me.ProducerDeterminationSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.ProducerDeterminationSpecified_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' ProducerId is plain text and does not depend on ProducerDetermination being specified.
    ''' </summary>
    Public Property ProducerId() As String
        Get
            Return Me.ProducerId_Renamed
        End Get
        Set(ByVal Value As String)
            Me.ProducerId_Renamed = Value
        End Set
    End Property

    Public Property NetCostMethod() As NaftaNetCostMethodCode
        Get
            Return Me.NetCostMethod_Renamed
        End Get
        Set(ByVal Value As NaftaNetCostMethodCode)
            Me.NetCostMethod_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' NetCostMethod is written only while this is True. It is independent of whether
    ''' NetCostDateRange is set.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NetCostMethodSpecified() As Boolean
        Get
            Return Me.NetCostMethodSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.NetCostMethodSpecified_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' When this is non-Nothing, the nested DateRange always writes both Begins and Ends, because
    ''' those dates have no Specified flags.
    ''' </summary>
    Public Property NetCostDateRange() As DateRange
        Get
            Return Me.NetCostDateRange_Renamed
        End Get
        Set(ByVal Value As DateRange)
            Me.NetCostDateRange_Renamed = Value
        End Set
    End Property
End Class

' DateRange 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class DateRange
    ''' <summary>
    ''' Neither date has a Specified flag, so both are always serialized. An unset one goes out as
    ''' 0001-01-01 from Date.MinValue.
    ''' </summary>
    Dim Begins_Renamed As Date
    Dim Ends_Renamed As Date

    ''' <summary>
    ''' Begins is written as xs:date, dropping any time of day. Nothing in this class checks that it
    ''' is on or before Ends.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property Begins() As Date
        Get
            Return Me.Begins_Renamed
        End Get
        Set(ByVal Value As Date)
            Me.Begins_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Ends is serialized the same way as Begins, date only, and is always present in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
    Public Property Ends() As Date
        Get
            Return Me.Ends_Renamed
        End Get
        Set(ByVal Value As Date)
            Me.Ends_Renamed = Value
        End Set
    End Property
End Class

' ExportDetail 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class ExportDetail
    ''' <summary>
    ''' B13AFilingOption is the only value-type member here and carries the only Specified flag. The
    ''' two strings and DestinationControlDetail are omitted when Nothing.
    ''' </summary>
    Dim B13AFilingOption_Renamed As B13AFilingOptionType
    Dim B13AFilingOptionSpecified_Renamed As Boolean
    Dim ExportComplianceStatement_Renamed As String
    Dim PermitNumber_Renamed As String
    Dim DestinationControlDetail_Renamed As DestinationControlDetail

    Public Property B13AFilingOption() As B13AFilingOptionType
        Get
            Return Me.B13AFilingOption_Renamed
        End Get
        Set(ByVal Value As B13AFilingOptionType)
            Me.B13AFilingOption_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' The filing option is written only while this is True. A new ExportDetail sends none.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property B13AFilingOptionSpecified() As Boolean
        Get
            Return Me.B13AFilingOptionSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.B13AFilingOptionSpecified_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' ExportComplianceStatement and PermitNumber are free text that this class does not validate.
    ''' </summary>
    Public Property ExportComplianceStatement() As String
        Get
            Return Me.ExportComplianceStatement_Renamed
        End Get
        Set(ByVal Value As String)
            Me.ExportComplianceStatement_Renamed = Value
        End Set
    End Property

    Public Property PermitNumber() As String
        Get
            Return Me.PermitNumber_Renamed
        End Get
        Set(ByVal Value As String)
            Me.PermitNumber_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' The property shares its name with its type DestinationControlDetail, and it is omitted when
    ''' Nothing.
    ''' </summary>
    Public Property DestinationControlDetail() As DestinationControlDetail
        Get
            Return Me.DestinationControlDetail_Renamed
        End Get
        Set(ByVal Value As DestinationControlDetail)
            Me.DestinationControlDetail_Renamed = Value
        End Set
    End Property
End Class

' DestinationControl 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class DestinationControlDetail
    ''' <summary>
    ''' StatementTypes is a flattened enum array, with one StatementTypes element per entry.
    ''' DestinationCountries and EndUser are single strings.
    ''' </summary>
    Dim StatementTypes_Renamed() As DestinationControlStatementType
    Dim DestinationCountries_Renamed As String
    Dim EndUser_Renamed As String

    <System.Xml.Serialization.XmlElementAttribute("StatementTypes")> _
    Public Property StatementTypes() As DestinationControlStatementType()
        Get
            Return Me.StatementTypes_Renamed
        End Get
        Set(ByVal Value As DestinationControlStatementType())
            Me.StatementTypes_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' DestinationCountries is one string rather than an array, so several countries have to be
    ''' combined into that one text value before assignment.
    ''' </summary>
    Public Property DestinationCountries() As String
        Get
            Return Me.DestinationCountries_Renamed
        End Get
        Set(ByVal Value As String)
            Me.DestinationCountries_Renamed = Value
        End Set
    End Property

    Public Property EndUser() As String
        Get
            Return Me.EndUser_Renamed
        End Get
        Set(ByVal Value As String)
            Me.EndUser_Renamed = Value
        End Set
    End Property
End Class

#End Region
#Region "Label"

'LabelSpecification 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class LabelSpecification
    ''' <summary>
    ''' Four enum members each have their own Specified flag. PrintedLabelOrigin and
    ''' CustomerSpecifiedDetail are references that need none.
    ''' </summary>
    Dim LabelFormatType_Renamed As LabelFormatType
    Dim LabelFormatTypeSpecified_Renamed As Boolean
    Dim ImageType_Renamed As LabelSpecificationImageType
    Dim ImageTypeSpecified_Renamed As Boolean
    Dim LabelStockType_Renamed As LabelStockType
    Dim LabelStockTypeSpecified_Renamed As Boolean
    Dim LabelPrintingOrientation_Renamed As LabelPrintingOrientationType
    Dim LabelPrintingOrientationSpecified_Renamed As Boolean
    Dim PrintedLabelOrigin_Renamed As ContactAndAddress
    Dim CustomerSpecifiedDetail_Renamed As CustomerSpecifiedLabelDetail

    Public Property LabelFormatType() As LabelFormatType
        Get
            Return Me.LabelFormatType_Renamed
        End Get
        Set(ByVal Value As LabelFormatType)
            Me.LabelFormatType_Renamed = Value
        End Set
    End Property


    ''' <summary>
    ''' LabelFormatType is written only while this is True. The default False leaves it out.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property LabelFormatTypeSpecified() As Boolean
        Get
            Return Me.LabelFormatTypeSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.LabelFormatTypeSpecified_Renamed = Value
        End Set
    End Property

    Public Property ImageType() As LabelSpecificationImageType
        Get
            Return Me.ImageType_Renamed
        End Get
        Set(ByVal Value As LabelSpecificationImageType)
            Me.ImageType_Renamed = Value
        End Set
    End Property


    ''' <summary>
    ''' ImageType goes out only when this is True, whatever the enum holds.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ImageTypeSpecified() As Boolean
        Get
            Return Me.ImageTypeSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.ImageTypeSpecified_Renamed = Value
        End Set
    End Property

    Public Property LabelStockType() As LabelStockType
        Get
            Return Me.LabelStockType_Renamed
        End Get
        Set(ByVal Value As LabelStockType)
            Me.LabelStockType_Renamed = Value
        End Set
    End Property


    ''' <summary>
    ''' This gates LabelStockType alone, independent of the format and image flags.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property LabelStockTypeSpecified() As Boolean
        Get
            Return Me.LabelStockTypeSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.LabelStockTypeSpecified_Renamed = Value
        End Set
    End Property

    Public Property LabelPrintingOrientation() As LabelPrintingOrientationType
        Get
            Return Me.LabelPrintingOrientation_Renamed
        End Get
        Set(ByVal Value As LabelPrintingOrientationType)
            Me.LabelPrintingOrientation_Renamed = Value
        End Set
    End Property


    ''' <summary>
    ''' LabelPrintingOrientation is written only while this is True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property LabelPrintingOrientationSpecified() As Boolean
        Get
            Return Me.LabelPrintingOrientationSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.LabelPrintingOrientationSpecified_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' PrintedLabelOrigin holds a ContactAndAddress whose Contact and Address are each omitted when
    ''' Nothing.
    ''' </summary>
    Public Property PrintedLabelOrigin() As ContactAndAddress
        Get
            Return Me.PrintedLabelOrigin_Renamed
        End Get
        Set(ByVal Value As ContactAndAddress)
            Me.PrintedLabelOrigin_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' CustomerSpecifiedDetail is optional. When set, its doc tab, custom content and masking data
    ''' are written as far as each is non-Nothing.
    ''' </summary>
    Public Property CustomerSpecifiedDetail() As CustomerSpecifiedLabelDetail
        Get
            Return Me.CustomerSpecifiedDetail_Renamed
        End Get
        Set(ByVal Value As CustomerSpecifiedLabelDetail)
            Me.CustomerSpecifiedDetail_Renamed = Value
        End Set
    End Property
End Class

'ContactAndAddress 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class ContactAndAddress
    ''' <summary>
    ''' Contact and Address are independent references. Either can be sent alone by leaving the
    ''' other Nothing.
    ''' </summary>
    Dim Contact_Renamed As Contact
    Dim Address_Renamed As Address

    Public Property Contact() As Contact
        Get
            Return Me.Contact_Renamed
        End Get
        Set(ByVal Value As Contact)
            Me.Contact_Renamed = Value
        End Set
    End Property

    Public Property Address() As Address
        Get
            Return Me.Address_Renamed
        End Get
        Set(ByVal Value As Address)
            Me.Address_Renamed = Value
        End Set
    End Property
End Class

'CustomerSpecifiedLabelDetail 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class CustomerSpecifiedLabelDetail
    ''' <summary>
    ''' Every member here is a reference or an array, so there are no Specified flags, and Nothing
    ''' leaves each element out.
    ''' </summary>
    Dim DocTabContent_Renamed As DocTabContent
    Dim CustomContent_Renamed As CustomLabelDetail
    Dim ConfigurableReferenceEntries_Renamed() As ConfigurableLabelReferenceEntry

    Dim MaskedData_Renamed() As LabelMaskableDataType

    Public Property DocTabContent() As DocTabContent
        Get
            Return Me.DocTabContent_Renamed
        End Get
        Set(ByVal Value As DocTabContent)
            Me.DocTabContent_Renamed = Value
        End Set
    End Property


    Public Property CustomContent() As CustomLabelDetail
        Get
            Return Me.CustomContent_Renamed
        End Get
        Set(ByVal Value As CustomLabelDetail)
            Me.CustomContent_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Entries are flattened into repeated ConfigurableReferenceEntries elements in array order,
    ''' with no wrapper element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ConfigurableReferenceEntries")> _
    Public Property ConfigurableReferenceEntries() As ConfigurableLabelReferenceEntry()
        Get
            Return Me.ConfigurableReferenceEntries_Renamed
        End Get
        Set(ByVal Value As ConfigurableLabelReferenceEntry())
            Me.ConfigurableReferenceEntries_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Each LabelMaskableDataType value becomes its own MaskedData element holding the enum
    ''' member's XML name.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("MaskedData")> _
    Public Property MaskedData() As LabelMaskableDataType()
        Get
            Return Me.MaskedData_Renamed
        End Get
        Set(ByVal Value As LabelMaskableDataType())
            Me.MaskedData_Renamed = Value
        End Set
    End Property
End Class


'DocTabContent 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class DocTabContent
    ''' <summary>
    ''' DocTabContentType has no Specified flag, so it is always written and sends the enum's zero
    ''' value if never assigned.
    ''' </summary>
    Dim DocTabContentType_Renamed As DocTabContentType
    Dim Zone001_Renamed() As DocTabZoneSpecification
    Dim Barcoded_Renamed As DocTabContentBarcoded

    Public Property DocTabContentType() As DocTabContentType
        Get
            Return Me.DocTabContentType_Renamed
        End Get
        Set(ByVal Value As DocTabContentType)
            Me.DocTabContentType_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the flattened arrays elsewhere, XmlArrayItem keeps a wrapper element named after the
    ''' property, with one DocTabZoneSpecifications child per entry. IsNullable False means entries
    ''' that are Nothing produce no element.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("DocTabZoneSpecifications", IsNullable:=False)> _
   Public Property Zone001() As DocTabZoneSpecification()
        Get
            Return Me.Zone001_Renamed
        End Get
        Set(ByVal Value As DocTabZoneSpecification())
            Me.Zone001_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Barcoded is omitted when Nothing, independently of the zone array.
    ''' </summary>
    Public Property Barcoded() As DocTabContentBarcoded
        Get
            Return Me.Barcoded_Renamed
        End Get
        Set(ByVal Value As DocTabContentBarcoded)
            Me.Barcoded_Renamed = Value
        End Set
    End Property
End Class

'DocTabZoneSpecification  
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class DocTabZoneSpecification
    ''' <summary>
    ''' ZoneNumber, Header, DataField and LiteralValue are all strings. Only Justification is a
    ''' value type, so only it has a Specified flag.
    ''' </summary>
    Dim ZoneNumber_Renamed As String
    Dim Header_Renamed As String
    Dim DataField_Renamed As String
    Dim LiteralValue_Renamed As String
    Dim Justification_Renamed As DocTabZoneJustificationType
    Dim JustificationSpecified_Renamed As Boolean

    ''' <summary>
    ''' ZoneNumber is positiveInteger held as text, so zone 1 is set as "1", and the schema type
    ''' requires 1 or more.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")> _
    Public Property ZoneNumber() As String
        Get
            Return Me.ZoneNumber_Renamed
        End Get
        Set(ByVal Value As String)
            Me.ZoneNumber_Renamed = Value
        End Set
    End Property

    Public Property Header() As String
        Get
            Return Me.Header_Renamed
        End Get
        Set(ByVal Value As String)
            Me.Header_Renamed = Value
        End Set
    End Property


    ''' <summary>
    ''' DataField and LiteralValue are written independently, so both go out when both are
    ''' non-Nothing.
    ''' </summary>
    Public Property DataField() As String
        Get
            Return Me.DataField_Renamed
        End Get
        Set(ByVal Value As String)
            Me.DataField_Renamed = Value
        End Set
    End Property

    Public Property LiteralValue() As String
        Get
            Return Me.LiteralValue_Renamed
        End Get
        Set(ByVal Value As String)
            Me.LiteralValue_Renamed = Value
        End Set
    End Property

    Public Property Justification() As DocTabZoneJustificationType
        Get
            Return Me.Justification_Renamed
        End Get
        Set(ByVal Value As DocTabZoneJustificationType)
            Me.Justification_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Justification is written only while this is True. A new zone specification sends no
    ''' justification.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property JustificationSpecified() As Boolean
        Get
            Return Me.JustificationSpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.JustificationSpecified_Renamed = Value
        End Set
    End Property
End Class


'DocTabContentBarcoded 
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v3")> _
Public Class DocTabContentBarcoded
    ''' <summary>
    ''' Symbology is the only value-type member here, so it alone has a Specified flag.
    ''' </summary>
    Dim Symbology_Renamed As BarcodeSymbologyType
    Dim SymbologySpecified_Renamed As Boolean
    Dim Specification_Renamed As DocTabZoneSpecification

    Public Property Symbology() As BarcodeSymbologyType
        Get
            Return Me.Symbology_Renamed
        End Get
        Set(ByVal Value As BarcodeSymbologyType)
            Me.Symbology_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' The barcode symbology goes out only while this is True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SymbologySpecified() As Boolean
        Get
            Return Me.SymbologySpecified_Renamed
        End Get
        Set(ByVal Value As Boolean)
            Me.SymbologySpecified_Renamed = Value
        End Set
    End Property

    ''' <summary>
    ''' Specification reuses DocTabZoneSpecification, the same class as the Zone001 entries, so its
    ''' zone number, text fields and justification flag serialize the same way.
    ''' </summary>
    Public Property Specification() As DocTabZoneSpecification
        Get
            Return Me.Specification_Renamed
        End Get
        Set(ByVal Value As DocTabZoneSpecification)
            Me.Specification_Renamed = Value
        End Set
    End Property
End Class

#End Region
End Namespace
