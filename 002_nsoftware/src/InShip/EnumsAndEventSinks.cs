/*
 * Declares the named option sets used for shipping, tracking, proxy and firewall settings in
 * nsoftware.InShip, and the callback and service interfaces used in nsoftware.core. Most enums
 * take implicit numbering from 0, while ServiceTypes and TRecipientTypes fix their values
 * explicitly. The sink interfaces form two families: those that inherit telronex40bj, and so also
 * receive its message and certificate callbacks, and those that stand alone. IPlatformServices
 * hands out telronex40fj and telronex40ct objects through Open and Load. The resource and content
 * interfaces extend those same types and reach shared state through IStateSource.GetState and
 * ITripleSource.
 */
using System;
using System.Reflection.Emit;
using System.Resources;
using System.Security.Cryptography.X509Certificates;


namespace nsoftware.InShip{
	/// <summary>
	/// Members without explicit values are numbered from 0 in declaration order, so btUnassigned is
	/// 0 and btSelectNonResidentImporter is 4; inserting a member in the middle of this or any
	/// implicitly numbered enum shifts every later value and changes what a stored or cast integer
	/// means.
	/// </summary>
	public enum FedexshipintlBrokerTypes{
	    btUnassigned,
	    btInclusive,
	    btInclusiveNonResidentImporter,
	    btSelect,
	    btSelectNonResidentImporter
	}

	public enum FedexshipintlDropoffTypes{
	    dtRegularPickup,
	    dtRequestCourier,
	    dtDropBox,
	    dtBusinessServiceCenter,
	    dtStation
	}

	/// <summary>
	/// The fit prefix also appears in FedextrackIdentifierTypes, but enum members are scoped to
	/// their type, so fitPDF and fitTrackingNumberOrDoorTag are both 0 without clashing.
	/// </summary>
	public enum FedexshipintlLabelImageTypes{
	    fitPDF,
	    fitPNG,
	    fitEltron,
	    fitZebra,
	    fitUniMark
	}

	/// <summary>
	/// Seventeen members numbered 0 through 16, so fitStandardMPS is 16.
	/// </summary>
	public enum FedextrackIdentifierTypes{
	    fitTrackingNumberOrDoorTag,
	    fitBillOfLading,
	    fitCODReturnTrackingNumber,
	    fitCustomerAuthorizationNumber,
	    fitCustomerReference,
	    fitDepartment,
	    fitFreeFormReference,
	    fitGroundShipmentId,
	    fitGroundMPS,
	    fitInvoiceNumber,
	    fitPartnerCarrierNumber,
	    fitPartNumber,
	    fitPONumber,
	    fitRMANumber,
	    fitTrackingControlNumber,
	    fitShipperReference,
	    fitStandardMPS
	}

	/// <summary>
	/// fwNone is 0, so default(FirewallTypes) and any unassigned field of this type mean no
	/// firewall.
	/// </summary>
	public enum FirewallTypes{
	    fwNone,
	    fwTunnel,
	    fwSOCKS4,
	    fwSOCKS5
	}

	/// <summary>
	/// authNone is 3, not 0, so default(ProxyAuthSchemes) and a freshly zeroed field are authBasic
	/// rather than authNone.
	/// </summary>
	public enum ProxyAuthSchemes{
	    authBasic,
	    authDigest,
	    authProprietary,
	    authNone,
	    authNtlm,
	    authNegotiate
	}

	/// <summary>
	/// psAutomatic is 0 and is therefore the default value.
	/// </summary>
	public enum ProxySSLTypes{
	    psAutomatic,
	    psAlways,
	    psNever,
	    psTunnel
	}

