Option Strict Off
Option Explicit On

''' <summary>
''' Enumerations of the FedEx ship service (schema http://fedex.com/ws/ship/v3) that the generated
''' classes in both dataSync.fedex and dataSync.fedex2 use as property types. They stand in the root
''' namespace so that the two references share one definition. Nothing in the program names a
''' member, so each holds the one value an unset property carries (its zero value), written to
''' the XML by name.
''' </summary>

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum AdmissibilityPackageType
    ''' <summary>
    ''' BAG is the first member and has no explicit value, so it is 0. A member added above it would
    ''' take 0 instead and change the name that every unset property of this type writes.
    ''' </summary>
    BAG
End Enum

''' <summary>
''' Every enum here carries this same namespace, which the serializer gives the type in the XML.
''' Changing it on one enum alone would set that type apart from the rest.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum B13AFilingOptionType
    FILED_ELECTRONICALLY
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum BarcodeSymbologyType
    CODE128B
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum CarrierCodeType
    FDXE
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum ClearanceBrokerageType
    BROKER_INCLUSIVE
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum CloseReportType
    ''' <summary>
    ''' COD is also a member of ShipmentSpecialServiceType. Members are scoped to their own enum, so
    ''' the two never clash, and both write the same text COD.
    ''' </summary>
    COD
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum CodAddTransportationChargesType
    ADD_ACCOUNT_COD_SURCHARGE
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum CodCollectionType
    ANY
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum CodReturnReferenceIndicatorType
    INVOICE
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum CustomerReferenceType
    CUSTOMER_REFERENCE
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum DangerousGoodsAccessibilityType
    ACCESSIBLE
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum DayOfWeekType
    FRI
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum DeletionControlType
    DELETE_ALL_PACKAGES
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum DestinationControlStatementType
    DEPARTMENT_OF_COMMERCE
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum DocTabContentType
    BARCODED
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum DocTabZoneJustificationType
    LEFT
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum DropoffType
    BUSINESS_SERVICE_CENTER
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum EMailLabelAllowedSpecialServiceType
    SATURDAY_DELIVERY
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum EMailNotificationFormatType
    HTML
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum EMailNotificationRecipientType
    BROKER
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum HomeDeliveryPremiumType
    APPOINTMENT
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum InternationalDocumentContentType
    DOCUMENTS_ONLY
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum LabelFormatType
    COMMON2D
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum LabelMaskableDataType
    CUSTOMS_VALUE
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum LabelPrintingOrientationType
    BOTTOM_EDGE_OF_TEXT_FIRST
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum LabelSpecificationImageType
    DPL
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum LabelStockType
    PAPER_4X6
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum LinearUnits
    ''' <summary>
    ''' The member name is written unchanged, so the XML text for this type is CM. Renaming the
    ''' member changes that text.
    ''' </summary>
    CM
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum MinimumChargeType
    CUSTOMER
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum NaftaImportSpecificationType
    IMPORTER_OF_RECORD
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum NaftaNetCostMethodCode
    NC
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum NaftaPreferenceCriterionCode
    A
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum NaftaProducerDeterminationCode
    ''' <summary>
    ''' With no XmlEnum attribute, the name NO_1 itself is the XML text, underscore and digit
    ''' included.
    ''' </summary>
    NO_1
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum NaftaProducerSpecificationType
    AVAILABLE_UPON_REQUEST
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum NotificationSeverityType
    ''' <summary>
    ''' The brackets only escape the Visual Basic keyword Error. The member's name, and the text the
    ''' serializer reads and writes, is ERROR.
    ''' </summary>
    [ERROR]
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum OversizeClassType
    OVERSIZE_1
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum PackageSpecialServiceType
    APPOINTMENT_DELIVERY
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum PackagingType
    FEDEX_BOX
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum PaymentType
    RECIPIENT
End Enum

''' <summary>
''' ACTUAL also names the member of RatedWeightMethod. Each is 0 within its own type and writes the
''' same text.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum PricingCodeType
    ACTUAL
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum PurposeOfShipmentType
    GIFT
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum RateDiscountType
    BONUS
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum RateRequestType
    ACCOUNT
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum RatedWeightMethod
    ACTUAL
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum RecipientCustomsIdType
    COMPANY
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum RegulatoryControlType
    EU_CIRCULATION
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum RequestedShippingDocumentType
    CERTIFICATE_OF_ORIGIN
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum ReturnType
    PRINT_RETURN_LABEL
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum ReturnedRateType
    PAYOR_ACCOUNT
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum ReturnedShippingDocumentType
    COMMERCIAL_INVOICE
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum ServiceType
    ''' <summary>
    ''' When XML read into any of these types holds text other than the single member name,
    ''' XmlSerializer throws rather than falling back to the zero value.
    ''' </summary>
    FEDEX_GROUND
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum ShipmentSpecialServiceType
    COD
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum ShippingDocumentImageType
    PDF
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum ShippingDocumentStockType
    PAPER_LETTER
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum SignatureOptionType
    SERVICE_DEFAULT
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum SpecialRatingAppliedType
    FIXED_FUEL_SURCHARGE
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum SurchargeType
    FUEL
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum TaxType
    VAT
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum TermsOfSaleType
    DDP
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum TinType
    BUSINESS_NATIONAL
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum TransitTimeType
    ONE_DAY
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum VariableHandlingChargeType
    FIXED_AMOUNT
End Enum

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v3")>  _
Public Enum WeightUnits
    ''' <summary>
    ''' Option Strict Off lets an Integer be assigned to a property of these types without a cast.
    ''' Any value but 0 matches no member, and XmlSerializer throws when writing it.
    ''' </summary>
    LB
End Enum
