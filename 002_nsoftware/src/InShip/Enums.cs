/*
 * Declares the option sets of the namespace as plain enums with no explicit values, so each
 * member's integer is its position counted from 0. In CertStoreTypes, for example, cstUser is 0
 * and cstP7BBlob is 12. Several sets repeat the same members under different type names, such as
 * the four provider enums and the paired COD, drop-off and home-delivery enums. These are still
 * separate types, and converting between them needs an explicit cast.
 */
namespace nsoftware.InShip
{
	public enum CertStoreTypes {cstUser, cstMachine, cstPFXFile, cstPFXBlob, cstJKSFile, cstJKSBlob, cstPEMKeyFile, cstPEMKeyBlob, cstPublicKeyFile, cstPublicKeyBlob, cstSSHPublicKey, cstP7BFile, cstP7BBlob};
	public enum CommercialInvoicePurposes {cipSold, cipGift, cipNotSold, cipPersonalEffects, cipReturn, cipRepair, cipRepairAndReturn, cipSample, cipInterCompanyData};
	public enum CommercialInvoiceTerms {citFca, citFob, citFas, citCfr, citCif, citCip, citCpt, citDaf, citDdp, citDdu, citDeq, citDes, citExw};
	public enum EzaddressProviders {pFedEx, pUPS, pUSPS};
	public enum EzratesProviders {pFedEx, pUPS, pUSPS};
	/// <summary>
	/// itNone comes first, so it is 0 and is the value of an unassigned field of this type.
	/// </summary>
	public enum EzshipLabelImageTypes {itNone, itEPL, itGIF, itJPG, itPDF, itPNG, itSPL, itTIF, itZPL, itStar, itEltron, itUniMark, itZebra};
	public enum EzshipProviders {pFedEx, pUPS, pUSPS};
	public enum EztrackIdentifierTypes {itFedExTrackingNumberOrDoorTag, itFedExBillOfLading, itFedExCODReturnTrackingNumber, itFedExCustomerAuthorizationNumber, itFedExCustomerReference, itFedExDepartment, itFedExFreeFormReference, itFedExGroundShipmentId, itFedExGroundMPS, itFedExInvoiceNumber, itFedExPartnerCarrierNumber, itFedExPartNumber, itFedExPONumber, itFedExRMANumber, itFedExTrackingControlNumber, itFedExShipperReference, itFedExStandardMPS, itUPSPackageTrackingNumber, itUPSMasterTrackingNumber, itUPSReferenceNumber, itUPSShipmentBookmark};
	public enum EztrackProviders {pFedEx, pUPS, pUSPS};
	public enum FedexratesCODTypes {codtAny, codtCash, codtGuaranteedFunds};
	public enum FedexratesDropoffTypes {dtRegularPickup, dtRequestCourier, dtDropBox, dtBusinessServiceCenter, dtStation};
	public enum FedexratesHomeDeliveryTypes {hdtAppointment, hdtDateCertain, hdtEvening};
	public enum FedexratesRateTypes {rtList, rtAccount};
	public enum FedexshipCODTypes {codtAny, codtCash, codtGuaranteedFunds};
	public enum FedexshipDropoffTypes {dtRegularPickup, dtRequestCourier, dtDropBox, dtBusinessServiceCenter, dtStation};
	public enum FedexshipHomeDeliveryTypes {hdtAppointment, hdtDateCertain, hdtEvening};
	/// <summary>
	/// fitPDF is 0 here, so an unassigned field of this type reads as fitPDF, not as a "none"
	/// value.
	/// </summary>
	public enum FedexshipLabelImageTypes {fitPDF, fitPNG, fitEltron, fitZebra, fitUniMark};
	public enum FedexshipPackageLocations {plNone, plFront, plSide, plRear};
}