	/// <summary>
	/// Values are explicit and grouped in blocks: 0 for unspecified, 10–29 for the FedEx names,
	/// 40–60 for UPS and 70–84 for USPS. Ranges 1–9, 30–39 and 61–69 have no member;
	/// (ServiceTypes)35 still compiles, Enum.IsDefined returns false for it and ToString gives
	/// "35". A new member belongs at a free number in its block so existing numbers stay put.
	/// </summary>
	public enum ServiceTypes{
	    stUnspecified = 0,
	    stFedExPriorityOvernight = 10,
	    stFedExStandardOvernight = 11,
	    stFedExFirstOvernight = 12,
	    stFedEx2Day = 13,
	    stFedExExpressSaver = 14,
	    stFedExGround = 15,
	    stFedExGroundHomeDelivery = 16,
	    stFedEx1DayFreight = 17,
	    stFedEx2DayFreight = 18,
	    stFedEx3DayFreight = 19,
	    stFedExInternationalPriority = 20,
	    stFedExInternationalEconomy = 21,
	    stFedExInternationalFirst = 22,
	    stFedExInternationalPriorityFreight = 23,
	    stFedExInternationalEconomyFreight = 24,
	    stFedExEuropeFirstInternationalPriority = 25,
	    stFedExSmartPost = 26,
	    stFedExFreight = 27,
	    stFedExNationalFreight = 28,
	    stFedExInternationalGround = 29,
	    stUPSNextDayAir = 40,
	    stUPSExpress = 41,
	    stUPS2ndDayAir = 42,
	    stUPSGround = 43,
	    stUPSWorldwideExpress = 44,
	    stUPSWorldwideExpedited = 45,
	    stUPSExpedited = 46,
	    stUPSStandard = 47,
	    stUPS3DaySelect = 48,
	    stUPSNextDayAirSaver = 49,
	    stUPSSaver = 50,
	    stUPSNextDayAirEarlyAM = 51,
	    stUPSExpressEarlyAM = 52,
	    stUPSWorldwideExpressPlus = 53,
	    stUPSExpressPlus = 54,
	    stUPS2ndDayAirAM = 55,
	    stUPSTodayStandard = 56,
	    stUPSTodayCourrier = 57,
	    stUPSTodayInterCity = 58,
	    stUPSTodayExpress = 59,
	    stUPSTodayExpressSaver = 60,
	    stUSPSExpress = 70,
	    stUSPSFirstClass = 71,
	    stUSPSPriority = 72,
	    stUSPSParcelPost = 73,
	    stUSPSBoundPrintedMatter = 74,
	    stUSPSMedia = 75,
	    stUSPSLibrary = 76,
	    stUSPSOnline = 77,
	    stUSPSGlobalExpress = 78,
	    stUSPSParcelSelect = 79,
	    stUSPSCriticalMail = 80,
	    stUSPSStandardMail = 81,
	    stUSPSExpressMailInternational = 82,
	    stUSPSFirstClassMailInternational = 83,
	    stUSPSPriorityMailInternational = 84
	}

	/// <summary>
	/// frNever is 0, so an unset redirect policy never follows redirects.
	/// </summary>
	public enum ShiprequestFollowRedirects{
	    frNever,
	    frAlways,
	    frSameScheme
	}

	public enum TCloseReportTypes{
	    crtUnspecified,
	    crtManifest,
	    crtCOD,
	    crtHazMat,
	    crtMultiweight
	}

	/// <summary>
	/// Thirty-seven members numbered 0 to 36. The member named cpt is 25, between cptPipe at 24 and
	/// cptPallet at 26; removing it would move cptPallet through cptWrapped down by one.
	/// </summary>
	public enum TCommodityPackagingTypes{
	    cptBag,
	    cptBale,
	    cptBarrel,
	    cptBundle,
	    cptBin,
	    cptBox,
	    cptBasket,
	    cptBunch,
	    cptCabinet,
	    cptCan,
	    cptCarrier,
	    cptCase,
	    cptCarboy,
	    cptContainer,
	    cptCrate,
	    cptCask,
	    cptCarton,
	    cptCylinder,
	    cptDrum,
	    cptLoose,
	    cptOther,
	    cptPail,
	    cptPieces,
	    cptPackage,
	    cptPipe,
	    cpt,
	    cptPallet,
	    cptRack,
	    cptReel,
	    cptRoll,
	    cptSkid,
	    cptSpool,
	    cptTube,
	    cptTank,
	    cptUnit,
	    cptVanPack,
	    cptWrapped
	}

	/// <summary>
	/// ecUnspecified is 0 and ecNLR through ecTSU run from 1 to 18.
	/// </summary>
	public enum TExceptionCodes{
	    ecUnspecified,
	    ecNLR,
	    ecAGR,
	    ecAPR,
	    ecAVS,
	    ecBAG,
	    ecCIV,
	    ecCTP,
	    ecENC,
	    ecGBS,
	    ecGFT,
	    ecGOV,
	    ecKMI,
	    ecLVS,
	    ecRPL,
	    ecTMP,
	    ecTSPA,
	    ecTSR,
	    ecTSU
	}

