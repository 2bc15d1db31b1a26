' Defines serializable data classes that XmlSerializer maps to and from elements in the shipping
' web service's v3 XML namespace. They hold the per-package and per-shipment results of a ship
' request: labels and documents, rating breakdowns, COD return data and routing data. Each
' property reads or writes one backing field with no checks or arithmetic, so totals and the
' itemized arrays behind them are kept exactly as the XML carries them. Objects nest by reference,
' for example CompletedPackageDetail to PackageRating to PackageRateDetail to its discounts,
' surcharges and taxes. Each optional value-type member has an XmlIgnore Boolean ending in
' Specified, which the serializer checks before writing the member and sets after reading it.
Option Strict On
Option Explicit On


Namespace fedex2

    ''' <summary>
    ''' A returned document, such as a label. Type and CopiesToPrint describe it, and Parts carries
    ''' its content as binary chunks. Every class in this file has the same attribute set.
    ''' DebuggerStepThrough makes the debugger step over these accessors, so breakpoints belong in
    ''' the calling code rather than in the getters or setters.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShippingDocument

        ''' <summary>
        ''' As an enum field, this starts at the enum's zero member until it is assigned. That
        ''' default is not sent unless typeFieldSpecified is also True, so an unset value and the
        ''' zero member look the same in memory.
        ''' </summary>
        Private typeField As ReturnedShippingDocumentType

        ''' <summary>
        ''' Presence flag for typeField. XmlSerializer links it to Type only through the property
        ''' name TypeSpecified, so renaming either property breaks the pairing without any error.
        ''' </summary>
        Private typeFieldSpecified As Boolean

        ''' <summary>
        ''' Kept as text, not a number, because the positiveInteger schema type maps to String here.
        ''' A caller that wants two copies stores "2", and has to parse the value after reading it.
        ''' </summary>
        Private copiesToPrintField As String

        ''' <summary>
        ''' The setter stores the caller's array reference and does not copy it. Changes the caller
        ''' later makes to that array show up in this object and in what gets serialized.
        ''' </summary>
        Private partsField() As ShippingDocumentPart

        ''' <summary>
        ''' Type is written only when TypeSpecified is True. If code sets Type alone while building
        ''' a document, the value is dropped from the XML without any error.
        ''' </summary>
        Public Property Type() As ReturnedShippingDocumentType
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As ReturnedShippingDocumentType)
                Me.typeField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. When writing, the serializer reads the
        ''' flag to decide whether to emit Type. When reading, it sets the flag to True once a Type
        ''' element is found, so False after deserialization means the element was absent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TypeSpecified() As Boolean
            Get
                Return Me.typeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.typeFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' A String can be Nothing, so no Specified flag is needed. Nothing writes no CopiesToPrint
        ''' element, while an empty string still writes an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")> _
        Public Property CopiesToPrint() As String
            Get
                Return Me.copiesToPrintField
            End Get
            Set(ByVal value As String)
                Me.copiesToPrintField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on an array writes each entry as a sibling Parts element with no wrapper
        ''' element. Two parts give two consecutive Parts elements, and a Nothing array writes none,
        ''' so readers should test for Nothing before looping.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Parts")> _
        Public Property Parts() As ShippingDocumentPart()
            Get
                Return Me.partsField
            End Get
            Set(ByVal value As ShippingDocumentPart())
                Me.partsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One chunk of a ShippingDocument's content. The chunk carries its own sequence number for
    ''' ordering. Nothing here sorts the parts or joins their bytes; a caller rebuilding the whole
    ''' document has to do both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShippingDocumentPart

        ''' <summary>
        ''' Held as a String, so sequence numbers compare as text. For example "10" sorts before "2"
        ''' unless each value is parsed to an integer before sorting.
        ''' </summary>
        Private documentPartSequenceNumberField As String

        ''' <summary>
        ''' Holds the raw bytes. The serializer decodes the base64 text on read and encodes it again
        ''' on write, so callers never see the encoded form.
        ''' </summary>
        Private imageField() As Byte

        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")> _
        Public Property DocumentPartSequenceNumber() As String
            Get
                Return Me.documentPartSequenceNumberField
            End Get
            Set(ByVal value As String)
                Me.documentPartSequenceNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' base64Binary makes the serializer write the bytes as base64 text. Three bytes become 4
        ''' characters, and 10 bytes become 16 characters: three full groups plus one padded group
        ''' for the last byte.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
        Public Property Image() As Byte()
            Get
                Return Me.imageField
            End Get
            Set(ByVal value As Byte())
                Me.imageField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs one tax kind with its amount. PackageRateDetail.Taxes holds a list of these entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Tax

        ''' <summary>
        ''' TaxType has no Specified flag, so it is always written, even when it was never assigned
        ''' and still holds the enum's zero member.
        ''' </summary>
        Private taxTypeField As TaxType

        ''' <summary>
        ''' Money is a reference type and the field holds it by reference. Nothing omits the Amount
        ''' element.
        ''' </summary>
        Private amountField As Money

        Public Property TaxType() As TaxType
            Get
                Return Me.taxTypeField
            End Get
            Set(ByVal value As TaxType)
                Me.taxTypeField = value
            End Set
        End Property

        Public Property Amount() As Money
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As Money)
                Me.amountField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same shape as Tax, but for one surcharge kind and its amount. PackageRateDetail.Surcharges
    ''' lists these entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Surcharge

        ''' <summary>
        ''' Always serialized, like TaxType, because there is no presence flag.
        ''' </summary>
        Private surchargeTypeField As SurchargeType

        Private amountField As Money

        Public Property SurchargeType() As SurchargeType
            Get
                Return Me.surchargeTypeField
            End Get
            Set(ByVal value As SurchargeType)
                Me.surchargeTypeField = value
            End Set
        End Property

        Public Property Amount() As Money
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As Money)
                Me.amountField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One freight discount, described by a kind, a Money amount and an optional percentage. Only
    ''' Percent has a presence flag, because it is the only optional value-type member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class RateDiscount

        ''' <summary>
        ''' Always written; unlike Percent, this member has no Specified flag.
        ''' </summary>
        Private rateDiscountTypeField As RateDiscountType

        Private amountField As Money

        ''' <summary>
        ''' A Decimal cannot be Nothing, so without percentFieldSpecified an unset Percent would go
        ''' out as 0. The flag separates "no percentage" from a real zero.
        ''' </summary>
        Private percentField As Decimal

        Private percentFieldSpecified As Boolean

        Public Property RateDiscountType() As RateDiscountType
            Get
                Return Me.rateDiscountTypeField
            End Get
            Set(ByVal value As RateDiscountType)
                Me.rateDiscountTypeField = value
            End Set
        End Property

        Public Property Amount() As Money
            Get
                Return Me.amountField
            End Get
            Set(ByVal value As Money)
                Me.amountField = value
            End Set
        End Property

        ''' <summary>
        ''' For example, setting Percent to 12.5 while PercentSpecified is still False sends no
        ''' Percent element. Reading an element whose Percent text is 12.5 sets both Percent and
        ''' PercentSpecified.
        ''' </summary>
        Public Property Percent() As Decimal
            Get
                Return Me.percentField
            End Get
            Set(ByVal value As Decimal)
                Me.percentField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PercentSpecified() As Boolean
            Get
                Return Me.percentFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.percentFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Rating breakdown for one package under one rate type: the weights used, the money totals,
    ''' and the itemized discounts, surcharges and taxes. The totals and the arrays are separate
    ''' fields. Nothing here keeps TotalSurcharges equal to the sum of Surcharges or NetCharge
    ''' consistent with the other totals, so edits must update both sides together.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class PackageRateDetail

        ''' <summary>
        ''' Always written; only the two enum fields below have presence flags.
        ''' </summary>
        Private rateTypeField As ReturnedRateType

        ''' <summary>
        ''' Optional value. It counts only when ratedWeightMethodFieldSpecified is True, and
        ''' otherwise holds the enum's zero member.
        ''' </summary>
        Private ratedWeightMethodField As RatedWeightMethod

        Private ratedWeightMethodFieldSpecified As Boolean

        ''' <summary>
        ''' Optional in the same way as ratedWeightMethodField, with its own flag below.
        ''' </summary>
        Private minimumChargeTypeField As MinimumChargeType

        Private minimumChargeTypeFieldSpecified As Boolean

        ''' <summary>
        ''' The weight fields are reference types, each omitted when Nothing. Billing, dimensional
        ''' and oversize weight can therefore each be missing on its own.
        ''' </summary>
        Private billingWeightField As Weight

        Private dimWeightField As Weight

        Private oversizeWeightField As Weight

        ''' <summary>
        ''' Money totals for this package, each omitted when Nothing. They come from the XML as
        ''' given and are not calculated from one another.
        ''' </summary>
        Private baseChargeField As Money

        Private totalFreightDiscountsField As Money

        Private netFreightField As Money

        Private totalSurchargesField As Money

        Private totalTaxesField As Money

        Private netChargeField As Money

        Private totalRebatesField As Money

        ''' <summary>
        ''' Itemized entries behind TotalFreightDiscounts, TotalSurcharges and TotalTaxes. Each
        ''' array is written as repeated sibling elements with no wrapper.
        ''' </summary>
        Private freightDiscountsField() As RateDiscount

        Private surchargesField() As Surcharge

        Private taxesField() As Tax

        ''' <summary>
        ''' Handling charges are held in a nested object rather than as flat Money fields, so
        ''' callers must check this object for Nothing before reading its amounts.
        ''' </summary>
        Private variableHandlingChargesField As VariableHandlingCharges

        Public Property RateType() As ReturnedRateType
            Get
                Return Me.rateTypeField
            End Get
            Set(ByVal value As ReturnedRateType)
                Me.rateTypeField = value
            End Set
        End Property

        Public Property RatedWeightMethod() As RatedWeightMethod
            Get
                Return Me.ratedWeightMethodField
            End Get
            Set(ByVal value As RatedWeightMethod)
                Me.ratedWeightMethodField = value
            End Set
        End Property

        ''' <summary>
        ''' Reading a message without a RatedWeightMethod element leaves this False and the enum at
        ''' its zero member. Check the flag before trusting RatedWeightMethod.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RatedWeightMethodSpecified() As Boolean
            Get
                Return Me.ratedWeightMethodFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.ratedWeightMethodFieldSpecified = value
            End Set
        End Property

        Public Property MinimumChargeType() As MinimumChargeType
            Get
                Return Me.minimumChargeTypeField
            End Get
            Set(ByVal value As MinimumChargeType)
                Me.minimumChargeTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' Works the same way for MinimumChargeType. False after deserialization means no element
        ''' was present, whatever the enum field holds.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property MinimumChargeTypeSpecified() As Boolean
            Get
                Return Me.minimumChargeTypeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.minimumChargeTypeFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' BillingWeight, DimWeight and OversizeWeight share the Weight type. Nothing here compares
        ''' them or chooses which one was billed.
        ''' </summary>
        Public Property BillingWeight() As Weight
            Get
                Return Me.billingWeightField
            End Get
            Set(ByVal value As Weight)
                Me.billingWeightField = value
            End Set
        End Property

        Public Property DimWeight() As Weight
            Get
                Return Me.dimWeightField
            End Get
            Set(ByVal value As Weight)
                Me.dimWeightField = value
            End Set
        End Property

        Public Property OversizeWeight() As Weight
            Get
                Return Me.oversizeWeightField
            End Get
            Set(ByVal value As Weight)
                Me.oversizeWeightField = value
            End Set
        End Property

        ''' <summary>
        ''' The charge properties below store Money references as given, so one Money instance
        ''' assigned to two of them is shared.
        ''' </summary>
        Public Property BaseCharge() As Money
            Get
                Return Me.baseChargeField
            End Get
            Set(ByVal value As Money)
                Me.baseChargeField = value
            End Set
        End Property

        Public Property TotalFreightDiscounts() As Money
            Get
                Return Me.totalFreightDiscountsField
            End Get
            Set(ByVal value As Money)
                Me.totalFreightDiscountsField = value
            End Set
        End Property

        Public Property NetFreight() As Money
            Get
                Return Me.netFreightField
            End Get
            Set(ByVal value As Money)
                Me.netFreightField = value
            End Set
        End Property

        Public Property TotalSurcharges() As Money
            Get
                Return Me.totalSurchargesField
            End Get
            Set(ByVal value As Money)
                Me.totalSurchargesField = value
            End Set
        End Property

        Public Property TotalTaxes() As Money
            Get
                Return Me.totalTaxesField
            End Get
            Set(ByVal value As Money)
                Me.totalTaxesField = value
            End Set
        End Property

        Public Property NetCharge() As Money
            Get
                Return Me.netChargeField
            End Get
            Set(ByVal value As Money)
                Me.netChargeField = value
            End Set
        End Property

        Public Property TotalRebates() As Money
            Get
                Return Me.totalRebatesField
            End Get
            Set(ByVal value As Money)
                Me.totalRebatesField = value
            End Set
        End Property

        ''' <summary>
        ''' Each discount is written as a FreightDiscounts element in array order, so a three-entry
        ''' array produces three FreightDiscounts siblings.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("FreightDiscounts")> _
        Public Property FreightDiscounts() As RateDiscount()
            Get
                Return Me.freightDiscountsField
            End Get
            Set(ByVal value As RateDiscount())
                Me.freightDiscountsField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as one Surcharges element per array entry, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Surcharges")> _
        Public Property Surcharges() As Surcharge()
            Get
                Return Me.surchargesField
            End Get
            Set(ByVal value As Surcharge())
                Me.surchargesField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as one Taxes element per array entry, in array order; Nothing writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Taxes")> _
        Public Property Taxes() As Tax()
            Get
                Return Me.taxesField
            End Get
            Set(ByVal value As Tax())
                Me.taxesField = value
            End Set
        End Property

        ''' <summary>
        ''' Omitted when Nothing; when present it is serialized as a nested element with its own two
        ''' amounts.
        ''' </summary>
        Public Property VariableHandlingCharges() As VariableHandlingCharges
            Get
                Return Me.variableHandlingChargesField
            End Get
            Set(ByVal value As VariableHandlingCharges)
                Me.variableHandlingChargesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds two amounts for a variable handling charge. PackageRateDetail uses this class once,
    ''' and ShipmentRateDetail uses it twice, for the charge and for its total.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class VariableHandlingCharges

        ''' <summary>
        ''' Both fields are Money references and each is omitted when Nothing. Nothing here derives
        ''' one amount from the other.
        ''' </summary>
        Private variableHandlingChargeField As Money

        Private totalCustomerChargeField As Money

        Public Property VariableHandlingCharge() As Money
            Get
                Return Me.variableHandlingChargeField
            End Get
            Set(ByVal value As Money)
                Me.variableHandlingChargeField = value
            End Set
        End Property

        Public Property TotalCustomerCharge() As Money
            Get
                Return Me.totalCustomerChargeField
            End Get
            Set(ByVal value As Money)
                Me.totalCustomerChargeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds all rate breakdowns for one package. PackageRateDetails can hold several entries, each
    ''' tagged with its own RateType. When its flag is set, ActualRateType can be matched against
    ''' those tags to pick one breakdown.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class PackageRating

        ''' <summary>
        ''' Optional enum; its value is meaningful only when actualRateTypeFieldSpecified is True.
        ''' </summary>
        Private actualRateTypeField As ReturnedRateType

        Private actualRateTypeFieldSpecified As Boolean

        ''' <summary>
        ''' Reference type, omitted when Nothing, so it needs no presence flag.
        ''' </summary>
        Private effectiveNetDiscountField As Money

        ''' <summary>
        ''' Stored by reference without copying; written as repeated PackageRateDetails elements.
        ''' </summary>
        Private packageRateDetailsField() As PackageRateDetail

        Public Property ActualRateType() As ReturnedRateType
            Get
                Return Me.actualRateTypeField
            End Get
            Set(ByVal value As ReturnedRateType)
                Me.actualRateTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' False after reading means no ActualRateType element was sent, so matching against detail
        ''' RateTypes should be skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ActualRateTypeSpecified() As Boolean
            Get
                Return Me.actualRateTypeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.actualRateTypeFieldSpecified = value
            End Set
        End Property

        Public Property EffectiveNetDiscount() As Money
            Get
                Return Me.effectiveNetDiscountField
            End Get
            Set(ByVal value As Money)
                Me.effectiveNetDiscountField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("PackageRateDetails")> _
        Public Property PackageRateDetails() As PackageRateDetail()
            Get
                Return Me.packageRateDetailsField
            End Get
            Set(ByVal value As PackageRateDetail())
                Me.packageRateDetailsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Result for one package. It identifies the package by sequence number and tracking id, and
    ''' gathers its rating, barcodes, label, extra documents, COD return data and signature option.
    ''' Label and PackageDocuments both use ShippingDocument, so the same part-and-image handling
    ''' applies to each of them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CompletedPackageDetail

        ''' <summary>
        ''' Text, not a number, like the other positiveInteger fields here; parse it before any
        ''' numeric comparison.
        ''' </summary>
        Private sequenceNumberField As String

        Private trackingIdField As TrackingId

        ''' <summary>
        ''' Optional enum, written only when oversizeClassFieldSpecified is True.
        ''' </summary>
        Private oversizeClassField As OversizeClassType

        Private oversizeClassFieldSpecified As Boolean

        ''' <summary>
        ''' Nested rating object. A Nothing value omits the whole PackageRating element, and with it
        ''' every rate detail.
        ''' </summary>
        Private packageRatingField As PackageRating

        Private barcodesField As PackageBarcodes

        Private astraHandlingTextField As String

        ''' <summary>
        ''' The single main document for the package, kept apart from the PackageDocuments list
        ''' below.
        ''' </summary>
        Private labelField As ShippingDocument

        ''' <summary>
        ''' Zero or more documents beyond Label, written as repeated PackageDocuments elements;
        ''' Nothing writes none.
        ''' </summary>
        Private packageDocumentsField() As ShippingDocument

        Private codReturnDetailField As CodReturnPackageDetail

        ''' <summary>
        ''' Optional enum paired with signatureOptionFieldSpecified. Without the flag an unset value
        ''' cannot be told apart from the zero member.
        ''' </summary>
        Private signatureOptionField As SignatureOptionType

        Private signatureOptionFieldSpecified As Boolean

        ''' <summary>
        ''' Serialized with the positiveInteger schema type even though the property is a String.
        ''' Nothing here checks that the text holds a positive number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")> _
        Public Property SequenceNumber() As String
            Get
                Return Me.sequenceNumberField
            End Get
            Set(ByVal value As String)
                Me.sequenceNumberField = value
            End Set
        End Property

        Public Property TrackingId() As TrackingId
            Get
                Return Me.trackingIdField
            End Get
            Set(ByVal value As TrackingId)
                Me.trackingIdField = value
            End Set
        End Property

        Public Property OversizeClass() As OversizeClassType
            Get
                Return Me.oversizeClassField
            End Get
            Set(ByVal value As OversizeClassType)
                Me.oversizeClassField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. It decides whether OversizeClass is written,
        ''' and reading sets it True only when the element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property OversizeClassSpecified() As Boolean
            Get
                Return Me.oversizeClassFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.oversizeClassFieldSpecified = value
            End Set
        End Property

        Public Property PackageRating() As PackageRating
            Get
                Return Me.packageRatingField
            End Get
            Set(ByVal value As PackageRating)
                Me.packageRatingField = value
            End Set
        End Property

        Public Property Barcodes() As PackageBarcodes
            Get
                Return Me.barcodesField
            End Get
            Set(ByVal value As PackageBarcodes)
                Me.barcodesField = value
            End Set
        End Property

        Public Property AstraHandlingText() As String
            Get
                Return Me.astraHandlingTextField
            End Get
            Set(ByVal value As String)
                Me.astraHandlingTextField = value
            End Set
        End Property

        Public Property Label() As ShippingDocument
            Get
                Return Me.labelField
            End Get
            Set(ByVal value As ShippingDocument)
                Me.labelField = value
            End Set
        End Property

        ''' <summary>
        ''' Each document in the array becomes its own PackageDocuments element, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PackageDocuments")> _
        Public Property PackageDocuments() As ShippingDocument()
            Get
                Return Me.packageDocumentsField
            End Get
            Set(ByVal value As ShippingDocument())
                Me.packageDocumentsField = value
            End Set
        End Property

        Public Property CodReturnDetail() As CodReturnPackageDetail
            Get
                Return Me.codReturnDetailField
            End Get
            Set(ByVal value As CodReturnPackageDetail)
                Me.codReturnDetailField = value
            End Set
        End Property

        Public Property SignatureOption() As SignatureOptionType
            Get
                Return Me.signatureOptionField
            End Get
            Set(ByVal value As SignatureOptionType)
                Me.signatureOptionField = value
            End Set
        End Property

        ''' <summary>
        ''' Same presence rule as the other Specified flags: set it True together with
        ''' SignatureOption, or the option is not sent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property SignatureOptionSpecified() As Boolean
            Get
                Return Me.signatureOptionFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.signatureOptionFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs a tracking id with barcode text and handling text. RoutingDetail.AstraDetails lists
    ''' these entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class RoutingAstraDetail

        ''' <summary>
        ''' Reference type, so Nothing simply omits the TrackingId element.
        ''' </summary>
        Private trackingIdField As TrackingId

        ''' <summary>
        ''' Both strings are omitted when Nothing and written as empty elements when empty.
        ''' </summary>
        Private astraBarcodeField As String

        Private astraHandlingTextField As String

        Public Property TrackingId() As TrackingId
            Get
                Return Me.trackingIdField
            End Get
            Set(ByVal value As TrackingId)
                Me.trackingIdField = value
            End Set
        End Property

        Public Property AstraBarcode() As String
            Get
                Return Me.astraBarcodeField
            End Get
            Set(ByVal value As String)
                Me.astraBarcodeField = value
            End Set
        End Property

        Public Property AstraHandlingText() As String
            Get
                Return Me.astraHandlingTextField
            End Get
            Set(ByVal value As String)
                Me.astraHandlingTextField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Combines one shipment-level routing record with a list of per-tracking-id entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class RoutingDetail

        ''' <summary>
        ''' Nested single record, omitted when Nothing.
        ''' </summary>
        Private shipmentRoutingDetailField As ShipmentRoutingDetail

        Private astraDetailsField() As RoutingAstraDetail

        Public Property ShipmentRoutingDetail() As ShipmentRoutingDetail
            Get
                Return Me.shipmentRoutingDetailField
            End Get
            Set(ByVal value As ShipmentRoutingDetail)
                Me.shipmentRoutingDetailField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as repeated AstraDetails siblings with no wrapper; a Nothing array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AstraDetails")> _
        Public Property AstraDetails() As RoutingAstraDetail()
            Get
                Return Me.astraDetailsField
            End Get
            Set(ByVal value As RoutingAstraDetail())
                Me.astraDetailsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Flat routing record made mostly of strings. It also has dates, weekdays and a transit time
    ''' that each carry a presence flag, because they are value types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShipmentRoutingDetail

        ''' <summary>
        ''' String fields need no flag. Nothing omits the element, while an empty string still
        ''' writes an empty element, so the two behave differently on the wire.
        ''' </summary>
        Private productField As String

        Private ursaPrefixCodeField As String

        Private ursaSuffixCodeField As String

        Private originLocationIdField As String

        Private originServiceAreaField As String

        Private destinationLocationIdField As String

        Private destinationServiceAreaField As String

        Private destinationLocationStateOrProvinceCodeField As String

        ''' <summary>
        ''' With DataType date, only the calendar part is written. Any time of day set here is lost
        ''' on output and reads back as midnight.
        ''' </summary>
        Private deliveryDateField As Date

        ''' <summary>
        ''' Without this flag an unset DeliveryDate would be written as the default Date value.
        ''' Leaving the flag False omits the element.
        ''' </summary>
        Private deliveryDateFieldSpecified As Boolean

        ''' <summary>
        ''' Weekday kept separately from the date. Nothing here checks that it matches DeliveryDate.
        ''' </summary>
        Private deliveryDayField As DayOfWeekType

        Private deliveryDayFieldSpecified As Boolean

        ''' <summary>
        ''' Same date-only handling and presence rule as deliveryDateField, with its own flag below.
        ''' </summary>
        Private commitDateField As Date

        Private commitDateFieldSpecified As Boolean

        ''' <summary>
        ''' Optional weekday for the commit, paired with commitDayFieldSpecified.
        ''' </summary>
        Private commitDayField As DayOfWeekType

        Private commitDayFieldSpecified As Boolean

        ''' <summary>
        ''' Optional enum; its zero member is sent only if transitTimeFieldSpecified is True.
        ''' </summary>
        Private transitTimeField As TransitTimeType

        Private transitTimeFieldSpecified As Boolean

        Private astraPlannedServiceLevelField As String

        Private astraDescriptionField As String

        Private postalCodeField As String

        Private stateOrProvinceCodeField As String

        Private countryCodeField As String

        Private airportIdField As String

        Public Property Product() As String
            Get
                Return Me.productField
            End Get
            Set(ByVal value As String)
                Me.productField = value
            End Set
        End Property

        Public Property UrsaPrefixCode() As String
            Get
                Return Me.ursaPrefixCodeField
            End Get
            Set(ByVal value As String)
                Me.ursaPrefixCodeField = value
            End Set
        End Property

        Public Property UrsaSuffixCode() As String
            Get
                Return Me.ursaSuffixCodeField
            End Get
            Set(ByVal value As String)
                Me.ursaSuffixCodeField = value
            End Set
        End Property

        Public Property OriginLocationId() As String
            Get
                Return Me.originLocationIdField
            End Get
            Set(ByVal value As String)
                Me.originLocationIdField = value
            End Set
        End Property

        Public Property OriginServiceArea() As String
            Get
                Return Me.originServiceAreaField
            End Get
            Set(ByVal value As String)
                Me.originServiceAreaField = value
            End Set
        End Property

        Public Property DestinationLocationId() As String
            Get
                Return Me.destinationLocationIdField
            End Get
            Set(ByVal value As String)
                Me.destinationLocationIdField = value
            End Set
        End Property

        Public Property DestinationServiceArea() As String
            Get
                Return Me.destinationServiceAreaField
            End Get
            Set(ByVal value As String)
                Me.destinationServiceAreaField = value
            End Set
        End Property

        ''' <summary>
        ''' Held separately from StateOrProvinceCode further down; nothing here links the two
        ''' values.
        ''' </summary>
        Public Property DestinationLocationStateOrProvinceCode() As String
            Get
                Return Me.destinationLocationStateOrProvinceCodeField
            End Get
            Set(ByVal value As String)
                Me.destinationLocationStateOrProvinceCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' For example, assigning a value with a 14:30 time and setting DeliveryDateSpecified
        ''' writes only the year-month-day text, and the time is dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property DeliveryDate() As Date
            Get
                Return Me.deliveryDateField
            End Get
            Set(ByVal value As Date)
                Me.deliveryDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Set this True together with DeliveryDate. Reading sets it True only when a DeliveryDate
        ''' element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DeliveryDateSpecified() As Boolean
            Get
                Return Me.deliveryDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.deliveryDateFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Independent of DeliveryDate; the serializer writes whatever weekday is stored.
        ''' </summary>
        Public Property DeliveryDay() As DayOfWeekType
            Get
                Return Me.deliveryDayField
            End Get
            Set(ByVal value As DayOfWeekType)
                Me.deliveryDayField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property DeliveryDaySpecified() As Boolean
            Get
                Return Me.deliveryDayFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.deliveryDayFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Date-only, like DeliveryDate, so any time component is discarded on write.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property CommitDate() As Date
            Get
                Return Me.commitDateField
            End Get
            Set(ByVal value As Date)
                Me.commitDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Must be True for CommitDate to be emitted; False after reading means no commit date was
        ''' received.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CommitDateSpecified() As Boolean
            Get
                Return Me.commitDateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.commitDateFieldSpecified = value
            End Set
        End Property

        Public Property CommitDay() As DayOfWeekType
            Get
                Return Me.commitDayField
            End Get
            Set(ByVal value As DayOfWeekType)
                Me.commitDayField = value
            End Set
        End Property

        ''' <summary>
        ''' Presence flag for CommitDay, matched to it by name.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property CommitDaySpecified() As Boolean
            Get
                Return Me.commitDayFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.commitDayFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Enum property whose value matters only when TransitTimeSpecified is True.
        ''' </summary>
        Public Property TransitTime() As TransitTimeType
            Get
                Return Me.transitTimeField
            End Get
            Set(ByVal value As TransitTimeType)
                Me.transitTimeField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore flag. Leaving it False suppresses TransitTime even when a nonzero value has
        ''' been assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TransitTimeSpecified() As Boolean
            Get
                Return Me.transitTimeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.transitTimeFieldSpecified = value
            End Set
        End Property

        Public Property AstraPlannedServiceLevel() As String
            Get
                Return Me.astraPlannedServiceLevelField
            End Get
            Set(ByVal value As String)
                Me.astraPlannedServiceLevelField = value
            End Set
        End Property

        Public Property AstraDescription() As String
            Get
                Return Me.astraDescriptionField
            End Get
            Set(ByVal value As String)
                Me.astraDescriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' The location strings below are plain text, not validated or normalized; an empty string
        ''' is written as an empty element.
        ''' </summary>
        Public Property PostalCode() As String
            Get
                Return Me.postalCodeField
            End Get
            Set(ByVal value As String)
                Me.postalCodeField = value
            End Set
        End Property

        Public Property StateOrProvinceCode() As String
            Get
                Return Me.stateOrProvinceCodeField
            End Get
            Set(ByVal value As String)
                Me.stateOrProvinceCodeField = value
            End Set
        End Property

        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set(ByVal value As String)
                Me.countryCodeField = value
            End Set
        End Property

        Public Property AirportId() As String
            Get
                Return Me.airportIdField
            End Get
            Set(ByVal value As String)
                Me.airportIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' COD return data for the shipment: the amount to collect, descriptive strings, two Party
    ''' records, routing, barcodes and a label. Every member is a reference type, so none needs a
    ''' Specified flag and each is omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CodReturnShipmentDetail

        ''' <summary>
        ''' Money reference; Nothing omits CollectionAmount rather than sending zero.
        ''' </summary>
        Private collectionAmountField As Money

        ''' <summary>
        ''' The descriptive strings are sent as stored; empty strings produce empty elements.
        ''' </summary>
        Private handlingField As String

        Private serviceTypeDescriptionField As String

        Private packagingDescriptionField As String

        Private securedDescriptionField As String

        ''' <summary>
        ''' Remitter and CodRecipient share the Party type. Which role a record plays comes only
        ''' from the element it sits in.
        ''' </summary>
        Private remitterField As Party

        Private codRecipientField As Party

        ''' <summary>
        ''' Routing for the return, held as a RoutingDetail with its own list of AstraDetails
        ''' entries.
        ''' </summary>
        Private codRoutingDetailField As RoutingDetail

        Private barcodesField As PackageBarcodes

        ''' <summary>
        ''' Uses the same ShippingDocument structure as the package label, with parts and base64
        ''' images.
        ''' </summary>
        Private labelField As ShippingDocument

        Public Property CollectionAmount() As Money
            Get
                Return Me.collectionAmountField
            End Get
            Set(ByVal value As Money)
                Me.collectionAmountField = value
            End Set
        End Property

        Public Property Handling() As String
            Get
                Return Me.handlingField
            End Get
            Set(ByVal value As String)
                Me.handlingField = value
            End Set
        End Property

        Public Property ServiceTypeDescription() As String
            Get
                Return Me.serviceTypeDescriptionField
            End Get
            Set(ByVal value As String)
                Me.serviceTypeDescriptionField = value
            End Set
        End Property

        Public Property PackagingDescription() As String
            Get
                Return Me.packagingDescriptionField
            End Get
            Set(ByVal value As String)
                Me.packagingDescriptionField = value
            End Set
        End Property

        Public Property SecuredDescription() As String
            Get
                Return Me.securedDescriptionField
            End Get
            Set(ByVal value As String)
                Me.securedDescriptionField = value
            End Set
        End Property

        Public Property Remitter() As Party
            Get
                Return Me.remitterField
            End Get
            Set(ByVal value As Party)
                Me.remitterField = value
            End Set
        End Property

        Public Property CodRecipient() As Party
            Get
                Return Me.codRecipientField
            End Get
            Set(ByVal value As Party)
                Me.codRecipientField = value
            End Set
        End Property

        Public Property CodRoutingDetail() As RoutingDetail
            Get
                Return Me.codRoutingDetailField
            End Get
            Set(ByVal value As RoutingDetail)
                Me.codRoutingDetailField = value
            End Set
        End Property

        Public Property Barcodes() As PackageBarcodes
            Get
                Return Me.barcodesField
            End Get
            Set(ByVal value As PackageBarcodes)
                Me.barcodesField = value
            End Set
        End Property

        Public Property Label() As ShippingDocument
            Get
                Return Me.labelField
            End Get
            Set(ByVal value As ShippingDocument)
                Me.labelField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Names two currencies as code strings and an optional Decimal rate between them. Nothing here
    ''' applies the rate to any amount.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CurrencyExchangeRate

        Private fromCurrencyField As String

        Private intoCurrencyField As String

        ''' <summary>
        ''' A Decimal defaults to 0, so rateFieldSpecified separates "no rate sent" from a real zero
        ''' rate.
        ''' </summary>
        Private rateField As Decimal

        Private rateFieldSpecified As Boolean

        Public Property FromCurrency() As String
            Get
                Return Me.fromCurrencyField
            End Get
            Set(ByVal value As String)
                Me.fromCurrencyField = value
            End Set
        End Property

        Public Property IntoCurrency() As String
            Get
                Return Me.intoCurrencyField
            End Get
            Set(ByVal value As String)
                Me.intoCurrencyField = value
            End Set
        End Property

        Public Property Rate() As Decimal
            Get
                Return Me.rateField
            End Get
            Set(ByVal value As Decimal)
                Me.rateField = value
            End Set
        End Property

        ''' <summary>
        ''' After reading, Rate can be 0 with RateSpecified False when no rate was sent. Check the
        ''' flag before using the number.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property RateSpecified() As Boolean
            Get
                Return Me.rateFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.rateFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Shipment-wide counterpart of PackageRateDetail: the same kinds of totals, prefixed Total,
    ''' plus rate scale and zone, pricing codes, exchange rate, special ratings, dim divisor and
    ''' fuel surcharge percent. It holds no itemized discount, surcharge or tax arrays, only totals.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShipmentRateDetail

        ''' <summary>
        ''' Always written, because there is no presence flag.
        ''' </summary>
        Private rateTypeField As ReturnedRateType

        Private rateScaleField As String

        Private rateZoneField As String

        ''' <summary>
        ''' Array of enum values; each entry is written as its own PricingCode element, in array
        ''' order.
        ''' </summary>
        Private pricingCodeField() As PricingCodeType

        ''' <summary>
        ''' Nested exchange rate, omitted when Nothing; its own Rate has a separate presence flag.
        ''' </summary>
        Private currencyExchangeRateField As CurrencyExchangeRate

        ''' <summary>
        ''' Each applied special rating becomes its own SpecialRatingApplied element; Nothing writes
        ''' none.
        ''' </summary>
        Private specialRatingAppliedField() As SpecialRatingAppliedType

        ''' <summary>
        ''' nonNegativeInteger kept as a String, so "0" is allowed by the schema type here, unlike
        ''' the positiveInteger fields. Parse it before numeric use.
        ''' </summary>
        Private dimDivisorField As String

        ''' <summary>
        ''' Decimal with a presence flag below; 0 is written only when
        ''' fuelSurchargePercentFieldSpecified is True.
        ''' </summary>
        Private fuelSurchargePercentField As Decimal

        Private fuelSurchargePercentFieldSpecified As Boolean

        Private totalBillingWeightField As Weight

        Private totalDimWeightField As Weight

        Private totalBaseChargeField As Money

        Private totalFreightDiscountsField As Money

        Private totalNetFreightField As Money

        Private totalSurchargesField As Money

        Private totalTaxesField As Money

        Private totalNetChargeField As Money

        Private totalRebatesField As Money

        ''' <summary>
        ''' Two separate VariableHandlingCharges references. The setters store references, so
        ''' assigning one instance to both makes them share state.
        ''' </summary>
        Private variableHandlingChargesField As VariableHandlingCharges

        Private totalVariableHandlingChargesField As VariableHandlingCharges

        Public Property RateType() As ReturnedRateType
            Get
                Return Me.rateTypeField
            End Get
            Set(ByVal value As ReturnedRateType)
                Me.rateTypeField = value
            End Set
        End Property

        Public Property RateScale() As String
            Get
                Return Me.rateScaleField
            End Get
            Set(ByVal value As String)
                Me.rateScaleField = value
            End Set
        End Property

        Public Property RateZone() As String
            Get
                Return Me.rateZoneField
            End Get
            Set(ByVal value As String)
                Me.rateZoneField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("PricingCode")> _
        Public Property PricingCode() As PricingCodeType()
            Get
                Return Me.pricingCodeField
            End Get
            Set(ByVal value As PricingCodeType())
                Me.pricingCodeField = value
            End Set
        End Property

        Public Property CurrencyExchangeRate() As CurrencyExchangeRate
            Get
                Return Me.currencyExchangeRateField
            End Get
            Set(ByVal value As CurrencyExchangeRate)
                Me.currencyExchangeRateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("SpecialRatingApplied")> _
        Public Property SpecialRatingApplied() As SpecialRatingAppliedType()
            Get
                Return Me.specialRatingAppliedField
            End Get
            Set(ByVal value As SpecialRatingAppliedType())
                Me.specialRatingAppliedField = value
            End Set
        End Property

        ''' <summary>
        ''' Gives DimDivisor the nonNegativeInteger schema type while keeping the value as text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public Property DimDivisor() As String
            Get
                Return Me.dimDivisorField
            End Get
            Set(ByVal value As String)
                Me.dimDivisorField = value
            End Set
        End Property

        Public Property FuelSurchargePercent() As Decimal
            Get
                Return Me.fuelSurchargePercentField
            End Get
            Set(ByVal value As Decimal)
                Me.fuelSurchargePercentField = value
            End Set
        End Property

        ''' <summary>
        ''' Set this True together with FuelSurchargePercent, or the percentage is left out of the
        ''' XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property FuelSurchargePercentSpecified() As Boolean
            Get
                Return Me.fuelSurchargePercentFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.fuelSurchargePercentFieldSpecified = value
            End Set
        End Property

        Public Property TotalBillingWeight() As Weight
            Get
                Return Me.totalBillingWeightField
            End Get
            Set(ByVal value As Weight)
                Me.totalBillingWeightField = value
            End Set
        End Property

        Public Property TotalDimWeight() As Weight
            Get
                Return Me.totalDimWeightField
            End Get
            Set(ByVal value As Weight)
                Me.totalDimWeightField = value
            End Set
        End Property

        ''' <summary>
        ''' The shipment totals below are stored as received; nothing adds up package totals to
        ''' produce them.
        ''' </summary>
        Public Property TotalBaseCharge() As Money
            Get
                Return Me.totalBaseChargeField
            End Get
            Set(ByVal value As Money)
                Me.totalBaseChargeField = value
            End Set
        End Property

        Public Property TotalFreightDiscounts() As Money
            Get
                Return Me.totalFreightDiscountsField
            End Get
            Set(ByVal value As Money)
                Me.totalFreightDiscountsField = value
            End Set
        End Property

        Public Property TotalNetFreight() As Money
            Get
                Return Me.totalNetFreightField
            End Get
            Set(ByVal value As Money)
                Me.totalNetFreightField = value
            End Set
        End Property

        Public Property TotalSurcharges() As Money
            Get
                Return Me.totalSurchargesField
            End Get
            Set(ByVal value As Money)
                Me.totalSurchargesField = value
            End Set
        End Property

        Public Property TotalTaxes() As Money
            Get
                Return Me.totalTaxesField
            End Get
            Set(ByVal value As Money)
                Me.totalTaxesField = value
            End Set
        End Property

        Public Property TotalNetCharge() As Money
            Get
                Return Me.totalNetChargeField
            End Get
            Set(ByVal value As Money)
                Me.totalNetChargeField = value
            End Set
        End Property

        Public Property TotalRebates() As Money
            Get
                Return Me.totalRebatesField
            End Get
            Set(ByVal value As Money)
                Me.totalRebatesField = value
            End Set
        End Property

        Public Property VariableHandlingCharges() As VariableHandlingCharges
            Get
                Return Me.variableHandlingChargesField
            End Get
            Set(ByVal value As VariableHandlingCharges)
                Me.variableHandlingChargesField = value
            End Set
        End Property

        Public Property TotalVariableHandlingCharges() As VariableHandlingCharges
            Get
                Return Me.totalVariableHandlingChargesField
            End Get
            Set(ByVal value As VariableHandlingCharges)
                Me.totalVariableHandlingChargesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Shipment-level counterpart of PackageRating. When its flag is set, ActualRateType can be
    ''' matched against each ShipmentRateDetail.RateType to pick one breakdown.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShipmentRating

        ''' <summary>
        ''' Optional enum; it has meaning only when actualRateTypeFieldSpecified is True.
        ''' </summary>
        Private actualRateTypeField As ReturnedRateType

        Private actualRateTypeFieldSpecified As Boolean

        ''' <summary>
        ''' Reference type, omitted when Nothing.
        ''' </summary>
        Private effectiveNetDiscountField As Money

        ''' <summary>
        ''' Array stored by reference, written as repeated ShipmentRateDetails elements.
        ''' </summary>
        Private shipmentRateDetailsField() As ShipmentRateDetail

        Public Property ActualRateType() As ReturnedRateType
            Get
                Return Me.actualRateTypeField
            End Get
            Set(ByVal value As ReturnedRateType)
                Me.actualRateTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore flag controlling whether ActualRateType is written; reading sets it True only
        ''' when the element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ActualRateTypeSpecified() As Boolean
            Get
                Return Me.actualRateTypeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.actualRateTypeFieldSpecified = value
            End Set
        End Property

        Public Property EffectiveNetDiscount() As Money
            Get
                Return Me.effectiveNetDiscountField
            End Get
            Set(ByVal value As Money)
                Me.effectiveNetDiscountField = value
            End Set
        End Property

        ''' <summary>
        ''' One ShipmentRateDetails element per entry in array order; a Nothing array writes none,
        ''' so check for Nothing before iterating.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ShipmentRateDetails")> _
        Public Property ShipmentRateDetails() As ShipmentRateDetail()
            Get
                Return Me.shipmentRateDetailsField
            End Get
            Set(ByVal value As ShipmentRateDetail())
                Me.shipmentRateDetailsField = value
            End Set
        End Property
    End Class

End Namespace
