' Defines the XML-serializable data classes for one ship web-service namespace. They describe
' e-mailed labels, dry ice, home delivery, express freight, handling charges, the customs side of
' international shipments (invoice, commodity lines, NAFTA and export control) and label layout
' (doc tab zones and barcodes). Every property simply reads or writes one private field with no
' checks, so any value, including Nothing, is accepted and passed on. The classes nest into one
' object graph that XmlSerializer walks to write or read the message; for example,
' InternationalDetail holds a CommercialInvoice, Commodity entries and an ExportDetail, which in
' turn holds a DestinationControlDetail. Optional value-type members each pair with an XmlIgnore'd
' Specified flag, and the only ordering the code needs is to set that flag together with its
' value.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace fedex2
    
    ''' <summary>
    ''' EMailLabelDetail groups the settings for a label sent by e-mail: a nested URL detail, a
    ''' merchant phone number and the special services allowed. The attributes let the class be
    ''' binary-serialized, keep the debugger from stepping into its accessors, and put the XML type
    ''' in the ship v3 namespace. That namespace must match the service schema, or the elements will
    ''' not be matched to these types on either side.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class EMailLabelDetail
        
        ''' <summary>
        ''' Reference-typed field: while it is Nothing, XmlSerializer writes no UrlDetail element at
        ''' all, so the whole nested block is optional simply by leaving it unset.
        ''' </summary>
        Private urlDetailField As EMailLabelUrlDetail
        
        Private merchantPhoneNumberField As String
        
        Private allowedSpecialServicesField() As EMailLabelAllowedSpecialServiceType
        
        Public Property UrlDetail() As EMailLabelUrlDetail
            Get
                Return Me.urlDetailField
            End Get
            Set
                Me.urlDetailField = value
            End Set
        End Property
        
        Public Property MerchantPhoneNumber() As String
            Get
                Return Me.merchantPhoneNumberField
            End Get
            Set
                Me.merchantPhoneNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement on an array makes XmlSerializer write one AllowedSpecialServices element per
        ''' entry as direct siblings, with no wrapping element. An array of two values yields two
        ''' sibling elements, and a Nothing array yields none. On reading, the repeated elements are
        ''' gathered back into a new array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AllowedSpecialServices")>  _
        Public Property AllowedSpecialServices() As EMailLabelAllowedSpecialServiceType()
            Get
                Return Me.allowedSpecialServicesField
            End Get
            Set
                Me.allowedSpecialServicesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' EMailLabelUrlDetail holds when the e-mailed label link expires, plus the address to notify
    ''' and the text of that notice. Its date is optional through the Specified pattern, while the
    ''' two strings are left out simply by being Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class EMailLabelUrlDetail
        
        ''' <summary>
        ''' Date is a value type and can never be Nothing, so whether an expiration date is present
        ''' is carried separately in expirationDateFieldSpecified.
        ''' </summary>
        Private expirationDateField As Date
        
        Private expirationDateFieldSpecified As Boolean
        
        Private notificationEMailAddressField As String
        
        Private notificationMessageField As String
        
        ''' <summary>
        ''' DataType "date" makes the serializer write only the calendar day as xs:date. Any time of
        ''' day in the value is not sent, and a value read back has its time at midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ExpirationDate() As Date
            Get
                Return Me.expirationDateField
            End Get
            Set
                Me.expirationDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is XmlSerializer's Specified convention: ExpirationDate is written only while this
        ''' is True, and on reading it is set True when the element was present. XmlIgnore keeps the
        ''' flag out of the XML. Assigning ExpirationDate alone leaves this False, so the date is
        ''' silently dropped from the request.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ExpirationDateSpecified() As Boolean
            Get
                Return Me.expirationDateFieldSpecified
            End Get
            Set
                Me.expirationDateFieldSpecified = value
            End Set
        End Property
        
        Public Property NotificationEMailAddress() As String
            Get
                Return Me.notificationEMailAddressField
            End Get
            Set
                Me.notificationEMailAddressField = value
            End Set
        End Property
        
        Public Property NotificationMessage() As String
            Get
                Return Me.notificationMessageField
            End Get
            Set
                Me.notificationMessageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' ShipmentDryIceDetail carries the dry ice on a shipment as a package count and a total
    ''' Weight. Both members are reference types, so either one is omitted from the XML when left as
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShipmentDryIceDetail
        
        Private packageCountField As String
        
        Private totalWeightField As Weight
        
        ''' <summary>
        ''' PackageCount is plain text with no DataType attribute. The serializer writes whatever
        ''' string is set, for example "2", without checking that it is a number.
        ''' </summary>
        Public Property PackageCount() As String
            Get
                Return Me.packageCountField
            End Get
            Set
                Me.packageCountField = value
            End Set
        End Property
        
        Public Property TotalWeight() As Weight
            Get
                Return Me.totalWeightField
            End Get
            Set
                Me.totalWeightField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' HomeDeliveryPremiumDetail describes a home delivery option: its kind, an optional date and a
    ''' phone number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class HomeDeliveryPremiumDetail
        
        Private homeDeliveryPremiumTypeField As HomeDeliveryPremiumType
        
        Private dateField As Date
        
        Private dateFieldSpecified As Boolean
        
        Private phoneNumberField As String
        
        ''' <summary>
        ''' Unlike Date below, this member has no Specified companion. The class offers no flag to
        ''' leave it out, so whether it is written depends only on how its own type serializes.
        ''' </summary>
        Public Property HomeDeliveryPremiumType() As HomeDeliveryPremiumType
            Get
                Return Me.homeDeliveryPremiumTypeField
            End Get
            Set
                Me.homeDeliveryPremiumTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates the Date element in the same way as the other Specified flags. It must
        ''' be set True along with Date, or the date is not sent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DateSpecified() As Boolean
            Get
                Return Me.dateFieldSpecified
            End Get
            Set
                Me.dateFieldSpecified = value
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
    End Class
    
    ''' <summary>
    ''' ExpressFreightDetail holds the freight options for an express shipment: whether a packing
    ''' list is enclosed, the shipper's load-and-count figure and a booking confirmation number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ExpressFreightDetail
        
        Private packingListEnclosedField As Boolean
        
        ''' <summary>
        ''' This field backs PackingListEnclosedSpecified. A Boolean has no empty state, so this
        ''' separate field records whether PackingListEnclosed should appear at all.
        ''' </summary>
        Private packingListEnclosedFieldSpecified As Boolean
        
        Private shippersLoadAndCountField As String
        
        Private bookingConfirmationNumberField As String
        
        Public Property PackingListEnclosed() As Boolean
            Get
                Return Me.packingListEnclosedField
            End Get
            Set
                Me.packingListEnclosedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' While this is False, PackingListEnclosed is not sent whether it holds True or False.
        ''' Setting only PackingListEnclosed = True therefore tells the service nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PackingListEnclosedSpecified() As Boolean
            Get
                Return Me.packingListEnclosedFieldSpecified
            End Get
            Set
                Me.packingListEnclosedFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' The positiveInteger schema type is carried in a String, so callers must format the count
        ''' themselves, for example "12". The schema type also says the value must be 1 or more.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property ShippersLoadAndCount() As String
            Get
                Return Me.shippersLoadAndCountField
            End Get
            Set
                Me.shippersLoadAndCountField = value
            End Set
        End Property
        
        Public Property BookingConfirmationNumber() As String
            Get
                Return Me.bookingConfirmationNumberField
            End Get
            Set
                Me.bookingConfirmationNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' VariableHandlingChargeDetail describes a handling charge as a charge type plus a fixed Money
    ''' amount and a percentage. Nothing in the class requires either amount to be filled, or only
    ''' one of them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class VariableHandlingChargeDetail
        
        Private variableHandlingChargeTypeField As VariableHandlingChargeType
        
        Private fixedValueField As Money
        
        Private percentValueField As Decimal
        
        Private percentValueFieldSpecified As Boolean
        
        ''' <summary>
        ''' This member has no Specified flag, so the class gives no way to leave it out on its own
        ''' account.
        ''' </summary>
        Public Property VariableHandlingChargeType() As VariableHandlingChargeType
            Get
                Return Me.variableHandlingChargeTypeField
            End Get
            Set
                Me.variableHandlingChargeTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' FixedValue is a reference type, so leaving it as Nothing omits the fixed amount
        ''' entirely.
        ''' </summary>
        Public Property FixedValue() As Money
            Get
                Return Me.fixedValueField
            End Get
            Set
                Me.fixedValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' PercentValue is a Decimal, so an unset value is indistinguishable from 0. Setting
        ''' PercentValue = 15 while leaving PercentValueSpecified False sends no percentage element.
        ''' </summary>
        Public Property PercentValue() As Decimal
            Get
                Return Me.percentValueField
            End Get
            Set
                Me.percentValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This must be True for PercentValue to be written. On reading, it shows whether the
        ''' service actually supplied a percentage or the 0 is just the default.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PercentValueSpecified() As Boolean
            Get
                Return Me.percentValueFieldSpecified
            End Get
            Set
                Me.percentValueFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' InternationalDetail is the customs side of an international shipment: broker and importer
    ''' parties, who pays duties, document content, declared customs value, the commercial invoice,
    ''' commodity lines, export detail, admissibility package type and regulatory controls. Four
    ''' coded members carry Specified flags: ClearanceBrokerage, RecipientCustomsIdType,
    ''' DocumentContent and AdmissibilityPackageType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class InternationalDetail
        
        ''' <summary>
        ''' Broker and ImporterOfRecord share the Party type but are separate fields. Setting one
        ''' never fills the other.
        ''' </summary>
        Private brokerField As Party
        
        Private clearanceBrokerageField As ClearanceBrokerageType
        
        Private clearanceBrokerageFieldSpecified As Boolean
        
        Private importerOfRecordField As Party
        
        Private recipientCustomsIdTypeField As RecipientCustomsIdType
        
        Private recipientCustomsIdTypeFieldSpecified As Boolean
        
        Private dutiesPaymentField As Payment
        
        Private documentContentField As InternationalDocumentContentType
        
        Private documentContentFieldSpecified As Boolean
        
        Private customsValueField As Money
        
        Private commercialInvoiceField As CommercialInvoice
        
        Private commoditiesField() As Commodity
        
        Private exportDetailField As ExportDetail
        
        Private admissibilityPackageTypeField As AdmissibilityPackageType
        
        Private admissibilityPackageTypeFieldSpecified As Boolean
        
        Private regulatoryControlsField() As RegulatoryControlType
        
        ''' <summary>
        ''' XmlSerializer writes elements in the order the properties are declared. Moving a
        ''' property in this class changes the element order the service receives.
        ''' </summary>
        Public Property Broker() As Party
            Get
                Return Me.brokerField
            End Get
            Set
                Me.brokerField = value
            End Set
        End Property
        
        Public Property ClearanceBrokerage() As ClearanceBrokerageType
            Get
                Return Me.clearanceBrokerageField
            End Get
            Set
                Me.clearanceBrokerageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates ClearanceBrokerage. Without it, the brokerage choice is dropped even
        ''' when a value has been assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ClearanceBrokerageSpecified() As Boolean
            Get
                Return Me.clearanceBrokerageFieldSpecified
            End Get
            Set
                Me.clearanceBrokerageFieldSpecified = value
            End Set
        End Property
        
        Public Property ImporterOfRecord() As Party
            Get
                Return Me.importerOfRecordField
            End Get
            Set
                Me.importerOfRecordField = value
            End Set
        End Property
        
        Public Property RecipientCustomsIdType() As RecipientCustomsIdType
            Get
                Return Me.recipientCustomsIdTypeField
            End Get
            Set
                Me.recipientCustomsIdTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates RecipientCustomsIdType in the same way. It is set True on reading when
        ''' that element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RecipientCustomsIdTypeSpecified() As Boolean
            Get
                Return Me.recipientCustomsIdTypeFieldSpecified
            End Get
            Set
                Me.recipientCustomsIdTypeFieldSpecified = value
            End Set
        End Property
        
        Public Property DutiesPayment() As Payment
            Get
                Return Me.dutiesPaymentField
            End Get
            Set
                Me.dutiesPaymentField = value
            End Set
        End Property
        
        Public Property DocumentContent() As InternationalDocumentContentType
            Get
                Return Me.documentContentField
            End Get
            Set
                Me.documentContentField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates DocumentContent. Its default False means a freshly built
        ''' InternationalDetail sends no document-content element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DocumentContentSpecified() As Boolean
            Get
                Return Me.documentContentFieldSpecified
            End Get
            Set
                Me.documentContentFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' CustomsValue here is the shipment-level amount. Nothing in this class sums it from the
        ''' CustomsValue of the individual Commodity entries.
        ''' </summary>
        Public Property CustomsValue() As Money
            Get
                Return Me.customsValueField
            End Get
            Set
                Me.customsValueField = value
            End Set
        End Property
        
        Public Property CommercialInvoice() As CommercialInvoice
            Get
                Return Me.commercialInvoiceField
            End Get
            Set
                Me.commercialInvoiceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each Commodity becomes one repeated Commodities element with no wrapper. Three line
        ''' items yield three sibling elements, and Nothing yields none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Commodities")>  _
        Public Property Commodities() As Commodity()
            Get
                Return Me.commoditiesField
            End Get
            Set
                Me.commoditiesField = value
            End Set
        End Property
        
        Public Property ExportDetail() As ExportDetail
            Get
                Return Me.exportDetailField
            End Get
            Set
                Me.exportDetailField = value
            End Set
        End Property
        
        Public Property AdmissibilityPackageType() As AdmissibilityPackageType
            Get
                Return Me.admissibilityPackageTypeField
            End Get
            Set
                Me.admissibilityPackageTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates AdmissibilityPackageType, following the same Specified convention as the
        ''' flags above.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AdmissibilityPackageTypeSpecified() As Boolean
            Get
                Return Me.admissibilityPackageTypeFieldSpecified
            End Get
            Set
                Me.admissibilityPackageTypeFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' RegulatoryControls is written as repeated sibling elements, one per array entry, like
        ''' Commodities.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RegulatoryControls")>  _
        Public Property RegulatoryControls() As RegulatoryControlType()
            Get
                Return Me.regulatoryControlsField
            End Get
            Set
                Me.regulatoryControlsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' CommercialInvoice holds invoice-level data: free-text comments, freight, insurance and tax
    ''' charges, the purpose of the shipment, the customer's invoice number and the terms of sale.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CommercialInvoice
        
        ''' <summary>
        ''' This field holds the comment lines. Each string becomes its own Comments element, so
        ''' line breaks are not needed to send several comments.
        ''' </summary>
        Private commentsField() As String
        
        Private freightChargeField As Money
        
        Private insuranceChargeField As Money
        
        Private taxesOrMiscellaneousChargeField As Money
        
        Private purposeField As PurposeOfShipmentType
        
        Private purposeFieldSpecified As Boolean
        
        Private customerInvoiceNumberField As String
        
        Private termsOfSaleField As TermsOfSaleType
        
        Private termsOfSaleFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute("Comments")>  _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The three charge members are separate Money objects. Each is omitted when Nothing, and
        ''' none is computed from the others.
        ''' </summary>
        Public Property FreightCharge() As Money
            Get
                Return Me.freightChargeField
            End Get
            Set
                Me.freightChargeField = value
            End Set
        End Property
        
        Public Property InsuranceCharge() As Money
            Get
                Return Me.insuranceChargeField
            End Get
            Set
                Me.insuranceChargeField = value
            End Set
        End Property
        
        Public Property TaxesOrMiscellaneousCharge() As Money
            Get
                Return Me.taxesOrMiscellaneousChargeField
            End Get
            Set
                Me.taxesOrMiscellaneousChargeField = value
            End Set
        End Property
        
        Public Property Purpose() As PurposeOfShipmentType
            Get
                Return Me.purposeField
            End Get
            Set
                Me.purposeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates Purpose. The Purpose element is sent only while it is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PurposeSpecified() As Boolean
            Get
                Return Me.purposeFieldSpecified
            End Get
            Set
                Me.purposeFieldSpecified = value
            End Set
        End Property
        
        Public Property CustomerInvoiceNumber() As String
            Get
                Return Me.customerInvoiceNumberField
            End Get
            Set
                Me.customerInvoiceNumberField = value
            End Set
        End Property
        
        Public Property TermsOfSale() As TermsOfSaleType
            Get
                Return Me.termsOfSaleField
            End Get
            Set
                Me.termsOfSaleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates TermsOfSale in the same way. A TermsOfSale value assigned without it is
        ''' not sent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TermsOfSaleSpecified() As Boolean
            Get
                Return Me.termsOfSaleFieldSpecified
            End Get
            Set
                Me.termsOfSaleFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Commodity is one customs line item: piece count, description, country of manufacture,
    ''' harmonized code, weight, quantity and units, unit price, customs value, export license data,
    ''' commercial-invoice marks and NAFTA detail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Commodity
        
        Private numberOfPiecesField As String
        
        Private descriptionField As String
        
        Private countryOfManufactureField As String
        
        Private harmonizedCodeField As String
        
        Private weightField As Weight
        
        Private quantityField As String
        
        Private quantityUnitsField As String
        
        Private unitPriceField As Money
        
        Private customsValueField As Money
        
        Private exportLicenseNumberField As String
        
        Private exportLicenseExpirationDateField As Date
        
        Private exportLicenseExpirationDateFieldSpecified As Boolean
        
        Private cIMarksAndNumbersField As String
        
        Private naftaDetailField As NaftaCommodityDetail
        
        ''' <summary>
        ''' The nonNegativeInteger schema type is carried in a String, so "0" is allowed here and
        ''' the caller formats the number as text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property NumberOfPieces() As String
            Get
                Return Me.numberOfPiecesField
            End Get
            Set
                Me.numberOfPiecesField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property CountryOfManufacture() As String
            Get
                Return Me.countryOfManufactureField
            End Get
            Set
                Me.countryOfManufactureField = value
            End Set
        End Property
        
        Public Property HarmonizedCode() As String
            Get
                Return Me.harmonizedCodeField
            End Get
            Set
                Me.harmonizedCodeField = value
            End Set
        End Property
        
        Public Property Weight() As Weight
            Get
                Return Me.weightField
            End Get
            Set
                Me.weightField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Quantity is text in the same form as NumberOfPieces. QuantityUnits names what it counts,
        ''' so both are needed for the figure to mean anything.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Quantity() As String
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        Public Property QuantityUnits() As String
            Get
                Return Me.quantityUnitsField
            End Get
            Set
                Me.quantityUnitsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing here derives CustomsValue from Quantity and UnitPrice. With Quantity "3" and a
        ''' UnitPrice of 10, CustomsValue is still sent exactly as the caller set it.
        ''' </summary>
        Public Property UnitPrice() As Money
            Get
                Return Me.unitPriceField
            End Get
            Set
                Me.unitPriceField = value
            End Set
        End Property
        
        Public Property CustomsValue() As Money
            Get
                Return Me.customsValueField
            End Get
            Set
                Me.customsValueField = value
            End Set
        End Property
        
        Public Property ExportLicenseNumber() As String
            Get
                Return Me.exportLicenseNumberField
            End Get
            Set
                Me.exportLicenseNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only the day of the license expiry is sent, and only while
        ''' ExportLicenseExpirationDateSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ExportLicenseExpirationDate() As Date
            Get
                Return Me.exportLicenseExpirationDateField
            End Get
            Set
                Me.exportLicenseExpirationDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is the Specified gate for ExportLicenseExpirationDate. Leaving it False omits the
        ''' date even when ExportLicenseNumber is set.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ExportLicenseExpirationDateSpecified() As Boolean
            Get
                Return Me.exportLicenseExpirationDateFieldSpecified
            End Get
            Set
                Me.exportLicenseExpirationDateFieldSpecified = value
            End Set
        End Property
        
        Public Property CIMarksAndNumbers() As String
            Get
                Return Me.cIMarksAndNumbersField
            End Get
            Set
                Me.cIMarksAndNumbersField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is a nested NAFTA block. While it is Nothing, no NaftaDetail element is written for
        ''' this line.
        ''' </summary>
        Public Property NaftaDetail() As NaftaCommodityDetail
            Get
                Return Me.naftaDetailField
            End Get
            Set
                Me.naftaDetailField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' NaftaCommodityDetail holds the NAFTA data for one commodity: preference criterion, producer
    ''' determination, producer id, net cost method and the date range the net cost covers. Three
    ''' coded members carry Specified flags: PreferenceCriterion, ProducerDetermination and
    ''' NetCostMethod.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class NaftaCommodityDetail
        
        Private preferenceCriterionField As NaftaPreferenceCriterionCode
        
        Private preferenceCriterionFieldSpecified As Boolean
        
        Private producerDeterminationField As NaftaProducerDeterminationCode
        
        Private producerDeterminationFieldSpecified As Boolean
        
        Private producerIdField As String
        
        Private netCostMethodField As NaftaNetCostMethodCode
        
        Private netCostMethodFieldSpecified As Boolean
        
        Private netCostDateRangeField As DateRange
        
        Public Property PreferenceCriterion() As NaftaPreferenceCriterionCode
            Get
                Return Me.preferenceCriterionField
            End Get
            Set
                Me.preferenceCriterionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates PreferenceCriterion. Its default False leaves the criterion out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PreferenceCriterionSpecified() As Boolean
            Get
                Return Me.preferenceCriterionFieldSpecified
            End Get
            Set
                Me.preferenceCriterionFieldSpecified = value
            End Set
        End Property
        
        Public Property ProducerDetermination() As NaftaProducerDeterminationCode
            Get
                Return Me.producerDeterminationField
            End Get
            Set
                Me.producerDeterminationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates ProducerDetermination. ProducerId is a string and needs no flag, since
        ''' Nothing already omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ProducerDeterminationSpecified() As Boolean
            Get
                Return Me.producerDeterminationFieldSpecified
            End Get
            Set
                Me.producerDeterminationFieldSpecified = value
            End Set
        End Property
        
        Public Property ProducerId() As String
            Get
                Return Me.producerIdField
            End Get
            Set
                Me.producerIdField = value
            End Set
        End Property
        
        Public Property NetCostMethod() As NaftaNetCostMethodCode
            Get
                Return Me.netCostMethodField
            End Get
            Set
                Me.netCostMethodField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates NetCostMethod. NetCostDateRange has no flag of its own and is omitted
        ''' only by being Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NetCostMethodSpecified() As Boolean
            Get
                Return Me.netCostMethodFieldSpecified
            End Get
            Set
                Me.netCostMethodFieldSpecified = value
            End Set
        End Property
        
        Public Property NetCostDateRange() As DateRange
            Get
                Return Me.netCostDateRangeField
            End Get
            Set
                Me.netCostDateRangeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' DateRange is a start and end day. Neither date has a Specified flag, so once a DateRange is
    ''' attached, both elements are always written. An unset one goes out as Date's default value,
    ''' and nothing checks that Begins comes before Ends.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class DateRange
        
        Private beginsField As Date
        
        Private endsField As Date
        
        ''' <summary>
        ''' DataType "date" sends only the day part of Begins. The same applies to Ends below.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property Begins() As Date
            Get
                Return Me.beginsField
            End Get
            Set
                Me.beginsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property Ends() As Date
            Get
                Return Me.endsField
            End Get
            Set
                Me.endsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' ExportDetail holds the export filing data: a B13A filing option, an export compliance
    ''' statement, a permit number and a nested destination control block.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ExportDetail
        
        Private b13AFilingOptionField As B13AFilingOptionType
        
        Private b13AFilingOptionFieldSpecified As Boolean
        
        Private exportComplianceStatementField As String
        
        Private permitNumberField As String
        
        Private destinationControlDetailField As DestinationControlDetail
        
        Public Property B13AFilingOption() As B13AFilingOptionType
            Get
                Return Me.b13AFilingOptionField
            End Get
            Set
                Me.b13AFilingOptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates B13AFilingOption. The option is written only while the flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property B13AFilingOptionSpecified() As Boolean
            Get
                Return Me.b13AFilingOptionFieldSpecified
            End Get
            Set
                Me.b13AFilingOptionFieldSpecified = value
            End Set
        End Property
        
        Public Property ExportComplianceStatement() As String
            Get
                Return Me.exportComplianceStatementField
            End Get
            Set
                Me.exportComplianceStatementField = value
            End Set
        End Property
        
        Public Property PermitNumber() As String
            Get
                Return Me.permitNumberField
            End Get
            Set
                Me.permitNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DestinationControlDetail is a reference type, so the whole destination-control block is
        ''' left out while this is Nothing.
        ''' </summary>
        Public Property DestinationControlDetail() As DestinationControlDetail
            Get
                Return Me.destinationControlDetailField
            End Get
            Set
                Me.destinationControlDetailField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' DestinationControlDetail holds the destination control statement types, the destination
    ''' countries and the end user.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class DestinationControlDetail
        
        Private statementTypesField() As DestinationControlStatementType
        
        Private destinationCountriesField As String
        
        Private endUserField As String
        
        ''' <summary>
        ''' Each statement type becomes its own repeated StatementTypes element with no wrapper, the
        ''' same flat form used by the other XmlElement arrays.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("StatementTypes")>  _
        Public Property StatementTypes() As DestinationControlStatementType()
            Get
                Return Me.statementTypesField
            End Get
            Set
                Me.statementTypesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DestinationCountries is a single string, not an array, so it goes out as one element
        ''' however many countries the text names.
        ''' </summary>
        Public Property DestinationCountries() As String
            Get
                Return Me.destinationCountriesField
            End Get
            Set
                Me.destinationCountriesField = value
            End Set
        End Property
        
        Public Property EndUser() As String
            Get
                Return Me.endUserField
            End Get
            Set
                Me.endUserField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' LabelSpecification sets how labels are produced: format, image type, stock type, printing
    ''' orientation, the origin printed on the label and customer-specified content. Four members
    ''' carry Specified flags: LabelFormatType, ImageType, LabelStockType and
    ''' LabelPrintingOrientation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class LabelSpecification
        
        Private labelFormatTypeField As LabelFormatType
        
        Private labelFormatTypeFieldSpecified As Boolean
        
        Private imageTypeField As LabelSpecificationImageType
        
        Private imageTypeFieldSpecified As Boolean
        
        Private labelStockTypeField As LabelStockType
        
        Private labelStockTypeFieldSpecified As Boolean
        
        Private labelPrintingOrientationField As LabelPrintingOrientationType
        
        Private labelPrintingOrientationFieldSpecified As Boolean
        
        Private printedLabelOriginField As ContactAndAddress
        
        Private customerSpecifiedDetailField As CustomerSpecifiedLabelDetail
        
        Public Property LabelFormatType() As LabelFormatType
            Get
                Return Me.labelFormatTypeField
            End Get
            Set
                Me.labelFormatTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates LabelFormatType. The format is sent only while it is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LabelFormatTypeSpecified() As Boolean
            Get
                Return Me.labelFormatTypeFieldSpecified
            End Get
            Set
                Me.labelFormatTypeFieldSpecified = value
            End Set
        End Property
        
        Public Property ImageType() As LabelSpecificationImageType
            Get
                Return Me.imageTypeField
            End Get
            Set
                Me.imageTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates ImageType. Forgetting it means no image type element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ImageTypeSpecified() As Boolean
            Get
                Return Me.imageTypeFieldSpecified
            End Get
            Set
                Me.imageTypeFieldSpecified = value
            End Set
        End Property
        
        Public Property LabelStockType() As LabelStockType
            Get
                Return Me.labelStockTypeField
            End Get
            Set
                Me.labelStockTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates LabelStockType in the same way.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LabelStockTypeSpecified() As Boolean
            Get
                Return Me.labelStockTypeFieldSpecified
            End Get
            Set
                Me.labelStockTypeFieldSpecified = value
            End Set
        End Property
        
        Public Property LabelPrintingOrientation() As LabelPrintingOrientationType
            Get
                Return Me.labelPrintingOrientationField
            End Get
            Set
                Me.labelPrintingOrientationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates LabelPrintingOrientation in the same way.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LabelPrintingOrientationSpecified() As Boolean
            Get
                Return Me.labelPrintingOrientationFieldSpecified
            End Get
            Set
                Me.labelPrintingOrientationFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' PrintedLabelOrigin is a ContactAndAddress pair. While it is Nothing, no origin element
        ''' is written.
        ''' </summary>
        Public Property PrintedLabelOrigin() As ContactAndAddress
            Get
                Return Me.printedLabelOriginField
            End Get
            Set
                Me.printedLabelOriginField = value
            End Set
        End Property
        
        Public Property CustomerSpecifiedDetail() As CustomerSpecifiedLabelDetail
            Get
                Return Me.customerSpecifiedDetailField
            End Get
            Set
                Me.customerSpecifiedDetailField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' ContactAndAddress pairs a Contact with an Address. In this file it is used by
    ''' LabelSpecification.PrintedLabelOrigin, and either half is omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ContactAndAddress
        
        Private contactField As Contact
        
        Private addressField As Address
        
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
    
    ''' <summary>
    ''' CustomerSpecifiedLabelDetail holds the customer's label content: doc tab content, custom
    ''' content, configurable reference entries and the data to mask.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CustomerSpecifiedLabelDetail
        
        Private docTabContentField As DocTabContent
        
        Private customContentField As CustomLabelDetail
        
        Private configurableReferenceEntriesField() As ConfigurableLabelReferenceEntry
        
        Private maskedDataField() As LabelMaskableDataType
        
        Public Property DocTabContent() As DocTabContent
            Get
                Return Me.docTabContentField
            End Get
            Set
                Me.docTabContentField = value
            End Set
        End Property
        
        Public Property CustomContent() As CustomLabelDetail
            Get
                Return Me.customContentField
            End Get
            Set
                Me.customContentField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each reference entry becomes its own repeated ConfigurableReferenceEntries element with
        ''' no wrapper, and MaskedData below is written the same way.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ConfigurableReferenceEntries")>  _
        Public Property ConfigurableReferenceEntries() As ConfigurableLabelReferenceEntry()
            Get
                Return Me.configurableReferenceEntriesField
            End Get
            Set
                Me.configurableReferenceEntriesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("MaskedData")>  _
        Public Property MaskedData() As LabelMaskableDataType()
            Get
                Return Me.maskedDataField
            End Get
            Set
                Me.maskedDataField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' DocTabContent describes the doc tab part of a label. It holds a content type, a list of zone
    ''' specifications and an optional barcoded zone.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class DocTabContent
        
        Private docTabContentTypeField As DocTabContentType
        
        Private zone001Field() As DocTabZoneSpecification
        
        Private barcodedField As DocTabContentBarcoded
        
        ''' <summary>
        ''' This member has no Specified flag, so the class gives no way to leave it out on its own
        ''' account.
        ''' </summary>
        Public Property DocTabContentType() As DocTabContentType
            Get
                Return Me.docTabContentTypeField
            End Get
            Set
                Me.docTabContentTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike the flat arrays elsewhere, XmlArrayItem makes the serializer write a wrapper
        ''' element named Zone001 that holds one DocTabZoneSpecifications element per entry. Two
        ''' zones yield a Zone001 element with two children. IsNullable false means Nothing entries
        ''' are not written as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("DocTabZoneSpecifications", IsNullable:=false)>  _
        Public Property Zone001() As DocTabZoneSpecification()
            Get
                Return Me.zone001Field
            End Get
            Set
                Me.zone001Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Barcoded reuses DocTabZoneSpecification for its content. While it is Nothing, no
        ''' barcoded zone is sent.
        ''' </summary>
        Public Property Barcoded() As DocTabContentBarcoded
            Get
                Return Me.barcodedField
            End Get
            Set
                Me.barcodedField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' DocTabZoneSpecification is one zone on the doc tab: its number, a header, a data field
    ''' reference or a literal value, and a justification.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class DocTabZoneSpecification
        
        Private zoneNumberField As String
        
        Private headerField As String
        
        Private dataFieldField As String
        
        Private literalValueField As String
        
        Private justificationField As DocTabZoneJustificationType
        
        Private justificationFieldSpecified As Boolean
        
        ''' <summary>
        ''' The positiveInteger type is carried as a String, so zone numbers are sent as text
        ''' starting at "1".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property ZoneNumber() As String
            Get
                Return Me.zoneNumberField
            End Get
            Set
                Me.zoneNumberField = value
            End Set
        End Property
        
        Public Property Header() As String
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataField and LiteralValue are independent strings. The class does not require exactly
        ''' one of them, so whatever is set is sent.
        ''' </summary>
        Public Property DataField() As String
            Get
                Return Me.dataFieldField
            End Get
            Set
                Me.dataFieldField = value
            End Set
        End Property
        
        Public Property LiteralValue() As String
            Get
                Return Me.literalValueField
            End Get
            Set
                Me.literalValueField = value
            End Set
        End Property
        
        Public Property Justification() As DocTabZoneJustificationType
            Get
                Return Me.justificationField
            End Get
            Set
                Me.justificationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates Justification. Zone alignment is sent only while it is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property JustificationSpecified() As Boolean
            Get
                Return Me.justificationFieldSpecified
            End Get
            Set
                Me.justificationFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' DocTabContentBarcoded pairs a barcode symbology with one DocTabZoneSpecification that
    ''' supplies the zone to encode.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class DocTabContentBarcoded
        
        Private symbologyField As BarcodeSymbologyType
        
        Private symbologyFieldSpecified As Boolean
        
        Private specificationField As DocTabZoneSpecification
        
        Public Property Symbology() As BarcodeSymbologyType
            Get
                Return Me.symbologyField
            End Get
            Set
                Me.symbologyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This flag gates Symbology. Without it, no symbology element is written, even though
        ''' Specification may still be sent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SymbologySpecified() As Boolean
            Get
                Return Me.symbologyFieldSpecified
            End Get
            Set
                Me.symbologyFieldSpecified = value
            End Set
        End Property
        
        Public Property Specification() As DocTabZoneSpecification
            Get
                Return Me.specificationField
            End Get
            Set
                Me.specificationField = value
            End Set
        End Property
    End Class
    
End Namespace