	public enum TExportTypes{
	    etDomestic,
	    etForeign,
	    etForeignMilitary
	}

	public enum TFreightDocumentTypes{
	    ftcLabel,
	    ftcAWB,
	    ftcUPSBOL,
	    ftcVICSBOL,
	    ftcPackingList
	}

	/// <summary>
	/// The integer value is the position, not the number of labels per page: flppTwo is 1 and
	/// flppFour is 2, so casting to int does not give the count.
	/// </summary>
	public enum TFreightLabelsPerPages{
	    flppOne,
	    flppTwo,
	    flppFour
	}

	public enum TFreightPrintFormats{
	    fpfLaser,
	    fpfThermal
	}

	/// <summary>
	/// Likewise fpsSize8X11 is 2, not a dimension.
	/// </summary>
	public enum TFreightPrintSizes{
	    fpsSize4X6,
	    fpsSize4X8,
	    fpsSize8X11
	}

	public enum TFreightReferenceTypes{
	    frtBillOfLadingNumber,
	    frtPurchaseOrderNumber,
	    frtOTHER,
	    frtPM,
	    frtPROJ,
	    frtQUOTE,
	    frtSID,
	    frtTASK,
	    frtVPRC
	}

	public enum TInBondCodes{
	    ibcNotInBond,
	    ibcWarehouseWithdrawalForIE,
	    ibcWarehouseWithdrawalForTandE,
	    ibcTransportationAndExportation,
	    ibcImmediateExportation,
	    ibcImmediateExportationFromFTZ,
	    ibcTransportationAndExportationFromFTZ
	}

	public enum TPCODTypes{
	    codtpAnyCheck,
	    codtpCashiersCheckOrMoneyOrder
	}

	public enum TPackages{
	    psRegular,
	    psLarge,
	    psOversize,
	    psIrregular
	}

	/// <summary>
	/// Thirty-two members; ptNone is 0, so it is the default, and ptYourPackaging is 31.
	/// </summary>
	public enum TPackagingTypes{
	    ptNone,
	    ptPostcards,
	    ptLetter,
	    ptLargeEnvelope,
	    ptFlatRateEnvelope,
	    ptFlatRateLegalEnvelope,
	    ptFlatRatePaddedEnvelope,
	    ptFlatRateGiftCardEnvelope,
	    ptFlatRateWindowEnvelope,
	    ptFlatRateCardboardEnvelope,
	    ptSmallFlatRateEnvelope,
	    ptPak,
	    ptBox,
	    pt10kgBox,
	    pt25kgBox,
	    ptSmallExpressBox,
	    ptMediumExpressBox,
	    ptLargeExpressBox,
	    ptFlatRateBox,
	    ptSmallFlatRateBox,
	    ptMediumFlatRateBox,
	    ptLargeFlatRateBox,
	    ptDVDFlatRateBox,
	    ptLargeVideoFlatRateBox,
	    ptRegionalRateBoxA,
	    ptRegionalRateBoxB,
	    ptRectangular,
	    ptNonRectangular,
	    ptTube,
	    ptMatterForTheBlind,
	    ptPallet,
	    ptYourPackaging
	}

	/// <summary>
	/// ptSender here and TPackagingTypes.ptNone are both 0 but belong to distinct types, so
	/// comparing them needs an explicit cast.
	/// </summary>
	public enum TPayorTypes{
	    ptSender,
	    ptRecipient,
	    ptThirdParty,
	    ptCollect
	}

	/// <summary>
	/// The explicit values 0 to 5 equal what implicit numbering would give; writing them out keeps
	/// each number fixed if members are reordered.
	/// </summary>
	public enum TRecipientTypes{
	    rtUnspecified = 0,
	    rtRecipient = 1,
	    rtShipper = 2,
	    rtBroker = 3,
	    rtOther = 4,
	    rtThirdParty = 5
	}

	/// <summary>
	/// stServiceDefault is 0, so an unset signature option means the service default, not
	/// stNoSignatureRequired, which is 4.
	/// </summary>
	public enum TSignatureTypes{
	    stServiceDefault,
	    stAdult,
	    stDirect,
	    stIndirect,
	    stNoSignatureRequired
	}

