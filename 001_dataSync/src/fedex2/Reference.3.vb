' Defines the data classes that XmlSerializer reads and writes as the XML elements of a shipping
' web service. They cover custom label layouts, shipping-document requests, requested packages
' with their special services, a shipment reply, a delete-shipment request and
' CodReturnPackageDetail. Each class holds private fields behind get/set properties with no logic
' of its own, so all behaviour comes from the serializer attributes. Objects nest into trees, such
' as RequestedPackage to PackageSpecialServicesRequested to DangerousGoodsDetail to
' HazMatCertificateData, and the serializer walks them top down. A reference left as Nothing drops
' its element, and a value-typed member paired with an XmlIgnore'd Specified flag is only written
' when that flag is True.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace fedex2
    
    ''' <summary>
    ''' Groups free text and printer graphics to be placed on a custom label. SerializableAttribute
    ''' also lets the runtime formatters copy the private fields. DebuggerStepThrough makes the
    ''' debugger step over these accessors instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CustomLabelDetail
        
        Private textEntriesField() As CustomLabelTextEntry
        
        Private graphicEntriesField() As CustomLabelGraphicEntry
        
        ''' <summary>
        ''' A named XmlElement on an array makes each item its own TextEntries element directly
        ''' under this one, with no wrapper. Both Nothing and an empty array produce zero
        ''' TextEntries elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TextEntries")>  _
        Public Property TextEntries() As CustomLabelTextEntry()
            Get
                Return Me.textEntriesField
            End Get
            Set
                Me.textEntriesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written the same flat way as TextEntries, one GraphicEntries element per item. Each item
        ''' brings its own Position, so entries never share coordinates unless the caller gives them
        ''' the same CustomLabelPosition object.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("GraphicEntries")>  _
        Public Property GraphicEntries() As CustomLabelGraphicEntry()
            Get
                Return Me.graphicEntriesField
            End Get
            Set
                Me.graphicEntriesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One piece of label text placed at a Position. Format and ThermalFontId are plain strings
    ''' passed through as given, and this class checks neither.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CustomLabelTextEntry
        
        ''' <summary>
        ''' Uses the same CustomLabelPosition type as CustomLabelGraphicEntry, so a change to that
        ''' type changes how both entry kinds place their content.
        ''' </summary>
        Private positionField As CustomLabelPosition
        
        Private formatField As String
        
        Private thermalFontIdField As String
        
        Public Property Position() As CustomLabelPosition
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
            End Set
        End Property
        
        Public Property Format() As String
            Get
                Return Me.formatField
            End Get
            Set
                Me.formatField = value
            End Set
        End Property
        
        Public Property ThermalFontId() As String
            Get
                Return Me.thermalFontIdField
            End Get
            Set
                Me.thermalFontIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Coordinates are held as String but declared to the serializer as XSD nonNegativeInteger. The
    ''' caller must supply whole-number digit text such as "0" or "120". The property itself accepts
    ''' any text, so keeping values in that range is up to the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CustomLabelPosition
        
        Private xField As String
        
        Private yField As String
        
        ''' <summary>
        ''' DataType only labels the XSD type. The value travels as the exact string stored, so X =
        ''' "0" fits nonNegativeInteger, while "-5" or "1.5" would not fit the declared type even
        ''' though the setter takes them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property X() As String
            Get
                Return Me.xField
            End Get
            Set
                Me.xField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Y() As String
            Get
                Return Me.yField
            End Get
            Set
                Me.yField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Places a graphic at a Position by referring to it through the PrinterGraphicId string.
    ''' Unlike PackageBarcodes, the class carries no image bytes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CustomLabelGraphicEntry
        
        Private positionField As CustomLabelPosition
        
        Private printerGraphicIdField As String
        
        Public Property Position() As CustomLabelPosition
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
            End Set
        End Property
        
        Public Property PrinterGraphicId() As String
            Get
                Return Me.printerGraphicIdField
            End Get
            Set
                Me.printerGraphicIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One zone entry of a configurable label. ZoneNumber selects the zone, and Header, DataField
    ''' and LiteralValue are free strings. Nothing here stops DataField and LiteralValue from both
    ''' being set, so the caller decides which to fill.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ConfigurableLabelReferenceEntry
        
        Private zoneNumberField As String
        
        Private headerField As String
        
        Private dataFieldField As String
        
        Private literalValueField As String
        
        ''' <summary>
        ''' XSD positiveInteger starts at 1, unlike the nonNegativeInteger coordinates that allow 0.
        ''' "1" is the lowest zone number that fits, and "0" falls outside the declared type even
        ''' though the String setter accepts it.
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
    End Class
    
    ''' <summary>
    ''' Requests shipping documents. ShippingDocumentTypes names the document type, and each of the
    ''' three detail objects carries its own ShippingDocumentFormat. Any detail left as Nothing is
    ''' simply omitted from the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShippingDocumentSpecification
        
        ''' <summary>
        ''' Despite the plural name, this holds one RequestedShippingDocumentType value, not an
        ''' array.
        ''' </summary>
        Private shippingDocumentTypesField As RequestedShippingDocumentType
        
        ''' <summary>
        ''' Starts False, so the enum above is left out of the XML until this flag is set, even
        ''' after a value has been assigned.
        ''' </summary>
        Private shippingDocumentTypesFieldSpecified As Boolean
        
        Private naftaCertificateOfOriginDetailField As NaftaCertificateOfOriginDetail
        
        Private commercialInvoiceDetailField As CommercialInvoiceDetail
        
        Private generalAgencyAgreementDetailField As GeneralAgencyAgreementDetail
        
        ''' <summary>
        ''' The setter does not touch ShippingDocumentTypesSpecified. A caller must assign the type
        ''' and then set ShippingDocumentTypesSpecified = True, or the element is skipped.
        ''' </summary>
        Public Property ShippingDocumentTypes() As RequestedShippingDocumentType
            Get
                Return Me.shippingDocumentTypesField
            End Get
            Set
                Me.shippingDocumentTypesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer looks for a public Boolean named after a member plus "Specified" to decide
        ''' whether to write that member. On reading, it sets the flag True when the element is
        ''' present. XmlIgnore keeps the flag itself out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ShippingDocumentTypesSpecified() As Boolean
            Get
                Return Me.shippingDocumentTypesFieldSpecified
            End Get
            Set
                Me.shippingDocumentTypesFieldSpecified = value
            End Set
        End Property
        
        Public Property NaftaCertificateOfOriginDetail() As NaftaCertificateOfOriginDetail
            Get
                Return Me.naftaCertificateOfOriginDetailField
            End Get
            Set
                Me.naftaCertificateOfOriginDetailField = value
            End Set
        End Property
        
        Public Property CommercialInvoiceDetail() As CommercialInvoiceDetail
            Get
                Return Me.commercialInvoiceDetailField
            End Get
            Set
                Me.commercialInvoiceDetailField = value
            End Set
        End Property
        
        Public Property GeneralAgencyAgreementDetail() As GeneralAgencyAgreementDetail
            Get
                Return Me.generalAgencyAgreementDetailField
            End Get
            Set
                Me.generalAgencyAgreementDetailField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Options for the Nafta certificate of origin: output Format, a BlanketPeriod, importer and
    ''' producer choices, the producer list and a SignatureContact. Only the two enum members need
    ''' Specified flags; the other members are omitted by leaving them Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class NaftaCertificateOfOriginDetail
        
        Private formatField As ShippingDocumentFormat
        
        Private blanketPeriodField As DateRange
        
        Private importerSpecificationField As NaftaImportSpecificationType
        
        ''' <summary>
        ''' False by default, which keeps ImporterSpecification out of the XML until it is set True.
        ''' </summary>
        Private importerSpecificationFieldSpecified As Boolean
        
        Private signatureContactField As Contact
        
        Private producerSpecificationField As NaftaProducerSpecificationType
        
        Private producerSpecificationFieldSpecified As Boolean
        
        Private producersField() As NaftaProducer
        
        Public Property Format() As ShippingDocumentFormat
            Get
                Return Me.formatField
            End Get
            Set
                Me.formatField = value
            End Set
        End Property
        
        Public Property BlanketPeriod() As DateRange
            Get
                Return Me.blanketPeriodField
            End Get
            Set
                Me.blanketPeriodField = value
            End Set
        End Property
        
        ''' <summary>
        ''' An enum cannot be Nothing, so its first value and "not set" look the same in memory.
        ''' ImporterSpecificationSpecified is what tells the serializer whether to send it.
        ''' </summary>
        Public Property ImporterSpecification() As NaftaImportSpecificationType
            Get
                Return Me.importerSpecificationField
            End Get
            Set
                Me.importerSpecificationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set this True whenever ImporterSpecification should be sent. After reading, a True value
        ''' shows the element was present in the incoming XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ImporterSpecificationSpecified() As Boolean
            Get
                Return Me.importerSpecificationFieldSpecified
            End Get
            Set
                Me.importerSpecificationFieldSpecified = value
            End Set
        End Property
        
        Public Property SignatureContact() As Contact
            Get
                Return Me.signatureContactField
            End Get
            Set
                Me.signatureContactField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gated by ProducerSpecificationSpecified in the same way as ImporterSpecification.
        ''' Setting the enum alone sends nothing.
        ''' </summary>
        Public Property ProducerSpecification() As NaftaProducerSpecificationType
            Get
                Return Me.producerSpecificationField
            End Get
            Set
                Me.producerSpecificationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Default False. Set it to True to write ProducerSpecification, including when that value
        ''' is the enum's first member.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ProducerSpecificationSpecified() As Boolean
            Get
                Return Me.producerSpecificationFieldSpecified
            End Get
            Set
                Me.producerSpecificationFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each NaftaProducer becomes its own Producers element at this level, with no wrapper.
        ''' Nothing or an empty array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Producers")>  _
        Public Property Producers() As NaftaProducer()
            Get
                Return Me.producersField
            End Get
            Set
                Me.producersField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Output settings shared by NaftaCertificateOfOriginDetail, CommercialInvoiceDetail and
    ''' GeneralAgencyAgreementDetail, so a change to this class affects all three documents. All
    ''' three members are value types, and each is paired with a Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShippingDocumentFormat
        
        Private imageTypeField As ShippingDocumentImageType
        
        Private imageTypeFieldSpecified As Boolean
        
        Private stockTypeField As ShippingDocumentStockType
        
        Private stockTypeFieldSpecified As Boolean
        
        Private provideInstructionsField As Boolean
        
        Private provideInstructionsFieldSpecified As Boolean
        
        ''' <summary>
        ''' Written only when ImageTypeSpecified is True. Assigning ImageType alone leaves the
        ''' element out.
        ''' </summary>
        Public Property ImageType() As ShippingDocumentImageType
            Get
                Return Me.imageTypeField
            End Get
            Set
                Me.imageTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Default False. Reading XML that contains ImageType sets it True.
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
        
        ''' <summary>
        ''' Same gating as ImageType, through StockTypeSpecified.
        ''' </summary>
        Public Property StockType() As ShippingDocumentStockType
            Get
                Return Me.stockTypeField
            End Get
            Set
                Me.stockTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be True for StockType to appear in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StockTypeSpecified() As Boolean
            Get
                Return Me.stockTypeFieldSpecified
            End Get
            Set
                Me.stockTypeFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' For a Boolean the flag matters most. With ProvideInstructionsSpecified False the element
        ''' is absent, which differs from sending False. To send an explicit False, leave this False
        ''' and set the flag True.
        ''' </summary>
        Public Property ProvideInstructions() As Boolean
            Get
                Return Me.provideInstructionsField
            End Get
            Set
                Me.provideInstructionsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Decides whether ProvideInstructions is written at all, whatever its True or False value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ProvideInstructionsSpecified() As Boolean
            Get
                Return Me.provideInstructionsFieldSpecified
            End Get
            Set
                Me.provideInstructionsFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs an Id string with a Party describing the producer. The class does not check that Id
    ''' values are unique within a Producers array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class NaftaProducer
        
        Private idField As String
        
        Private producerField As Party
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Producer() As Party
            Get
                Return Me.producerField
            End Get
            Set
                Me.producerField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries only a Format. Leaving this object as Nothing on ShippingDocumentSpecification omits
    ''' the whole commercial invoice element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CommercialInvoiceDetail
        
        Private formatField As ShippingDocumentFormat
        
        Public Property Format() As ShippingDocumentFormat
            Get
                Return Me.formatField
            End Get
            Set
                Me.formatField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same single-member shape as CommercialInvoiceDetail, holding only the Format to use
    ''' for this document.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class GeneralAgencyAgreementDetail
        
        Private formatField As ShippingDocumentFormat
        
        Public Property Format() As ShippingDocumentFormat
            Get
                Return Me.formatField
            End Get
            Set
                Me.formatField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One package in a shipment request: its SequenceNumber, handling charge detail, insured
    ''' value, weight, size, email item text, customer references, special services and content
    ''' lines. It has no Specified flags, and its String and array members are omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class RequestedPackage
        
        Private sequenceNumberField As String
        
        Private variableHandlingChargeDetailField As VariableHandlingChargeDetail
        
        Private insuredValueField As Money
        
        Private weightField As Weight
        
        Private dimensionsField As Dimensions
        
        Private emailLabelItemDescriptionField As String
        
        Private customerReferencesField() As CustomerReference
        
        Private specialServicesRequestedField As PackageSpecialServicesRequested
        
        Private contentRecordsField() As ContentRecord
        
        ''' <summary>
        ''' XSD positiveInteger text, so valid values start at "1", e.g. "1", "2", "3". The String
        ''' setter does not parse the value or check its range.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property SequenceNumber() As String
            Get
                Return Me.sequenceNumberField
            End Get
            Set
                Me.sequenceNumberField = value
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
        
        Public Property InsuredValue() As Money
            Get
                Return Me.insuredValueField
            End Get
            Set
                Me.insuredValueField = value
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
        
        Public Property Dimensions() As Dimensions
            Get
                Return Me.dimensionsField
            End Get
            Set
                Me.dimensionsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A plain string sent as given. When it is Nothing, the element is left out.
        ''' </summary>
        Public Property EmailLabelItemDescription() As String
            Get
                Return Me.emailLabelItemDescriptionField
            End Get
            Set
                Me.emailLabelItemDescriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as repeated CustomerReferences elements, one per CustomerReference. Each item
        ''' pairs a CustomerReferenceType with a Value string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CustomerReferences")>  _
        Public Property CustomerReferences() As CustomerReference()
            Get
                Return Me.customerReferencesField
            End Get
            Set
                Me.customerReferencesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Holds the package-level special services. Nothing omits the whole element, and with it
        ''' every service detail beneath it.
        ''' </summary>
        Public Property SpecialServicesRequested() As PackageSpecialServicesRequested
            Get
                Return Me.specialServicesRequestedField
            End Get
            Set
                Me.specialServicesRequestedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' One ContentRecords element per ContentRecord, written flat at this level like
        ''' CustomerReferences.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ContentRecords")>  _
        Public Property ContentRecords() As ContentRecord()
            Get
                Return Me.contentRecordsField
            End Get
            Set
                Me.contentRecordsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Package size. Length, Width and Height are whole-number strings typed as XSD
    ''' nonNegativeInteger, so a size such as "10.5" does not fit the declared type and must be made
    ''' whole by the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class Dimensions
        
        Private lengthField As String
        
        Private widthField As String
        
        Private heightField As String
        
        ''' <summary>
        ''' Units has no Specified flag, so the serializer always writes it. If it is never
        ''' assigned, it goes out as LinearUnits' default value rather than being omitted.
        ''' </summary>
        Private unitsField As LinearUnits
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Length() As String
            Get
                Return Me.lengthField
            End Get
            Set
                Me.lengthField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Width() As String
            Get
                Return Me.widthField
            End Get
            Set
                Me.widthField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Height() As String
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
            End Set
        End Property
        
        Public Property Units() As LinearUnits
            Get
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One customer reference. CustomerReferenceType has no Specified flag and is always written,
    ''' while Value is omitted only when it is Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CustomerReference
        
        Private customerReferenceTypeField As CustomerReferenceType
        
        Private valueField As String
        
        Public Property CustomerReferenceType() As CustomerReferenceType
            Get
                Return Me.customerReferenceTypeField
            End Get
            Set
                Me.customerReferenceTypeField = value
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
    ''' Lists the package's special services in SpecialServiceTypes and holds optional detail
    ''' objects for some of them. The class does not link a detail object to a matching entry in
    ''' SpecialServiceTypes, so the caller keeps the two consistent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class PackageSpecialServicesRequested
        
        Private specialServiceTypesField() As PackageSpecialServiceType
        
        Private codCollectionAmountField As Money
        
        Private dangerousGoodsDetailField As DangerousGoodsDetail
        
        Private dryIceWeightField As Weight
        
        Private signatureOptionDetailField As SignatureOptionDetail
        
        Private priorityAlertDetailField() As String
        
        ''' <summary>
        ''' Unlike the single enum on ShippingDocumentSpecification, this is an array of enum values
        ''' written as repeated SpecialServiceTypes elements. No Specified flag is needed, because
        ''' Nothing or an empty array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SpecialServiceTypes")>  _
        Public Property SpecialServiceTypes() As PackageSpecialServiceType()
            Get
                Return Me.specialServiceTypesField
            End Get
            Set
                Me.specialServiceTypesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Amount to collect, omitted when Nothing. The class ties it to no particular entry in
        ''' SpecialServiceTypes.
        ''' </summary>
        Public Property CodCollectionAmount() As Money
            Get
                Return Me.codCollectionAmountField
            End Get
            Set
                Me.codCollectionAmountField = value
            End Set
        End Property
        
        Public Property DangerousGoodsDetail() As DangerousGoodsDetail
            Get
                Return Me.dangerousGoodsDetailField
            End Get
            Set
                Me.dangerousGoodsDetailField = value
            End Set
        End Property
        
        Public Property DryIceWeight() As Weight
            Get
                Return Me.dryIceWeightField
            End Get
            Set
                Me.dryIceWeightField = value
            End Set
        End Property
        
        Public Property SignatureOptionDetail() As SignatureOptionDetail
            Get
                Return Me.signatureOptionDetailField
            End Get
            Set
                Me.signatureOptionDetailField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlArrayItem keeps a wrapper, unlike XmlElement on the other arrays. The array becomes
        ''' one PriorityAlertDetail element with a Content child per string, so {"A","B"} gives two
        ''' Content elements inside one wrapper. IsNullable False stops Nothing entries being
        ''' written as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Content", IsNullable:=false)>  _
        Public Property PriorityAlertDetail() As String()
            Get
                Return Me.priorityAlertDetailField
            End Get
            Set
                Me.priorityAlertDetailField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Dangerous-goods options for a package. The two value-typed members are gated by Specified
    ''' flags, and HazMatCertificateData is omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class DangerousGoodsDetail
        
        ''' <summary>
        ''' Written only when accessibilityFieldSpecified is True.
        ''' </summary>
        Private accessibilityField As DangerousGoodsAccessibilityType
        
        Private accessibilityFieldSpecified As Boolean
        
        ''' <summary>
        ''' Has the same three states as ProvideInstructions. It can be absent (Specified False),
        ''' sent as False, or sent as True.
        ''' </summary>
        Private cargoAircraftOnlyField As Boolean
        
        Private cargoAircraftOnlyFieldSpecified As Boolean
        
        Private hazMatCertificateDataField As HazMatCertificateData
        
        Public Property Accessibility() As DangerousGoodsAccessibilityType
            Get
                Return Me.accessibilityField
            End Get
            Set
                Me.accessibilityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AccessibilitySpecified() As Boolean
            Get
                Return Me.accessibilityFieldSpecified
            End Get
            Set
                Me.accessibilityFieldSpecified = value
            End Set
        End Property
        
        Public Property CargoAircraftOnly() As Boolean
            Get
                Return Me.cargoAircraftOnlyField
            End Get
            Set
                Me.cargoAircraftOnlyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set True to send CargoAircraftOnly, including an explicit False. It is left False to
        ''' omit the element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CargoAircraftOnlySpecified() As Boolean
            Get
                Return Me.cargoAircraftOnlyFieldSpecified
            End Get
            Set
                Me.cargoAircraftOnlyFieldSpecified = value
            End Set
        End Property
        
        Public Property HazMatCertificateData() As HazMatCertificateData
            Get
                Return Me.hazMatCertificateDataField
            End Get
            Set
                Me.hazMatCertificateDataField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Certificate data for the dangerous goods. Apart from Quantity, every member is a String or a
    ''' String array and is sent exactly as given, with no format check here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class HazMatCertificateData
        
        Private dotProperShippingNameField() As String
        
        Private dotHazardClassOrDivisionField As String
        
        Private dotIdNumberField As String
        
        Private dotLabelTypeField As String
        
        Private packingGroupField As String
        
        Private quantityField As Decimal
        
        Private quantityFieldSpecified As Boolean
        
        Private unitsField As String
        
        Private twentyFourHourEmergencyResponseContactNumberField As String
        
        Private twentyFourHourEmergencyResponseContactNameField As String
        
        ''' <summary>
        ''' Each string becomes its own DotProperShippingName element, so a name split into two
        ''' strings gives two sibling elements in that order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DotProperShippingName")>  _
        Public Property DotProperShippingName() As String()
            Get
                Return Me.dotProperShippingNameField
            End Get
            Set
                Me.dotProperShippingNameField = value
            End Set
        End Property
        
        Public Property DotHazardClassOrDivision() As String
            Get
                Return Me.dotHazardClassOrDivisionField
            End Get
            Set
                Me.dotHazardClassOrDivisionField = value
            End Set
        End Property
        
        Public Property DotIdNumber() As String
            Get
                Return Me.dotIdNumberField
            End Get
            Set
                Me.dotIdNumberField = value
            End Set
        End Property
        
        Public Property DotLabelType() As String
            Get
                Return Me.dotLabelTypeField
            End Get
            Set
                Me.dotLabelTypeField = value
            End Set
        End Property
        
        Public Property PackingGroup() As String
            Get
                Return Me.packingGroupField
            End Get
            Set
                Me.packingGroupField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Quantity is a Decimal, so 0 and "not set" look the same in memory. With
        ''' QuantitySpecified = True and Quantity = 0 the element carries 0, while False drops it.
        ''' </summary>
        Public Property Quantity() As Decimal
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Default False. Reading XML that includes Quantity sets it True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property QuantitySpecified() As Boolean
            Get
                Return Me.quantityFieldSpecified
            End Get
            Set
                Me.quantityFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free text here, unlike the LinearUnits enum on Dimensions. Any string is accepted.
        ''' </summary>
        Public Property Units() As String
            Get
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
            End Set
        End Property
        
        Public Property TwentyFourHourEmergencyResponseContactNumber() As String
            Get
                Return Me.twentyFourHourEmergencyResponseContactNumberField
            End Get
            Set
                Me.twentyFourHourEmergencyResponseContactNumberField = value
            End Set
        End Property
        
        Public Property TwentyFourHourEmergencyResponseContactName() As String
            Get
                Return Me.twentyFourHourEmergencyResponseContactNameField
            End Get
            Set
                Me.twentyFourHourEmergencyResponseContactNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' OptionType is an enum without a Specified flag, so it is always written, falling back to
    ''' SignatureOptionType's default value when never set. SignatureReleaseNumber is omitted when
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class SignatureOptionDetail
        
        Private optionTypeField As SignatureOptionType
        
        Private signatureReleaseNumberField As String
        
        Public Property OptionType() As SignatureOptionType
            Get
                Return Me.optionTypeField
            End Get
            Set
                Me.optionTypeField = value
            End Set
        End Property
        
        Public Property SignatureReleaseNumber() As String
            Get
                Return Me.signatureReleaseNumberField
            End Get
            Set
                Me.signatureReleaseNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One line of package contents. PartNumber, ItemNumber and Description are free strings, and
    ''' ReceivedQuantity is a whole-number string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ContentRecord
        
        Private partNumberField As String
        
        Private itemNumberField As String
        
        Private receivedQuantityField As String
        
        Private descriptionField As String
        
        Public Property PartNumber() As String
            Get
                Return Me.partNumberField
            End Get
            Set
                Me.partNumberField = value
            End Set
        End Property
        
        Public Property ItemNumber() As String
            Get
                Return Me.itemNumberField
            End Get
            Set
                Me.itemNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XSD nonNegativeInteger, so "0" is allowed here, unlike the positiveInteger
        ''' SequenceNumber on RequestedPackage. The string is not parsed.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property ReceivedQuantity() As String
            Get
                Return Me.receivedQuantityField
            End Get
            Set
                Me.receivedQuantityField = value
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
    End Class
    
    ''' <summary>
    ''' Shape of a shipment reply: HighestSeverity, the Notifications list, and the echoed
    ''' TransactionDetail and Version.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class ShipmentReply
        
        Private highestSeverityField As NotificationSeverityType
        
        Private notificationsField() As Notification
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' Has no Specified flag. If a reply lacks this element, the property stays at the enum's
        ''' default value instead of being marked absent, so a default value cannot show whether the
        ''' element was sent.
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
        ''' On reading, each Notifications element in the reply becomes one item of this array, in
        ''' document order.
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
    
    ''' <summary>
    ''' Asks for a shipment to be deleted by TrackingNumber. The authentication, client, transaction
    ''' and version objects are sent alongside it. ShipTimestamp and DeletionControl are value types
    ''' gated by their Specified flags.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class DeleteShipmentRequest
        
        Private webAuthenticationDetailField As WebAuthenticationDetail
        
        Private clientDetailField As ClientDetail
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' A Date is never Nothing. While ShipTimestampSpecified is False it is left out; once the
        ''' flag is set, the serializer writes it as an XSD dateTime.
        ''' </summary>
        Private shipTimestampField As Date
        
        Private shipTimestampFieldSpecified As Boolean
        
        Private trackingNumberField As String
        
        Private deletionControlField As DeletionControlType
        
        Private deletionControlFieldSpecified As Boolean
        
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
        
        Public Property ShipTimestamp() As Date
            Get
                Return Me.shipTimestampField
            End Get
            Set
                Me.shipTimestampField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set True for ShipTimestamp to be sent. Assigning a date alone is not enough.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ShipTimestampSpecified() As Boolean
            Get
                Return Me.shipTimestampFieldSpecified
            End Get
            Set
                Me.shipTimestampFieldSpecified = value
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
        
        ''' <summary>
        ''' Like ShipTimestamp, this is only written once DeletionControlSpecified is True.
        ''' </summary>
        Public Property DeletionControl() As DeletionControlType
            Get
                Return Me.deletionControlField
            End Get
            Set
                Me.deletionControlField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Default False, which leaves DeletionControl out of the request.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DeletionControlSpecified() As Boolean
            Get
                Return Me.deletionControlFieldSpecified
            End Get
            Set
                Me.deletionControlFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Details of a return package tied to a collection: CollectionAmount, an Electronic flag,
    ''' Barcodes and the Label document. Only Electronic needs a Specified flag, and the other
    ''' members drop out when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class CodReturnPackageDetail
        
        Private collectionAmountField As Money
        
        Private electronicField As Boolean
        
        Private electronicFieldSpecified As Boolean
        
        Private barcodesField As PackageBarcodes
        
        Private labelField As ShippingDocument
        
        Public Property CollectionAmount() As Money
            Get
                Return Me.collectionAmountField
            End Get
            Set
                Me.collectionAmountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gated like the other Booleans. With ElectronicSpecified False nothing is written; with
        ''' it True, either True or False is sent.
        ''' </summary>
        Public Property Electronic() As Boolean
            Get
                Return Me.electronicField
            End Get
            Set
                Me.electronicField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ElectronicSpecified() As Boolean
            Get
                Return Me.electronicFieldSpecified
            End Get
            Set
                Me.electronicFieldSpecified = value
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
    ''' Holds a package barcode in two forms: AstraBarcode as text and Common2DBarcode as raw bytes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
    Public Class PackageBarcodes
        
        Private astraBarcodeField As String
        
        Private common2DBarcodeField() As Byte
        
        Public Property AstraBarcode() As String
            Get
                Return Me.astraBarcodeField
            End Get
            Set
                Me.astraBarcodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' base64Binary makes the serializer write the bytes as Base64 text and decode them back on
        ''' reading. For example, 3 bytes become 4 Base64 characters. Nothing omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Common2DBarcode() As Byte()
            Get
                Return Me.common2DBarcodeField
            End Get
            Set
                Me.common2DBarcodeField = value
            End Set
        End Property
    End Class
    
End Namespace
