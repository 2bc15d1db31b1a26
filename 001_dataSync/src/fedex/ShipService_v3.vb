' Defines the data model that a shipping web service's XML is mapped to and from by XmlSerializer.
' The model is two rating trees plus package output. ShipmentRating holds ShipmentRateDetail
' entries for shipment-wide figures. PackageRating holds PackageRateDetail entries, each with
' arrays of RateDiscount, Surcharge and Tax. CompletedPackageDetail ties a package's rating,
' barcodes, label and documents together, and CodReturnShipmentDetail groups its own amount,
' parties, RoutingDetail (with ShipmentRoutingDetail and RoutingAstraDetail) and label. No member
' computes, validates or reconciles anything, so every total is whatever was read or assigned.
' Optional value-typed members are paired with a ...Specified flag that callers must keep in step
' with the value.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace fedex
	
	''' <summary>
	''' Every class here uses the same namespace in XmlType, so its elements bind only when
	''' qualified with that namespace, and changing it on one class stops that class's elements from
	''' matching while the others still bind. DebuggerStepThrough makes the debugger skip these
	''' accessors, and Serializable allows runtime serialization separately from the XML mapping.
	''' ShippingDocument is one returned document: its kind, a copy count and an image split into
	''' parts.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class ShippingDocument
		
		''' <summary>
		''' An enum field can never be Nothing, so after a read it holds the enum's zero value
		''' whenever the element was missing; typeFieldSpecified is the only record of whether a
		''' value was actually present.
		''' </summary>
		Private typeField As ReturnedShippingDocumentType
		
		Private typeFieldSpecified As Boolean
		
		Private copiesToPrintField As String
		
		Private partsField() As ShippingDocumentPart
		
		Public Property Type() As ReturnedShippingDocumentType
			Get
				Return Me.typeField
			End Get
			Set
				Me.typeField = value
			End Set
		End Property
		
		''' <summary>
		''' This follows XmlSerializer's naming convention: a Boolean named after a property plus
		''' Specified decides whether that property is written, and is set True on read only when
		''' its element was present. XmlIgnore keeps the flag itself out of the XML. Setting Type
		''' alone is not enough, because with this flag False the Type element is omitted even when
		''' Type holds a nonzero value.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property TypeSpecified() As Boolean
			Get
				Return Me.typeFieldSpecified
			End Get
			Set
				Me.typeFieldSpecified = value
			End Set
		End Property
		
		''' <summary>
		''' positiveInteger maps to String, so no parsing or range check happens in this class. A
		''' value such as "2" is written verbatim as element text, and "0" or non-digits are not
		''' rejected before they reach the XML.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
		Public Property CopiesToPrint() As String
			Get
				Return Me.copiesToPrintField
			End Get
			Set
				Me.copiesToPrintField = value
			End Set
		End Property
		
		''' <summary>
		''' The array is flattened, so two parts become two sibling Parts elements directly under
		''' the document with no wrapper element. When no Parts element is read, the property stays
		''' Nothing rather than becoming an empty array, so callers must test for Nothing before
		''' looping.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("Parts")>  _
		Public Property Parts() As ShippingDocumentPart()
			Get
				Return Me.partsField
			End Get
			Set
				Me.partsField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' One piece of a ShippingDocument's image, with a sequence number kept beside the bytes.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class ShippingDocumentPart
		
		''' <summary>
		''' Nothing in these classes sorts Parts by this number, so the array keeps the order in
		''' which the elements were read or assigned.
		''' </summary>
		Private documentPartSequenceNumberField As String
		
		Private imageField() As Byte
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
		Public Property DocumentPartSequenceNumber() As String
			Get
				Return Me.documentPartSequenceNumberField
			End Get
			Set
				Me.documentPartSequenceNumberField = value
			End Set
		End Property
		
		''' <summary>
		''' base64Binary makes the serializer encode the bytes as Base64 text on write and decode
		''' them back on read. Image therefore always holds raw decoded bytes, and a caller must not
		''' Base64-encode them again before assigning.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
		Public Property Image() As Byte()
			Get
				Return Me.imageField
			End Get
			Set
				Me.imageField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Neither member has a Specified flag, so TaxType is written on every serialization, even when
	''' left at the enum's zero default, while Amount is omitted only when it is Nothing.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class Tax
		
		Private taxTypeField As TaxType
		
		''' <summary>
		''' Money is a reference type, so an unset Amount stays Nothing and produces no element,
		''' unlike TaxType beside it.
		''' </summary>
		Private amountField As Money
		
		Public Property TaxType() As TaxType
			Get
				Return Me.taxTypeField
			End Get
			Set
				Me.taxTypeField = value
			End Set
		End Property
		
		Public Property Amount() As Money
			Get
				Return Me.amountField
			End Get
			Set
				Me.amountField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Shaped like Tax: SurchargeType is always emitted because it has no Specified flag, and
	''' Amount is dropped when Nothing. PackageRateDetail holds these in a flattened Surcharges
	''' array.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class Surcharge
		
		Private surchargeTypeField As SurchargeType
		
		Private amountField As Money
		
		Public Property SurchargeType() As SurchargeType
			Get
				Return Me.surchargeTypeField
			End Get
			Set
				Me.surchargeTypeField = value
			End Set
		End Property
		
		Public Property Amount() As Money
			Get
				Return Me.amountField
			End Get
			Set
				Me.amountField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' One freight discount entry. RateDiscountType is always written, Amount only when not
	''' Nothing, and Percent only when PercentSpecified is True.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class RateDiscount
		
		Private rateDiscountTypeField As RateDiscountType
		
		Private amountField As Money
		
		''' <summary>
		''' Decimal defaults to 0, so a missing Percent element reads back as 0 and cannot be told
		''' apart from a real zero percent without PercentSpecified.
		''' </summary>
		Private percentField As Decimal
		
		Private percentFieldSpecified As Boolean
		
		Public Property RateDiscountType() As RateDiscountType
			Get
				Return Me.rateDiscountTypeField
			End Get
			Set
				Me.rateDiscountTypeField = value
			End Set
		End Property
		
		Public Property Amount() As Money
			Get
				Return Me.amountField
			End Get
			Set
				Me.amountField = value
			End Set
		End Property
		
		Public Property Percent() As Decimal
			Get
				Return Me.percentField
			End Get
			Set
				Me.percentField = value
			End Set
		End Property
		
		''' <summary>
		''' Percent 0 with this flag False writes no Percent element. Setting Percent to 12.5
		''' without also setting this flag True silently drops the value on write, so both must be
		''' set together.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property PercentSpecified() As Boolean
			Get
				Return Me.percentFieldSpecified
			End Get
			Set
				Me.percentFieldSpecified = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Charges for one package under one rate type. Every money figure is stored independently:
	''' nothing here derives NetCharge from BaseCharge, discounts, surcharges and taxes, so changing
	''' one figure updates no other, and any consistency between totals and the arrays is left to
	''' whoever fills them.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class PackageRateDetail
		
		''' <summary>
		''' RateType has no Specified flag, unlike the two enums after it, so it is written on every
		''' serialization even when left at its zero default.
		''' </summary>
		Private rateTypeField As ReturnedRateType
		
		Private ratedWeightMethodField As RatedWeightMethod
		
		''' <summary>
		''' Paired with ratedWeightMethodField; the method appears in the XML only while
		''' RatedWeightMethodSpecified is True.
		''' </summary>
		Private ratedWeightMethodFieldSpecified As Boolean
		
		Private minimumChargeTypeField As MinimumChargeType
		
		''' <summary>
		''' Same optional pattern as the rated weight method, read and written through
		''' MinimumChargeTypeSpecified.
		''' </summary>
		Private minimumChargeTypeFieldSpecified As Boolean
		
		''' <summary>
		''' The three Weight members are references with no Specified flags, so each is emitted only
		''' when set and stays Nothing after a read that lacked it.
		''' </summary>
		Private billingWeightField As Weight
		
		Private dimWeightField As Weight
		
		Private oversizeWeightField As Weight
		
		''' <summary>
		''' The Money totals below are separate references. Assigning one Money instance to two of
		''' them shares it, so a later change through one property also shows through the other.
		''' </summary>
		Private baseChargeField As Money
		
		Private totalFreightDiscountsField As Money
		
		Private netFreightField As Money
		
		Private totalSurchargesField As Money
		
		Private totalTaxesField As Money
		
		Private netChargeField As Money
		
		Private totalRebatesField As Money
		
		''' <summary>
		''' The three arrays below are flattened like ShippingDocument.Parts: one element per entry
		''' with no wrapper, and Nothing rather than an empty array when none were read.
		''' </summary>
		Private freightDiscountsField() As RateDiscount
		
		Private surchargesField() As Surcharge
		
		Private taxesField() As Tax
		
		''' <summary>
		''' Holds the same VariableHandlingCharges type that ShipmentRateDetail uses for its
		''' shipment-level figures.
		''' </summary>
		Private variableHandlingChargesField As VariableHandlingCharges
		
		Public Property RateType() As ReturnedRateType
			Get
				Return Me.rateTypeField
			End Get
			Set
				Me.rateTypeField = value
			End Set
		End Property
		
		Public Property RatedWeightMethod() As RatedWeightMethod
			Get
				Return Me.ratedWeightMethodField
			End Get
			Set
				Me.ratedWeightMethodField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property RatedWeightMethodSpecified() As Boolean
			Get
				Return Me.ratedWeightMethodFieldSpecified
			End Get
			Set
				Me.ratedWeightMethodFieldSpecified = value
			End Set
		End Property
		
		Public Property MinimumChargeType() As MinimumChargeType
			Get
				Return Me.minimumChargeTypeField
			End Get
			Set
				Me.minimumChargeTypeField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property MinimumChargeTypeSpecified() As Boolean
			Get
				Return Me.minimumChargeTypeFieldSpecified
			End Get
			Set
				Me.minimumChargeTypeFieldSpecified = value
			End Set
		End Property
		
		Public Property BillingWeight() As Weight
			Get
				Return Me.billingWeightField
			End Get
			Set
				Me.billingWeightField = value
			End Set
		End Property
		
		Public Property DimWeight() As Weight
			Get
				Return Me.dimWeightField
			End Get
			Set
				Me.dimWeightField = value
			End Set
		End Property
		
		Public Property OversizeWeight() As Weight
			Get
				Return Me.oversizeWeightField
			End Get
			Set
				Me.oversizeWeightField = value
			End Set
		End Property
		
		Public Property BaseCharge() As Money
			Get
				Return Me.baseChargeField
			End Get
			Set
				Me.baseChargeField = value
			End Set
		End Property
		
		Public Property TotalFreightDiscounts() As Money
			Get
				Return Me.totalFreightDiscountsField
			End Get
			Set
				Me.totalFreightDiscountsField = value
			End Set
		End Property
		
		Public Property NetFreight() As Money
			Get
				Return Me.netFreightField
			End Get
			Set
				Me.netFreightField = value
			End Set
		End Property
		
		Public Property TotalSurcharges() As Money
			Get
				Return Me.totalSurchargesField
			End Get
			Set
				Me.totalSurchargesField = value
			End Set
		End Property
		
		Public Property TotalTaxes() As Money
			Get
				Return Me.totalTaxesField
			End Get
			Set
				Me.totalTaxesField = value
			End Set
		End Property
		
		Public Property NetCharge() As Money
			Get
				Return Me.netChargeField
			End Get
			Set
				Me.netChargeField = value
			End Set
		End Property
		
		Public Property TotalRebates() As Money
			Get
				Return Me.totalRebatesField
			End Get
			Set
				Me.totalRebatesField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute("FreightDiscounts")>  _
		Public Property FreightDiscounts() As RateDiscount()
			Get
				Return Me.freightDiscountsField
			End Get
			Set
				Me.freightDiscountsField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute("Surcharges")>  _
		Public Property Surcharges() As Surcharge()
			Get
				Return Me.surchargesField
			End Get
			Set
				Me.surchargesField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute("Taxes")>  _
		Public Property Taxes() As Tax()
			Get
				Return Me.taxesField
			End Get
			Set
				Me.taxesField = value
			End Set
		End Property
		
		Public Property VariableHandlingCharges() As VariableHandlingCharges
			Get
				Return Me.variableHandlingChargesField
			End Get
			Set
				Me.variableHandlingChargesField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Two Money values held together and reused by PackageRateDetail and ShipmentRateDetail.
	''' Because properties store the reference they are given, one instance assigned to several
	''' owners is shared, not copied.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class VariableHandlingCharges
		
		Private variableHandlingChargeField As Money
		
		Private totalCustomerChargeField As Money
		
		Public Property VariableHandlingCharge() As Money
			Get
				Return Me.variableHandlingChargeField
			End Get
			Set
				Me.variableHandlingChargeField = value
			End Set
		End Property
		
		Public Property TotalCustomerCharge() As Money
			Get
				Return Me.totalCustomerChargeField
			End Get
			Set
				Me.totalCustomerChargeField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Groups a package's rate details under an optional ActualRateType. PackageRateDetails may
	''' hold several entries, each carrying its own RateType, and nothing here links ActualRateType
	''' to any one entry, so picking the matching entry is the caller's job.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class PackageRating
		
		Private actualRateTypeField As ReturnedRateType
		
		''' <summary>
		''' Without this flag the enum's zero value would be indistinguishable from a missing
		''' ActualRateType.
		''' </summary>
		Private actualRateTypeFieldSpecified As Boolean
		
		Private effectiveNetDiscountField As Money
		
		''' <summary>
		''' Flattened into repeated PackageRateDetails elements, and Nothing when none were present.
		''' </summary>
		Private packageRateDetailsField() As PackageRateDetail
		
		Public Property ActualRateType() As ReturnedRateType
			Get
				Return Me.actualRateTypeField
			End Get
			Set
				Me.actualRateTypeField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property ActualRateTypeSpecified() As Boolean
			Get
				Return Me.actualRateTypeFieldSpecified
			End Get
			Set
				Me.actualRateTypeFieldSpecified = value
			End Set
		End Property
		
		Public Property EffectiveNetDiscount() As Money
			Get
				Return Me.effectiveNetDiscountField
			End Get
			Set
				Me.effectiveNetDiscountField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute("PackageRateDetails")>  _
		Public Property PackageRateDetails() As PackageRateDetail()
			Get
				Return Me.packageRateDetailsField
			End Get
			Set
				Me.packageRateDetailsField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Everything kept for one finished package: sequence number, tracking id, oversize class,
	''' rating, barcodes, label, extra documents, a COD return detail and a signature option. Label
	''' and PackageDocuments share the ShippingDocument type, so each one carries its image in the
	''' same part structure.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class CompletedPackageDetail
		
		''' <summary>
		''' positiveInteger text with no numeric check, as in ShippingDocument.CopiesToPrint.
		''' </summary>
		Private sequenceNumberField As String
		
		Private trackingIdField As TrackingId
		
		''' <summary>
		''' Written only when OversizeClassSpecified is True, and its zero default is returned when
		''' the element was absent.
		''' </summary>
		Private oversizeClassField As OversizeClassType
		
		Private oversizeClassFieldSpecified As Boolean
		
		Private packageRatingField As PackageRating
		
		Private barcodesField As PackageBarcodes
		
		''' <summary>
		''' A plain string with no format rules applied; RoutingAstraDetail carries a member of the
		''' same name for routing entries.
		''' </summary>
		Private astraHandlingTextField As String
		
		''' <summary>
		''' A single document, unlike PackageDocuments below, which is a flattened array of the same
		''' type.
		''' </summary>
		Private labelField As ShippingDocument
		
		Private packageDocumentsField() As ShippingDocument
		
		Private codReturnDetailField As CodReturnPackageDetail
		
		''' <summary>
		''' Optional through SignatureOptionSpecified; reading an XML element that lacks it leaves
		''' the zero enum value and the flag False.
		''' </summary>
		Private signatureOptionField As SignatureOptionType
		
		Private signatureOptionFieldSpecified As Boolean
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
		Public Property SequenceNumber() As String
			Get
				Return Me.sequenceNumberField
			End Get
			Set
				Me.sequenceNumberField = value
			End Set
		End Property
		
		Public Property TrackingId() As TrackingId
			Get
				Return Me.trackingIdField
			End Get
			Set
				Me.trackingIdField = value
			End Set
		End Property
		
		Public Property OversizeClass() As OversizeClassType
			Get
				Return Me.oversizeClassField
			End Get
			Set
				Me.oversizeClassField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property OversizeClassSpecified() As Boolean
			Get
				Return Me.oversizeClassFieldSpecified
			End Get
			Set
				Me.oversizeClassFieldSpecified = value
			End Set
		End Property
		
		Public Property PackageRating() As PackageRating
			Get
				Return Me.packageRatingField
			End Get
			Set
				Me.packageRatingField = value
			End Set
		End Property
		
		Public Property Barcodes() As PackageBarcodes
			Get
				Return Me.barcodesField
			End Get
			Set
				Me.barcodesField = value
			End Set
		End Property
		
		Public Property AstraHandlingText() As String
			Get
				Return Me.astraHandlingTextField
			End Get
			Set
				Me.astraHandlingTextField = value
			End Set
		End Property
		
		Public Property Label() As ShippingDocument
			Get
				Return Me.labelField
			End Get
			Set
				Me.labelField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute("PackageDocuments")>  _
		Public Property PackageDocuments() As ShippingDocument()
			Get
				Return Me.packageDocumentsField
			End Get
			Set
				Me.packageDocumentsField = value
			End Set
		End Property
		
		Public Property CodReturnDetail() As CodReturnPackageDetail
			Get
				Return Me.codReturnDetailField
			End Get
			Set
				Me.codReturnDetailField = value
			End Set
		End Property
		
		Public Property SignatureOption() As SignatureOptionType
			Get
				Return Me.signatureOptionField
			End Get
			Set
				Me.signatureOptionField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property SignatureOptionSpecified() As Boolean
			Get
				Return Me.signatureOptionFieldSpecified
			End Get
			Set
				Me.signatureOptionFieldSpecified = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Three independent values per routing entry. RoutingDetail keeps these in a flattened
	''' AstraDetails array, and nothing here ties TrackingId to any package's TrackingId.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class RoutingAstraDetail
		
		Private trackingIdField As TrackingId
		
		Private astraBarcodeField As String
		
		Private astraHandlingTextField As String
		
		Public Property TrackingId() As TrackingId
			Get
				Return Me.trackingIdField
			End Get
			Set
				Me.trackingIdField = value
			End Set
		End Property
		
		Public Property AstraBarcode() As String
			Get
				Return Me.astraBarcodeField
			End Get
			Set
				Me.astraBarcodeField = value
			End Set
		End Property
		
		Public Property AstraHandlingText() As String
			Get
				Return Me.astraHandlingTextField
			End Get
			Set
				Me.astraHandlingTextField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Pairs one ShipmentRoutingDetail with any number of RoutingAstraDetail entries;
	''' CodReturnShipmentDetail reaches the routing data through this type.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class RoutingDetail
		
		Private shipmentRoutingDetailField As ShipmentRoutingDetail
		
		''' <summary>
		''' Flattened into repeated AstraDetails elements, and Nothing when none were read.
		''' </summary>
		Private astraDetailsField() As RoutingAstraDetail
		
		Public Property ShipmentRoutingDetail() As ShipmentRoutingDetail
			Get
				Return Me.shipmentRoutingDetailField
			End Get
			Set
				Me.shipmentRoutingDetailField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute("AstraDetails")>  _
		Public Property AstraDetails() As RoutingAstraDetail()
			Get
				Return Me.astraDetailsField
			End Get
			Set
				Me.astraDetailsField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Routing data held mostly as free-text strings, so no code, length or format is checked here.
	''' The date, day and transit members are optional value types, each with its own Specified
	''' flag.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class ShipmentRoutingDetail
		
		Private productField As String
		
		Private ursaPrefixCodeField As String
		
		Private ursaSuffixCodeField As String
		
		Private originLocationIdField As String
		
		Private originServiceAreaField As String
		
		Private destinationLocationIdField As String
		
		Private destinationServiceAreaField As String
		
		Private destinationLocationStateOrProvinceCodeField As String
		
		''' <summary>
		''' With DataType date only the calendar date is written, and any time-of-day part is
		''' dropped; on read the time comes back as midnight.
		''' </summary>
		Private deliveryDateField As Date
		
		''' <summary>
		''' Must be set True alongside DeliveryDate or the date is not written. After a read, False
		''' means the DeliveryDate value is only Date's default.
		''' </summary>
		Private deliveryDateFieldSpecified As Boolean
		
		''' <summary>
		''' Written only when deliveryDayFieldSpecified is True.
		''' </summary>
		Private deliveryDayField As DayOfWeekType
		
		Private deliveryDayFieldSpecified As Boolean
		
		''' <summary>
		''' Treated like deliveryDateField: the time part is discarded and presence is tracked by
		''' commitDateFieldSpecified.
		''' </summary>
		Private commitDateField As Date
		
		Private commitDateFieldSpecified As Boolean
		
		''' <summary>
		''' Optional through commitDayFieldSpecified, read independently of commitDateField; nothing
		''' checks that the day matches the date.
		''' </summary>
		Private commitDayField As DayOfWeekType
		
		Private commitDayFieldSpecified As Boolean
		
		''' <summary>
		''' Present only when transitTimeFieldSpecified is True; nothing derives it from the commit
		''' or delivery dates.
		''' </summary>
		Private transitTimeField As TransitTimeType
		
		Private transitTimeFieldSpecified As Boolean
		
		Private astraPlannedServiceLevelField As String
		
		Private astraDescriptionField As String
		
		''' <summary>
		''' The postal, state, country and airport codes are unvalidated strings copied as given.
		''' </summary>
		Private postalCodeField As String
		
		Private stateOrProvinceCodeField As String
		
		Private countryCodeField As String
		
		Private airportIdField As String
		
		Public Property Product() As String
			Get
				Return Me.productField
			End Get
			Set
				Me.productField = value
			End Set
		End Property
		
		Public Property UrsaPrefixCode() As String
			Get
				Return Me.ursaPrefixCodeField
			End Get
			Set
				Me.ursaPrefixCodeField = value
			End Set
		End Property
		
		Public Property UrsaSuffixCode() As String
			Get
				Return Me.ursaSuffixCodeField
			End Get
			Set
				Me.ursaSuffixCodeField = value
			End Set
		End Property
		
		Public Property OriginLocationId() As String
			Get
				Return Me.originLocationIdField
			End Get
			Set
				Me.originLocationIdField = value
			End Set
		End Property
		
		Public Property OriginServiceArea() As String
			Get
				Return Me.originServiceAreaField
			End Get
			Set
				Me.originServiceAreaField = value
			End Set
		End Property
		
		Public Property DestinationLocationId() As String
			Get
				Return Me.destinationLocationIdField
			End Get
			Set
				Me.destinationLocationIdField = value
			End Set
		End Property
		
		Public Property DestinationServiceArea() As String
			Get
				Return Me.destinationServiceAreaField
			End Get
			Set
				Me.destinationServiceAreaField = value
			End Set
		End Property
		
		Public Property DestinationLocationStateOrProvinceCode() As String
			Get
				Return Me.destinationLocationStateOrProvinceCodeField
			End Get
			Set
				Me.destinationLocationStateOrProvinceCodeField = value
			End Set
		End Property
		
		''' <summary>
		''' The date-only mapping means a DateTime assigned with a time of day does not round-trip
		''' unchanged: the time is lost on write.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property DeliveryDate() As Date
			Get
				Return Me.deliveryDateField
			End Get
			Set
				Me.deliveryDateField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property DeliveryDateSpecified() As Boolean
			Get
				Return Me.deliveryDateFieldSpecified
			End Get
			Set
				Me.deliveryDateFieldSpecified = value
			End Set
		End Property
		
		Public Property DeliveryDay() As DayOfWeekType
			Get
				Return Me.deliveryDayField
			End Get
			Set
				Me.deliveryDayField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property DeliveryDaySpecified() As Boolean
			Get
				Return Me.deliveryDayFieldSpecified
			End Get
			Set
				Me.deliveryDayFieldSpecified = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
		Public Property CommitDate() As Date
			Get
				Return Me.commitDateField
			End Get
			Set
				Me.commitDateField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property CommitDateSpecified() As Boolean
			Get
				Return Me.commitDateFieldSpecified
			End Get
			Set
				Me.commitDateFieldSpecified = value
			End Set
		End Property
		
		Public Property CommitDay() As DayOfWeekType
			Get
				Return Me.commitDayField
			End Get
			Set
				Me.commitDayField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property CommitDaySpecified() As Boolean
			Get
				Return Me.commitDayFieldSpecified
			End Get
			Set
				Me.commitDayFieldSpecified = value
			End Set
		End Property
		
		Public Property TransitTime() As TransitTimeType
			Get
				Return Me.transitTimeField
			End Get
			Set
				Me.transitTimeField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property TransitTimeSpecified() As Boolean
			Get
				Return Me.transitTimeFieldSpecified
			End Get
			Set
				Me.transitTimeFieldSpecified = value
			End Set
		End Property
		
		Public Property AstraPlannedServiceLevel() As String
			Get
				Return Me.astraPlannedServiceLevelField
			End Get
			Set
				Me.astraPlannedServiceLevelField = value
			End Set
		End Property
		
		Public Property AstraDescription() As String
			Get
				Return Me.astraDescriptionField
			End Get
			Set
				Me.astraDescriptionField = value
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
		
		Public Property StateOrProvinceCode() As String
			Get
				Return Me.stateOrProvinceCodeField
			End Get
			Set
				Me.stateOrProvinceCodeField = value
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
		
		Public Property AirportId() As String
			Get
				Return Me.airportIdField
			End Get
			Set
				Me.airportIdField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Data for a COD return. Every member is a reference type, so absence is simply Nothing and no
	''' Specified flags are needed. Routing comes through CodRoutingDetail, and the label reuses
	''' ShippingDocument with its image parts.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class CodReturnShipmentDetail
		
		Private collectionAmountField As Money
		
		Private handlingField As String
		
		Private serviceTypeDescriptionField As String
		
		Private packagingDescriptionField As String
		
		Private securedDescriptionField As String
		
		''' <summary>
		''' Remitter and CodRecipient share the Party type; one Party assigned to both would be a
		''' single shared instance.
		''' </summary>
		Private remitterField As Party
		
		Private codRecipientField As Party
		
		Private codRoutingDetailField As RoutingDetail
		
		Private barcodesField As PackageBarcodes
		
		''' <summary>
		''' The same ShippingDocument shape as a package label, so the same code that reads a
		''' package label's parts can read this one.
		''' </summary>
		Private labelField As ShippingDocument
		
		Public Property CollectionAmount() As Money
			Get
				Return Me.collectionAmountField
			End Get
			Set
				Me.collectionAmountField = value
			End Set
		End Property
		
		Public Property Handling() As String
			Get
				Return Me.handlingField
			End Get
			Set
				Me.handlingField = value
			End Set
		End Property
		
		Public Property ServiceTypeDescription() As String
			Get
				Return Me.serviceTypeDescriptionField
			End Get
			Set
				Me.serviceTypeDescriptionField = value
			End Set
		End Property
		
		Public Property PackagingDescription() As String
			Get
				Return Me.packagingDescriptionField
			End Get
			Set
				Me.packagingDescriptionField = value
			End Set
		End Property
		
		Public Property SecuredDescription() As String
			Get
				Return Me.securedDescriptionField
			End Get
			Set
				Me.securedDescriptionField = value
			End Set
		End Property
		
		Public Property Remitter() As Party
			Get
				Return Me.remitterField
			End Get
			Set
				Me.remitterField = value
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
		
		Public Property CodRoutingDetail() As RoutingDetail
			Get
				Return Me.codRoutingDetailField
			End Get
			Set
				Me.codRoutingDetailField = value
			End Set
		End Property
		
		Public Property Barcodes() As PackageBarcodes
			Get
				Return Me.barcodesField
			End Get
			Set
				Me.barcodesField = value
			End Set
		End Property
		
		Public Property Label() As ShippingDocument
			Get
				Return Me.labelField
			End Get
			Set
				Me.labelField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' A conversion between two currencies named as plain strings with no code check. Nothing in
	''' these classes applies Rate to any Money value; it is only carried.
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
		''' Decimal defaults to 0, so a missing rate reads as 0. Check RateSpecified before dividing
		''' or multiplying by it.
		''' </summary>
		Private rateField As Decimal
		
		Private rateFieldSpecified As Boolean
		
		Public Property FromCurrency() As String
			Get
				Return Me.fromCurrencyField
			End Get
			Set
				Me.fromCurrencyField = value
			End Set
		End Property
		
		Public Property IntoCurrency() As String
			Get
				Return Me.intoCurrencyField
			End Get
			Set
				Me.intoCurrencyField = value
			End Set
		End Property
		
		Public Property Rate() As Decimal
			Get
				Return Me.rateField
			End Get
			Set
				Me.rateField = value
			End Set
		End Property
		
		''' <summary>
		''' With Rate = 1.25 and this flag True, the Rate element is written; with the flag False it
		''' is omitted whatever Rate holds.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property RateSpecified() As Boolean
			Get
				Return Me.rateFieldSpecified
			End Get
			Set
				Me.rateFieldSpecified = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Shipment-wide counterpart of PackageRateDetail. Its totals are stored as given and are not
	''' summed from any package's details, so the two levels can disagree without anything here
	''' noticing.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class ShipmentRateDetail
		
		Private rateTypeField As ReturnedRateType
		
		Private rateScaleField As String
		
		Private rateZoneField As String
		
		''' <summary>
		''' Flattened into repeated PricingCode elements; if the enum values repeat, the duplicates
		''' are kept as read.
		''' </summary>
		Private pricingCodeField() As PricingCodeType
		
		Private currencyExchangeRateField As CurrencyExchangeRate
		
		''' <summary>
		''' Also flattened into repeated elements, and Nothing when none were read.
		''' </summary>
		Private specialRatingAppliedField() As SpecialRatingAppliedType
		
		''' <summary>
		''' DimDivisor is nonNegativeInteger text, which the schema type allows to be "0". A caller
		''' that parses it and divides must guard against zero and non-numeric text, since nothing
		''' here checks it.
		''' </summary>
		Private dimDivisorField As String
		
		''' <summary>
		''' Optional through fuelSurchargePercentFieldSpecified; 0 with the flag False means no
		''' value was sent.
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
		''' Two separate VariableHandlingCharges references; nothing here relates the per-rate value
		''' to the total.
		''' </summary>
		Private variableHandlingChargesField As VariableHandlingCharges
		
		Private totalVariableHandlingChargesField As VariableHandlingCharges
		
		Public Property RateType() As ReturnedRateType
			Get
				Return Me.rateTypeField
			End Get
			Set
				Me.rateTypeField = value
			End Set
		End Property
		
		Public Property RateScale() As String
			Get
				Return Me.rateScaleField
			End Get
			Set
				Me.rateScaleField = value
			End Set
		End Property
		
		Public Property RateZone() As String
			Get
				Return Me.rateZoneField
			End Get
			Set
				Me.rateZoneField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute("PricingCode")>  _
		Public Property PricingCode() As PricingCodeType()
			Get
				Return Me.pricingCodeField
			End Get
			Set
				Me.pricingCodeField = value
			End Set
		End Property
		
		Public Property CurrencyExchangeRate() As CurrencyExchangeRate
			Get
				Return Me.currencyExchangeRateField
			End Get
			Set
				Me.currencyExchangeRateField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute("SpecialRatingApplied")>  _
		Public Property SpecialRatingApplied() As SpecialRatingAppliedType()
			Get
				Return Me.specialRatingAppliedField
			End Get
			Set
				Me.specialRatingAppliedField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
		Public Property DimDivisor() As String
			Get
				Return Me.dimDivisorField
			End Get
			Set
				Me.dimDivisorField = value
			End Set
		End Property
		
		Public Property FuelSurchargePercent() As Decimal
			Get
				Return Me.fuelSurchargePercentField
			End Get
			Set
				Me.fuelSurchargePercentField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property FuelSurchargePercentSpecified() As Boolean
			Get
				Return Me.fuelSurchargePercentFieldSpecified
			End Get
			Set
				Me.fuelSurchargePercentFieldSpecified = value
			End Set
		End Property
		
		Public Property TotalBillingWeight() As Weight
			Get
				Return Me.totalBillingWeightField
			End Get
			Set
				Me.totalBillingWeightField = value
			End Set
		End Property
		
		Public Property TotalDimWeight() As Weight
			Get
				Return Me.totalDimWeightField
			End Get
			Set
				Me.totalDimWeightField = value
			End Set
		End Property
		
		Public Property TotalBaseCharge() As Money
			Get
				Return Me.totalBaseChargeField
			End Get
			Set
				Me.totalBaseChargeField = value
			End Set
		End Property
		
		Public Property TotalFreightDiscounts() As Money
			Get
				Return Me.totalFreightDiscountsField
			End Get
			Set
				Me.totalFreightDiscountsField = value
			End Set
		End Property
		
		Public Property TotalNetFreight() As Money
			Get
				Return Me.totalNetFreightField
			End Get
			Set
				Me.totalNetFreightField = value
			End Set
		End Property
		
		Public Property TotalSurcharges() As Money
			Get
				Return Me.totalSurchargesField
			End Get
			Set
				Me.totalSurchargesField = value
			End Set
		End Property
		
		Public Property TotalTaxes() As Money
			Get
				Return Me.totalTaxesField
			End Get
			Set
				Me.totalTaxesField = value
			End Set
		End Property
		
		Public Property TotalNetCharge() As Money
			Get
				Return Me.totalNetChargeField
			End Get
			Set
				Me.totalNetChargeField = value
			End Set
		End Property
		
		Public Property TotalRebates() As Money
			Get
				Return Me.totalRebatesField
			End Get
			Set
				Me.totalRebatesField = value
			End Set
		End Property
		
		Public Property VariableHandlingCharges() As VariableHandlingCharges
			Get
				Return Me.variableHandlingChargesField
			End Get
			Set
				Me.variableHandlingChargesField = value
			End Set
		End Property
		
		Public Property TotalVariableHandlingCharges() As VariableHandlingCharges
			Get
				Return Me.totalVariableHandlingChargesField
			End Get
			Set
				Me.totalVariableHandlingChargesField = value
			End Set
		End Property
	End Class
	
	''' <summary>
	''' Top of the shipment rating tree, shaped like PackageRating: an optional ActualRateType, an
	''' effective net discount and a flattened array of ShipmentRateDetail.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
	Public Class ShipmentRating
		
		Private actualRateTypeField As ReturnedRateType
		
		''' <summary>
		''' Keep in step with ActualRateType; with this flag False the rate type is left out of the
		''' XML.
		''' </summary>
		Private actualRateTypeFieldSpecified As Boolean
		
		Private effectiveNetDiscountField As Money
		
		''' <summary>
		''' One entry per rate view, each with its own RateType; nothing here marks which entry
		''' matches ActualRateType.
		''' </summary>
		Private shipmentRateDetailsField() As ShipmentRateDetail
		
		Public Property ActualRateType() As ReturnedRateType
			Get
				Return Me.actualRateTypeField
			End Get
			Set
				Me.actualRateTypeField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlIgnoreAttribute()>  _
		Public Property ActualRateTypeSpecified() As Boolean
			Get
				Return Me.actualRateTypeFieldSpecified
			End Get
			Set
				Me.actualRateTypeFieldSpecified = value
			End Set
		End Property
		
		Public Property EffectiveNetDiscount() As Money
			Get
				Return Me.effectiveNetDiscountField
			End Get
			Set
				Me.effectiveNetDiscountField = value
			End Set
		End Property
		
		<System.Xml.Serialization.XmlElementAttribute("ShipmentRateDetails")>  _
		Public Property ShipmentRateDetails() As ShipmentRateDetail()
			Get
				Return Me.shipmentRateDetailsField
			End Get
			Set
				Me.shipmentRateDetailsField = value
			End Set
		End Property
	End Class
End Namespace