	/// <summary>
	/// UpsfreightshipCODPayorTypes has the same members, but there is no implicit conversion
	/// between the two types; casting through int works only while both lists keep the same order,
	/// with fcodptPrepaid at 1 in each.
	/// </summary>
	public enum UpsfreightratesCODPayorTypes{
	    fcodptCollect,
	    fcodptPrepaid
	}

	/// <summary>
	/// The member list matches UpsfreightshipCODTypes, with fcodtsCompanyCheck at 2 in both; the
	/// same cast rule applies.
	/// </summary>
	public enum UpsfreightratesCODTypes{
	    fcodtsCertifiedCheck,
	    fcodtsCash,
	    fcodtsCompanyCheck
	}

	/// <summary>
	/// stUPSFreight here is 0 and has no link to ServiceTypes, where 0 is stUnspecified and UPS
	/// services begin at 40.
	/// </summary>
	public enum UpsfreightratesRequestedServices{
	    stUPSFreight,
	    stUPSFreightGuaranteed
	}

	public enum UpsfreightshipCODPayorTypes{
	    fcodptCollect,
	    fcodptPrepaid
	}

	public enum UpsfreightshipCODTypes{
	    fcodtsCertifiedCheck,
	    fcodtsCash,
	    fcodtsCompanyCheck
	}

	public enum UpsfreightshipServiceTypes{
	    stUPSFreight,
	    stUPSFreightGuaranteed
	}

	public enum UpsratesCODTypes{
	    codtsCash,
	    codtsCheck
	}

	public enum UpsratesCustomerTypes{
	    ccWholesale,
	    ccOccasional,
	    ccRetail
	}

	public enum UpsratesPickupTypes{
	    ptDailyPickup,
	    ptCustomerCounter,
	    ptOneTimePickup,
	    ptOnCallAir,
	    ptSuggestedRetailRates,
	    ptLetterCenter,
	    ptAirServiceCenter
	}

	/// <summary>
	/// UpsshipintlLabelImageTypes repeats this list, with uitGIF at 0 and uitStar at 4 in both;
	/// UpstrackIdentifierTypes reuses the uit prefix for unrelated members.
	/// </summary>
	public enum UpsshipLabelImageTypes{
	    uitGIF,
	    uitEPL,
	    uitSPL,
	    uitZPL,
	    uitStar
	}

	public enum UpsshipintlCODTypes{
	    codtsCash,
	    codtsCheck
	}

	public enum UpsshipintlLabelImageTypes{
	    uitGIF,
	    uitEPL,
	    uitSPL,
	    uitZPL,
	    uitStar
	}

	/// <summary>
	/// piYes is 0 and the default; piNo1 through piNo3 are 1 to 3.
	/// </summary>
	public enum UpsshipintlNAFTAProducerInfos{
	    piYes,
	    piNo1,
	    piNo2,
	    piNo3
	}

	public enum UpstrackIdentifierTypes{
	    uitPackageTrackingNumber,
	    uitMasterTrackingNumber,
	    uitReferenceNumber,
	    uitShipmentBookmark
	}

	/// <summary>
	/// Four types in this namespace declare ppNone as 0 and ppEndicia as 1 (here,
	/// UspsshipPostageProviders, UspsshipintlPostageProviders and UspstrackPostageProviders), and
	/// each needs a cast to convert to another.
	/// </summary>
	public enum UspsratesPostageProviders{
	    ppNone,
	    ppEndicia
	}

	/// <summary>
	/// sitNone is 0, so an unset label type is none; sitZPL is 7, as in
	/// UspsshipintlLabelImageTypes.
	/// </summary>
	public enum UspsshipLabelImageTypes{
	    sitNone,
	    sitTIF,
	    sitJPG,
	    sitPDF,
	    sitGIF,
	    sitEPL,
	    sitPNG,
	    sitZPL
	}

	/// <summary>
	/// plNotSet is 0 and the default; plOther is 9.
	/// </summary>
	public enum UspsshipPackageLocations{
	    plNotSet,
	    plFrontDoor,
	    plBackDoor,
	    plSideDoor,
	    plKnockOnDoor,
	    plMailRoom,
	    plOffice,
	    plReception,
	    plInMailbox,
	    plOther
	}

