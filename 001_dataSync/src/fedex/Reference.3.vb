' Holds the data classes that XmlSerializer converts to and from the ship messages of a shipping
' web service, with each class mapping one complex XML type in that service's namespace. Nothing
' here computes anything: every property only stores or returns its private backing field. Objects
' nest into trees. RequestedPackage, for example, reaches down through
' PackageSpecialServicesRequested and DangerousGoodsDetail to HazMatCertificateData. Some types
' have more than one parent: CustomLabelPosition serves both label entry kinds, and
' ShippingDocumentFormat serves three document details. Members paired with an XmlIgnore
' "Specified" property are written only when the caller sets that flag to True, and reading a
' message sets the flag when the element was present.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace fedex
    
    ''' <summary>
    ''' Groups the text items and graphic items placed on a custom label. The attribute block here
    ''' is repeated on every class. DebuggerStepThrough makes the debugger step over these trivial
    ''' accessors, and Serializable lets runtime serialization persist the private fields in
    ''' addition to the XML mapping.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class CustomLabelDetail
        
        Inherits Object
        
        ''' <summary>
        ''' Backing array for TextEntries. The setter keeps the caller's array by reference, so
        ''' changing its items after assignment changes what is later serialized.
        ''' </summary>
        Private textEntriesField() As CustomLabelTextEntry
        
        ''' <summary>
        ''' Backing array for GraphicEntries, held by reference in the same way as textEntriesField.
        ''' </summary>
        Private graphicEntriesField() As CustomLabelGraphicEntry
        
        ''' <summary>
        ''' XmlElement on an array removes the wrapper element: each item is written as its own
        ''' sibling TextEntries element. A two-item array yields two consecutive TextEntries
        ''' elements, and a null array writes none.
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
        ''' Uses the same flat, repeated-element layout as TextEntries. Text and graphic items are
        ''' written as separate runs in declaration order, so all TextEntries elements come before
        ''' any GraphicEntries element.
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
    ''' Describes one text item on a custom label: where it goes, through a CustomLabelPosition, and
    ''' two strings that pass through unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class CustomLabelTextEntry
        
        Inherits Object
        
        ''' <summary>
        ''' A reference, so one CustomLabelPosition instance can be shared by several entries;
        ''' changing it then moves every entry that holds it.
        ''' </summary>
        Private positionField As CustomLabelPosition
        
        Private formatField As String
        
        Private thermalFontIdField As String
        
        ''' <summary>
        ''' There is no XmlElement attribute here, so the element name is the property name.
        ''' XmlSerializer writes elements in the order these properties are declared, so reordering
        ''' them changes the XML sequence.
        ''' </summary>
        Public Property Position() As CustomLabelPosition
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored and written exactly as given. This class checks neither content nor length, and a
        ''' null value leaves the Format element out.
        ''' </summary>
        Public Property Format() As String
            Get
                Return Me.formatField
            End Get
            Set
                Me.formatField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also a plain pass-through string; a null value omits its element rather than writing an
        ''' empty one.
        ''' </summary>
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
    ''' A coordinate pair held as strings rather than numbers. The DataType attributes tell
    ''' XmlSerializer which schema type the text represents, and the caller is responsible for
    ''' supplying well-formed digits.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class CustomLabelPosition
        
        Inherits Object
        
        ''' <summary>
        ''' Backing text for X. Null means the X element is omitted on write.
        ''' </summary>
        Private xField As String
        
        ''' <summary>
        ''' Backing text for Y. It is independent of xField, so either can be set without the other.
        ''' </summary>
        Private yField As String
        
        ''' <summary>
        ''' In XML Schema, nonNegativeInteger allows 0 and up. "0" and "150" fit, while "-5" and
        ''' "1.5" do not. Keeping the value as String means even numbers too large for Long can be
        ''' carried.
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
        
        ''' <summary>
        ''' Follows the same rule as X. The two are independent, so setting X to "20" and leaving Y
        ''' null writes a position with only an X element.
        ''' </summary>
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
    ''' Places one graphic, named by PrinterGraphicId, at a CustomLabelPosition. It shares that
    ''' position type with CustomLabelTextEntry, so any change to CustomLabelPosition affects both
    ''' entry kinds.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class CustomLabelGraphicEntry
        
        Inherits Object
        
        ''' <summary>
        ''' The same sharing rule as the text entry's position applies: the instance is stored by
        ''' reference, not copied.
        ''' </summary>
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
        
        ''' <summary>
        ''' A pass-through string. This class does not check whether it names anything; a null value
        ''' simply omits the element.
        ''' </summary>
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
    ''' One reference zone entry on a configurable label. ZoneNumber selects the zone, and Header,
    ''' DataField and LiteralValue are pass-through strings. The class does not enforce which of
    ''' them must be set together.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class ConfigurableLabelReferenceEntry
        
        Inherits Object
        
        Private zoneNumberField As String
        
        Private headerField As String
        
        Private dataFieldField As String
        
        Private literalValueField As String
        
        ''' <summary>
        ''' positiveInteger excludes zero, so "1" is the smallest value that fits the schema type.
        ''' The String property would still accept "0" without complaint.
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
    ''' Requests documents with a shipment. It holds a document-type value plus optional detail
    ''' blocks for a NAFTA certificate, a commercial invoice and a general agency agreement, each
    ''' carrying its own ShippingDocumentFormat.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class ShippingDocumentSpecification
        
        Inherits Object
        
        ''' <summary>
        ''' Paired with shippingDocumentTypesFieldSpecified. XmlSerializer consults that flag rather
        ''' than this value to decide whether the element is written.
        ''' </summary>
        Private shippingDocumentTypesField As RequestedShippingDocumentType
        
        ''' <summary>
        ''' False by default, so a new object sends no ShippingDocumentTypes element until a caller
        ''' sets the flag.
        ''' </summary>
        Private shippingDocumentTypesFieldSpecified As Boolean
        
        Private naftaCertificateOfOriginDetailField As NaftaCertificateOfOriginDetail
        
        Private commercialInvoiceDetailField As CommercialInvoiceDetail
        
        Private generalAgencyAgreementDetailField As GeneralAgencyAgreementDetail
        
        ''' <summary>
        ''' Assigning this alone sends nothing. The matching Specified flag must also be set to
        ''' True, or the value stays local to the object.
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
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer pairs it by name with
        ''' ShippingDocumentTypes: it writes that element only when the flag is True, and sets the
        ''' flag to True when the element is read.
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
        
        ''' <summary>
        ''' The three detail properties that follow have no flags. A null reference omits its
        ''' element, and any non-null one is written in full.
        ''' </summary>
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
    ''' Certificate settings: an output Format, a BlanketPeriod range, a SignatureContact, the
    ''' producer list, and two choices, each gated by its own Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class NaftaCertificateOfOriginDetail
        
        Inherits Object
        
        Private formatField As ShippingDocumentFormat
        
        Private blanketPeriodField As DateRange
        
        Private importerSpecificationField As NaftaImportSpecificationType
        
        ''' <summary>
        ''' Controls whether ImporterSpecification is written. It is independent of
        ''' producerSpecificationFieldSpecified, so setting one flag never makes the other member
        ''' appear.
        ''' </summary>
        Private importerSpecificationFieldSpecified As Boolean
        
        Private signatureContactField As Contact
        
        Private producerSpecificationField As NaftaProducerSpecificationType
        
        ''' <summary>
        ''' Controls whether ProducerSpecification is written. It defaults to False, so the default
        ''' value of producerSpecificationField is never sent by accident.
        ''' </summary>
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
        ''' Written only when ImporterSpecificationSpecified is True. When a message is read, the
        ''' flag tells the caller whether this value came from the XML or is just the default.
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
        ''' The naming pattern matters: XmlSerializer finds this flag only because its name is the
        ''' member name followed by "Specified", so renaming either property breaks the pairing.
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
        ''' Gated by ProducerSpecificationSpecified in the same way ImporterSpecification is gated
        ''' by its own flag.
        ''' </summary>
        Public Property ProducerSpecification() As NaftaProducerSpecificationType
            Get
                Return Me.producerSpecificationField
            End Get
            Set
                Me.producerSpecificationField = value
            End Set
        End Property
        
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
        ''' Each NaftaProducer becomes a repeated Producers element with no wrapper. The Id on each
        ''' producer is a plain string, and this class does not check that Ids are unique among
        ''' producers.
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
    ''' Output settings shared by the three document detail classes. All three members are
    ''' flag-gated, so a new ShippingDocumentFormat with no flags set serializes as an empty Format
    ''' element rather than being omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class ShippingDocumentFormat
        
        Inherits Object
        
        Private imageTypeField As ShippingDocumentImageType
        
        ''' <summary>
        ''' Gates imageTypeField. It is False by default, so an unset image type is left out rather
        ''' than sent as its default value.
        ''' </summary>
        Private imageTypeFieldSpecified As Boolean
        
        Private stockTypeField As ShippingDocumentStockType
        
        ''' <summary>
        ''' Gates stockTypeField in the same way.
        ''' </summary>
        Private stockTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' A Boolean's default of False is a real value the service could read. The companion flag
        ''' is what separates "send false" from "send nothing".
        ''' </summary>
        Private provideInstructionsField As Boolean
        
        Private provideInstructionsFieldSpecified As Boolean
        
        Public Property ImageType() As ShippingDocumentImageType
            Get
                Return Me.imageTypeField
            End Get
            Set
                Me.imageTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set this to True together with ImageType to send it. After a read, it reports whether an
        ''' ImageType element was present.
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
        
        Public Property StockType() As ShippingDocumentStockType
            Get
                Return Me.stockTypeField
            End Get
            Set
                Me.stockTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Works the same way as ImageTypeSpecified, but for StockType.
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
        
        Public Property ProvideInstructions() As Boolean
            Get
                Return Me.provideInstructionsField
            End Get
            Set
                Me.provideInstructionsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With ProvideInstructions = False and this flag True, a false element is written. With
        ''' this flag False, nothing is written, whatever ProvideInstructions holds.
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
    ''' Pairs a string Id with a Party. Both are plain references, and either may be null, which
    ''' omits that element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class NaftaProducer
        
        Inherits Object
        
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
    ''' Holds only a ShippingDocumentFormat, the same type used by GeneralAgencyAgreementDetail and
    ''' NaftaCertificateOfOriginDetail. One format instance assigned to several details is shared,
    ''' not copied, so editing it changes all of them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class CommercialInvoiceDetail
        
        Inherits Object
        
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
    ''' Has the same single-member shape as CommercialInvoiceDetail. They are separate classes
    ''' because each maps to its own XML type name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class GeneralAgencyAgreementDetail
        
        Inherits Object
        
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
    ''' One package in a shipment request: sequence number, optional handling charge, insured value,
    ''' weight, dimensions, references, special services and content records. None of its members
    ''' has a Specified flag, so presence depends only on whether each member is null.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class RequestedPackage
        
        Inherits Object
        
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
        ''' positiveInteger again: the first package can be "1", while "0" falls outside the schema
        ''' type. The class does not check that sequence numbers across packages are unique or
        ''' consecutive.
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
        
        ''' <summary>
        ''' InsuredValue shares the Money type with
        ''' PackageSpecialServicesRequested.CodCollectionAmount and
        ''' CodReturnPackageDetail.CollectionAmount, so a change to Money reaches all three.
        ''' </summary>
        Public Property InsuredValue() As Money
            Get
                Return Me.insuredValueField
            End Get
            Set
                Me.insuredValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Weight is also the type of PackageSpecialServicesRequested.DryIceWeight. The two are
        ''' separate references, so a package weight and a dry ice weight can hold different
        ''' instances.
        ''' </summary>
        Public Property Weight() As Weight
            Get
                Return Me.weightField
            End Get
            Set
                Me.weightField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Dimensions object whose three measures are interpreted in its own Units value.
        ''' </summary>
        Public Property Dimensions() As Dimensions
            Get
                Return Me.dimensionsField
            End Get
            Set
                Me.dimensionsField = value
            End Set
        End Property
        
        Public Property EmailLabelItemDescription() As String
            Get
                Return Me.emailLabelItemDescriptionField
            End Get
            Set
                Me.emailLabelItemDescriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as flat, repeated CustomerReferences elements, one per array item, in array
        ''' order.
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
        
        Public Property SpecialServicesRequested() As PackageSpecialServicesRequested
            Get
                Return Me.specialServicesRequestedField
            End Get
            Set
                Me.specialServicesRequestedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also flat: each ContentRecord becomes a ContentRecords element, with no enclosing
        ''' wrapper.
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
    ''' Three whole-number measures in the unit named by Units. The numbers carry no unit of their
    ''' own, so a Length of "10" means ten of whatever LinearUnits value is set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class Dimensions
        
        Inherits Object
        
        Private lengthField As String
        
        Private widthField As String
        
        Private heightField As String
        
        ''' <summary>
        ''' Has no Specified flag, so unlike the flag-gated members elsewhere, its presence is not
        ''' switched by a companion property.
        ''' </summary>
        Private unitsField As LinearUnits
        
        ''' <summary>
        ''' nonNegativeInteger allows "0" but not decimals such as "10.5". Fractional sizes must be
        ''' rounded by the caller before assignment, because nothing here converts them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Length() As String
            Get
                Return Me.lengthField
            End Get
            Set
                Me.lengthField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Width follows the same whole-number rule as Length.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Property Width() As String
            Get
                Return Me.widthField
            End Get
            Set
                Me.widthField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Height follows the same rule as well; each measure is independent, and a null one omits
        ''' only its own element.
        ''' </summary>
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
    ''' A typed reference value: CustomerReferenceType says what kind of reference Value holds. A
    ''' RequestedPackage can carry any number of these.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class CustomerReference
        
        Inherits Object
        
        Private customerReferenceTypeField As CustomerReferenceType
        
        Private valueField As String
        
        ''' <summary>
        ''' Has no Specified flag, unlike the gated members in other classes.
        ''' </summary>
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
    ''' Lists the special services wanted for a package and holds the detail for some of them.
    ''' Nothing here ties a detail to its type being listed in SpecialServiceTypes, so the caller
    ''' must keep the two consistent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class PackageSpecialServicesRequested
        
        Inherits Object
        
        Private specialServiceTypesField() As PackageSpecialServiceType
        
        Private codCollectionAmountField As Money
        
        Private dangerousGoodsDetailField As DangerousGoodsDetail
        
        Private dryIceWeightField As Weight
        
        Private signatureOptionDetailField As SignatureOptionDetail
        
        Private priorityAlertDetailField() As String
        
        ''' <summary>
        ''' A flat repeated element, with one SpecialServiceTypes element per array item.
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
        ''' Unlike the flat arrays, XmlArrayItem produces a wrapper: a PriorityAlertDetail element
        ''' with one Content child per string. Two strings yield one wrapper containing two Content
        ''' elements. IsNullable False means a null entry is never written as an xsi:nil element.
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
    ''' Two flag-gated settings, Accessibility and CargoAircraftOnly, plus an optional
    ''' HazMatCertificateData reference that is omitted when null.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class DangerousGoodsDetail
        
        Inherits Object
        
        Private accessibilityField As DangerousGoodsAccessibilityType
        
        Private accessibilityFieldSpecified As Boolean
        
        Private cargoAircraftOnlyField As Boolean
        
        ''' <summary>
        ''' Needed because CargoAircraftOnly = False is a value in its own right. Without this flag,
        ''' the element could not be left out.
        ''' </summary>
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
        
        ''' <summary>
        ''' Gates Accessibility in the usual way: it is written only when this flag is True, and the
        ''' flag is set to True on read when the element was present.
        ''' </summary>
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
        ''' Gates CargoAircraftOnly. Setting the Boolean to True while leaving this flag False still
        ''' sends nothing.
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
    ''' Certificate fields, mostly pass-through strings. DotProperShippingName is a repeated
    ''' element, and Quantity is the only flag-gated member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class HazMatCertificateData
        
        Inherits Object
        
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
        ''' An array, so several names give several DotProperShippingName elements in array order,
        ''' with no wrapper.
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
        ''' Decimal holds exact base-ten values, so a quantity of 2.5 is written as 2.5 with no
        ''' floating-point drift. It is written only when QuantitySpecified is True, so even a zero
        ''' quantity needs the flag set to be sent.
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
        ''' Gates Quantity. On read, a False value means no Quantity element arrived and Quantity
        ''' still holds its default of 0.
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
        ''' A plain string here, unlike Dimensions.Units, so this class imposes no fixed set of
        ''' values.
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
    ''' A signature choice plus a release number string. OptionType has no Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class SignatureOptionDetail
        
        Inherits Object
        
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
    ''' One content line of a package. Only ReceivedQuantity carries schema typing; the other three
    ''' are free strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class ContentRecord
        
        Inherits Object
        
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
        ''' nonNegativeInteger allows "0", so a record can state that nothing was received. A value
        ''' such as "-1" is outside the schema type.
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
    ''' The reply shape: a severity, a list of Notification items, and the same TransactionDetail
    ''' and VersionId types that DeleteShipmentRequest uses, so each type serves both the request
    ''' and reply directions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class ShipmentReply
        
        Inherits Object
        
        Private highestSeverityField As NotificationSeverityType
        
        Private notificationsField() As Notification
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' Has no Specified flag, so a reply without this element leaves the property at its type's
        ''' default value, not at a distinct "absent" state.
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
        ''' On read, each Notifications element becomes one array item, in document order.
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
    ''' Request shape for deleting a shipment. Authentication, client, transaction and version
    ''' blocks come first, followed by the shipment timestamp, tracking number and a deletion
    ''' control. XmlSerializer writes them in this declaration order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class DeleteShipmentRequest
        
        Inherits Object
        
        Private webAuthenticationDetailField As WebAuthenticationDetail
        
        Private clientDetailField As ClientDetail
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' Date is a value type whose default is DateTime.MinValue. The flag below keeps that
        ''' default from being sent when no timestamp has been set.
        ''' </summary>
        Private shipTimestampField As Date
        
        Private shipTimestampFieldSpecified As Boolean
        
        ''' <summary>
        ''' A pass-through string; this class does not check its format or length.
        ''' </summary>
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
        
        ''' <summary>
        ''' Assigning a timestamp is not enough on its own: ShipTimestampSpecified must also be True
        ''' for the element to appear.
        ''' </summary>
        Public Property ShipTimestamp() As Date
            Get
                Return Me.shipTimestampField
            End Get
            Set
                Me.shipTimestampField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gates ShipTimestamp. It defaults to False, so a new request carries no timestamp
        ''' element.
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
        ''' Written only when DeletionControlSpecified is True. It follows the same pattern as
        ''' ShipTimestamp.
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
        ''' Gates DeletionControl. The two flags in this class are independent of each other.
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
    ''' Return-package data: a collection amount, an Electronic Boolean gated by
    ''' ElectronicSpecified, barcodes, and a ShippingDocument label.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class CodReturnPackageDetail
        
        Inherits Object
        
        Private collectionAmountField As Money
        
        ''' <summary>
        ''' Because a False here is a meaningful value, electronicFieldSpecified decides whether it
        ''' is sent.
        ''' </summary>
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
        
        Public Property Electronic() As Boolean
            Get
                Return Me.electronicField
            End Get
            Set
                Me.electronicField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With Electronic = True and this flag False, no Electronic element is written. On read,
        ''' False means the element was absent.
        ''' </summary>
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
    ''' Holds one barcode as a string and one as raw bytes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3"),  _
     System.Serializable()>  _
    Public Class PackageBarcodes
        
        Inherits Object
        
        Private astraBarcodeField As String
        
        ''' <summary>
        ''' Raw bytes kept by reference. The array the caller assigns is the same one that is
        ''' serialized.
        ''' </summary>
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
        ''' base64Binary makes XmlSerializer encode the bytes as Base64 text on write and decode
        ''' them on read. Every 3 bytes become 4 characters, so a 300-byte barcode travels as 400
        ''' characters.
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