	public enum UspsshipPostageProviders{
	    ppNone,
	    ppEndicia
	}

	/// <summary>
	/// ctSample is 0, so an unassigned contents value is ctSample, not ctOther at 4 or
	/// ctMerchandise at 5.
	/// </summary>
	public enum UspsshipintlContents{
	    ctSample,
	    ctGift,
	    ctDocuments,
	    ctReturn,
	    ctOther,
	    ctMerchandise
	}

	public enum UspsshipintlDeliveryTypes{
	    dtAirmail,
	    dtSurface
	}

	public enum UspsshipintlImageLayouts{
	    ilOnePerFile,
	    ilAllInOneFile,
	    ilTrimOnePerFile,
	    ilTrimAllInOneFile
	}

	public enum UspsshipintlLabelImageTypes{
	    sitNone,
	    sitTIF,
	    sitJPG,
	    sitPDF,
	    sitGIF,
	    sitEPL,
	    sitPNG,
	    sitZPL
	}

	/// <summary>
	/// ndoReturn is 0 and therefore the default non-delivery option.
	/// </summary>
	public enum UspsshipintlNonDeliveryOptions{
	    ndoReturn,
	    ndoRedirect,
	    ndoAbandon
	}

	public enum UspsshipintlPostageProviders{
	    ppNone,
	    ppEndicia
	}

	public enum UspstrackPostageProviders{
	    ppNone,
	    ppEndicia
	}

	/// <summary>
	/// rtDetail is 0, as is TRecipientTypes.rtUnspecified; the shared prefix does not make them
	/// interchangeable.
	/// </summary>
	public enum UspstrackRequestTypes{
	    rtDetail,
	    rtSummary
	}
}

namespace nsoftware.core{
	/// <summary>
	/// This extends telronex40bj, so any implementer must also handle the TLS status and
	/// server-certificate callbacks.
	/// </summary>
	internal interface IErrorEventSink : telronex40bj {
		void OnError(int code, string description);
	}

	/// <summary>
	/// An implementer supplies GetObject, GetState from IStateSource and all of telronex40fj;
	/// GetState yields an ITripleSource, whose three getters return telronex40ao just as GetObject
	/// does.
	/// </summary>
	internal interface IStatefulResource : IStateSource, telronex40fj {
		telronex40ao GetObject();
	}

	/// <summary>
	/// Open returns telronex40fj and Load returns telronex40ct, the base types that the resource
	/// and content interfaces below extend, so a result from either call can be tested with is
	/// against those richer interfaces.
	/// </summary>
	internal interface IPlatformServices {
		void SetOwner(telronex40y owner);

		telronex40gf CreateObject(string name, byte[] data);

		telronex40a5[] GetItems(string name);

		/// <summary>
		/// GetHandle and SetHandle pass an IntPtr, whose width is four bytes in a 32-bit process
		/// and eight in a 64-bit one.
		/// </summary>
		IntPtr GetHandle();

		int GetCount();

		string GetValue(string name, string defaultValue);

		bool Contains(string name);

		string Lookup(string name);

		telronex40fj Open(string name, string options);

		string Convert(string name, byte[] data);

		telronex40ct Load(string name, byte[] data);

		void Store(int kind, byte[] data, string name);

		void Release();

		void SetHandle(IntPtr handle);
	}

	/// <summary>
	/// Twelve interfaces in this namespace inherit this one: IErrorEventSink, ITextEventSink,
	/// telronex40e5, IMessageEventSink, ILogEventSink, INotificationEventSink, IDataEventSink,
	/// IResultEventSink, IInfoEventSink, IWarningEventSink, IStatusCodeEventSink and
	/// ITraceEventSink; an object implementing any of them can be passed to
	/// ISecureConnection.SetEventSink.
	/// </summary>
	internal interface telronex40bj {
		void b2(string message);

		/// <summary>
		/// accept is an array, so a value the handler writes to accept[0] is visible to the caller
		/// after return; that write throws if the caller passes null or an empty array.
		/// </summary>
		void b3(byte[] certificate, string subject, string issuer, string status, bool[] accept);
	}

	/// <summary>
	/// The length is a long, so values above int.MaxValue, 2,147,483,647, fit.
	/// </summary>
	internal interface ILengthSource {
		long GetLength();
	}

	/// <summary>
	/// This sink does not inherit telronex40bj, and OnCertificate carries code and flags values
	/// that telronex40bj.b3 lacks.
	/// </summary>
	internal interface ISecureChannelEventSink {
		void OnCertificate(byte[] certificate, string subject, string issuer, string status, int code, int flags);

		/// <summary>
		/// Unlike telronex40bj.b3, accept here is a plain bool. The handler receives the
		/// value but cannot change what the caller sees.
		/// </summary>
		void OnCertificateCheck(byte[] certificate, string subject, string issuer, string status, bool accept);

		void OnError(int code, string description);

		void OnStatus(string message);
	}

	internal interface ITextEventSink : telronex40bj {
		void OnText(string text);
	}

	/// <summary>
	/// Both IStatefulResource and IStatefulContent inherit this, so each exposes the same
	/// ITripleSource shape.
	/// </summary>
	internal interface IStateSource {
		ITripleSource GetState();
	}

	/// <summary>
	/// This combines the HTTP connection callbacks with the namespace-aware XML parse callbacks and
	/// the SSL callbacks. The member set otherwise matches IHttpXmlEventSink, which does not
	/// inherit telronex40bj.
	/// </summary>
	internal interface telronex40e5 : telronex40bj {
		void d(int statusCode, string description);

		/// <summary>
		/// Seven members share the name a, three share b and two each share e and f; only their
		/// parameter lists tell them apart, so a new member cannot reuse a list already taken by
		/// the same name, such as (string, string) for a.
		/// </summary>
		void a(string connectionEvent, int statusCode, string description);

		void e(int statusCode, string description);

		void a(string field, string value);

		/// <summary>
		/// accept works the same way as in telronex40bj.b3. Writing accept[0] tells the
		/// caller whether to follow the redirect to location.
		/// </summary>
		void a(string location, bool[] accept);

		void a(string name, string value, string expires, string domain, string path, bool secure);

		void b(string httpVersion, int statusCode, string description);

		void a(byte[] text);

		void e(string text);

		void a(string ns, string element, string qualifiedName, bool isEmpty);

		void f(string prefix);

		void f(int code, string description);

		void a(string entity, string[] value);

		void g(string text);

		void h(string text);

		void i(string text);

		void b(string sectionId, string text);

		void b(string ns, string element, string qualifiedName, bool isEmpty);

		void c(string prefix, string uri);
	}

	/// <summary>
	/// A call with a single string argument binds to the second overload, one with an int and a
	/// string to the first.
	/// </summary>
	internal interface IMessageEventSink : telronex40bj {
		void OnMessage(int code, string description);

		void OnMessage(string text);
	}

	internal interface ILogEventSink : telronex40bj {
		void OnLog(string message);
	}

	internal interface ITripleSource {
		telronex40ao GetPrimary();

		telronex40ao GetSecondary();

		telronex40ao GetTertiary();
	}

	/// <summary>
	/// The base telronex40ct is the type IPlatformServices.Load returns.
	/// </summary>
	internal interface IStatefulContent : IStateSource, telronex40ct {
		telronex40ao GetItem();
	}

	internal interface IDescriptiveObject {
		string[] GetDescriptiveProps();
		bool GetShouldSerialize();
	}

	/// <summary>
	/// This sink does not extend telronex40bj, so a plain connection handler gets no certificate
	/// callbacks.
	/// </summary>
	internal interface IConnectionEventSink {
		/// <summary>
		/// OnDataIn passes raw bytes rather than a string, leaving any text decoding to the
		/// handler, and OnReadyToSend takes no arguments.
		/// </summary>
		void OnConnected(int statusCode, string description);

		void OnConnectionStatus(string connectionEvent, int statusCode, string description);

		void OnDataIn(byte[] text, bool endOfLine);

		void OnDisconnected(int statusCode, string description);

		void OnError(int code, string description);

		void OnReadyToSend();
	}

	internal interface INotificationEventSink : telronex40bj {
		void OnNotification(int code, string description);
	}

	/// <summary>
	/// IHttpTransferEventSink has the same members except OnStatus; neither interface inherits the
	/// other, so an object must implement both to be used as both.
	/// </summary>
	internal interface IHttpEventSink {
		void OnConnected(int statusCode, string description);

		void OnConnectionStatus(string connectionEvent, int statusCode, string description);

		void OnDisconnected(int statusCode, string description);

		void OnEndTransfer(int direction);

		void OnError(int code, string description);

		void OnHeader(string field, string value);

		void OnRedirect(string location, bool[] accept);

		void OnSetCookie(string name, string value, string expires, string domain, string path, bool secure);

		void OnStatus(string httpVersion, int statusCode, string description);

		void OnStartTransfer(int direction);

		/// <summary>
		/// bytesTransferred is a long, so totals beyond 2 GB fit, while percentDone is an int.
		/// </summary>
		void OnTransfer(int direction, long bytesTransferred, int percentDone, byte[] text);
	}

	internal interface IResponseSink {
		void OnBegin(int code);

		void OnResponse(int code, string name, byte[] data);
	}

	/// <summary>
	/// An implementer supplies GetTarget, GetLink from ILinkSource and the members of telronex40ct,
	/// the type Load returns.
	/// </summary>
	internal interface ILinkedContent : telronex40ct, ILinkSource {
		telronex40ao GetTarget();
	}

	internal interface IHttpTransferEventSink {
		void OnConnected(int statusCode, string description);

		void OnConnectionStatus(string connectionEvent, int statusCode, string description);

		void OnDisconnected(int statusCode, string description);

		void OnHeader(string field, string value);

		void OnRedirect(string location, bool[] accept);

		void OnSetCookie(string name, string value, string expires, string domain, string path, bool secure);

		void OnStartTransfer(int direction);

		void OnTransfer(int direction, long bytesTransferred, int percentDone, byte[] text);

		void OnEndTransfer(int direction);

		void OnError(int code, string description);
	}

	internal interface IDataEventSink : telronex40bj {
		void OnData(string data);
	}

	/// <summary>
	/// Element callbacks take only the element name, with no namespace, qualified name or isEmpty,
	/// unlike IXmlEventSink.
	/// </summary>
	internal interface ISimpleXmlEventSink {
		void OnCharacters(byte[] text);

		void OnEndElement(string element);

		void OnError(int code, string description);

		void OnIgnorableWhitespace(string text);

		void OnStartElement(string element);
	}

	/// <summary>
	/// This differs from ILinkedContent only in its base, telronex40fj rather than telronex40ct,
	/// and in the name of its getter.
	/// </summary>
	internal interface ILinkedResource : telronex40fj, ILinkSource {
		telronex40ao GetResource();
	}

	internal interface IResultEventSink : telronex40bj {
		void OnResult(int code, string description);
	}

	/// <summary>
	/// The nineteen members are seven connection and header callbacks from IHttpEventSink plus all
	/// twelve of IXmlEventSink, but this interface inherits neither, so an implementation cannot be
	/// assigned to either one.
	/// </summary>
	internal interface IHttpXmlEventSink {
		void OnConnected(int statusCode, string description);

		void OnConnectionStatus(string connectionEvent, int statusCode, string description);

		void OnDisconnected(int statusCode, string description);

		void OnHeader(string field, string value);

		void OnRedirect(string location, bool[] accept);

		void OnSetCookie(string name, string value, string expires, string domain, string path, bool secure);

		void OnStatus(string httpVersion, int statusCode, string description);

		void OnCharacters(byte[] text);

		void OnComment(string text);

		void OnEndElement(string ns, string element, string qualifiedName, bool isEmpty);

		void OnEndPrefixMapping(string prefix);

		void OnError(int code, string description);

		/// <summary>
		/// value is an array, so an entry the handler writes to value[0] is visible to the caller
		/// after return.
		/// </summary>
		void OnEvalEntity(string entity, string[] value);

		void OnIgnorableWhitespace(string text);

		void OnMeta(string text);

		void OnProcessingInstruction(string text);

		void OnSpecialSection(string sectionId, string text);

		void OnStartElement(string ns, string element, string qualifiedName, bool isEmpty);

		void OnStartPrefixMapping(string prefix, string uri);
	}

	internal interface IInfoEventSink : telronex40bj {
		void OnInfo(string info);
	}

	internal interface ILinkSource {
		telronex40ao GetLink();
	}

	internal interface IDataChannel {
		int Read(byte[] buffer, int offset, int count);

		void WriteBlock(byte[] buffer, int offset, int count, int mode, int timeout);

		void Send(byte[] data);

		void Attach(telronex40eh handler);

		void Flush();

		void Close(bool force);

		void Reset();
	}

	/// <summary>
	/// Implementing this requires GetFirst through GetSixth, GetResource, GetLink and every member
	/// of telronex40fj.
	/// </summary>
	internal interface IExtendedLinkedResource : ILinkedResource {
		telronex40ao GetFirst();

		telronex40ao GetSecond();

		telronex40ao GetThird();

		telronex40ao GetFourth();

		telronex40ao GetFifth();

		telronex40ao GetSixth();
	}

	internal interface IWarningEventSink : telronex40bj {
		void OnWarning(string warning);
	}

	internal interface IProgressSink {
		void OnProgress(int value);
	}

	/// <summary>
	/// SetChannel takes an IDataChannel, and SetCertificate takes a telronex40a5, the same type
	/// IConnectionSettings.GetCertificate returns and IPlatformServices.GetItems returns in an
	/// array.
	/// </summary>
	internal interface ISecureConnection {
		bool IsConnected();

		int Receive(byte[] buffer, int offset, int count);

		void Send(byte[] buffer, int offset, int count);

		/// <summary>
		/// This overload adds a flags argument; the three-argument Send takes none.
		/// </summary>
		void Send(byte[] buffer, int offset, int count, int flags);

		object GetState();

		void SetChannel(IDataChannel channel);

		void SetRemoteHost(string host);

		void SetParameter(string value);

		void SetEnabled(bool enabled);

		void SetCertificate(telronex40a5 certificate);

		void SetState(object state);

		void SetTimeout(int timeout);

		void SetListener(telronex40bl listener);

		void SetBlocking(bool blocking);

		void SetAutoValidate(bool autoValidate);

		/// <summary>
		/// Only the SSL callbacks can reach this sink, because the parameter type is telronex40bj.
		/// </summary>
		void SetEventSink(telronex40bj sink);

		void Shutdown();
	}

	internal interface IConnectionSettings {
		void SetHost(string host);

		string GetHost();

		void SetPort(int port);

		int GetPort();

		void SetTimeout(int timeout);

		int GetTimeout();

		void SetFlags(int flags);

		int GetFlags();

		bool IsSecure();

		bool IsConnected();

		bool IsReady();

		void SetCertificate(telronex40a5 certificate);

		telronex40a5 GetCertificate();
	}

	/// <summary>
	/// Every member here is also declared in IHttpXmlEventSink with the same signature.
	/// </summary>
	internal interface IXmlEventSink {
		void OnCharacters(byte[] text);

		void OnComment(string text);

		void OnEndElement(string ns, string element, string qualifiedName, bool isEmpty);

		void OnEndPrefixMapping(string prefix);

		void OnError(int code, string description);

		void OnEvalEntity(string entity, string[] value);

		void OnIgnorableWhitespace(string text);

		void OnMeta(string text);

		void OnProcessingInstruction(string text);

		void OnSpecialSection(string sectionId, string text);

		void OnStartElement(string ns, string element, string qualifiedName, bool isEmpty);

		void OnStartPrefixMapping(string prefix, string uri);
	}

	internal interface IStatusCodeEventSink : telronex40bj {
		void OnStatusCode(int code, string description);
	}

	internal interface IByteSource {
		byte[] GetBytes();
	}

	// delegate definitions
	internal delegate object ObjectTransform(object value);

	internal interface ITraceEventSink : telronex40bj {
		void OnTrace(string message);
	}

	/// <summary>
	/// Adds no members of its own; its static constructor gives the inherited a, b and c the
	/// numbers 0, 1 and 2.
	/// </summary>
	internal class TriStateCodes : telronex40r {
		/// <summary>
		/// The runtime runs a static constructor once, before the first TriStateCodes instance is
		/// created or a static member declared in TriStateCodes is used; because a, b and c are
		/// declared in the base, reading them through telronex40r alone does not run it.
		/// </summary>
		static TriStateCodes() {
			a = 0;
			b = 1;
			c = 2;
		}
	}
}
