/*
 * Holds the customs and international shipping settings for a shipment and turns them into XML
 * requests. t sends a label request chosen by base.au, the ay.a() value and serviceType, while g
 * and an request CN22 and CP72 customs forms. Every request builder reads the package at index 0
 * of base.e, the sender and recipient values in ayp, ayo, ayn and aym, and the shared customsItems
 * list. du handles the response by writing label, form and instruction images to files. dt, run
 * from the constructor, restores defaults, and dv maps named configuration settings onto the same
 * fields.
 */
using System;
using nsoftware.core;


#pragma warning disable 1591

namespace nsoftware.core{
	internal class telronex40b5:telronex40i8{
		
		/// <summary>
		/// Numeric codes for the enumerated settings. Outside dt, contentsType, imageLayout,
		/// nonDeliveryOption, serviceType and customsFormType change only through setters that
		/// check the value, while deliveryType is stored unchecked.
		/// </summary>
		private int contentsType;
		private int deliveryType;
		private int imageLayout;
		private int nonDeliveryOption;
		private int serviceType;
		private int customsFormType;
		/// <summary>
		/// Each entry is cast to telronex40b7 when read. All request builders walk this list, and
		/// when it is empty they write an empty ShippingContents or CustomsItems element, or no
		/// per-item keys in the DAZzle file.
		/// </summary>
		private nsoftware.core.j2cs.telronex40j customsItems = new nsoftware.core.j2cs.telronex40j();
		private telronex40be altReturnAddress1 = new telronex40be();
		private telronex40be altReturnAddress2 = new telronex40be();
		private telronex40be altReturnAddress3 = new telronex40be();
		private telronex40be altReturnAddress4 = new telronex40be();
		private telronex40be altReturnAddress5 = new telronex40be();
		private telronex40be altReturnAddress6 = new telronex40be();
		private telronex40be altReturnCountry = new telronex40be();
		private telronex40be certificateNumber = new telronex40be();
		private telronex40be comments = new telronex40be();
		private telronex40be countryOfOrigin = new telronex40be();
		private telronex40be customsFormFile = new telronex40be();
		/// <summary>
		/// Filled only by du from a response, never by a setter; ah exposes its contents as a byte
		/// array.
		/// </summary>
		private telronex40be instructionsImage = new telronex40be();
		private telronex40be instructionsFile = new telronex40be();
		private telronex40be customsSigner = new telronex40be();
		private telronex40be emcaAccount = new telronex40be();
		private telronex40be emcaPassword = new telronex40be();
		private telronex40be holdForManifest = new telronex40be();
		private telronex40be hsTariffNumber = new telronex40be();
		private telronex40be insuredNumber = new telronex40be();
		private telronex40be invoiceNumber = new telronex40be();
		private telronex40be licenseNumber = new telronex40be();
		private telronex40be otherContents = new telronex40be();
		private telronex40be postOfficeZip = new telronex40be();
		private telronex40be recipientAddress3 = new telronex40be();
		private telronex40be recipientAddress4 = new telronex40be();
		private telronex40be recipientAddress5 = new telronex40be();
		private telronex40be recipientAddress6 = new telronex40be();
		private telronex40be recipientApoFpoZip = new telronex40be();
		private telronex40be recipientCustomsReference = new telronex40be();
		private telronex40be rubberStamp1 = new telronex40be();
		private telronex40be rubberStamp2 = new telronex40be();
		private telronex40be rubberStamp3 = new telronex40be();
		private telronex40be sdrValue = new telronex40be();
		private telronex40be senderCustomsReference = new telronex40be();
		private telronex40be eelpfc = new telronex40be();
		
		/// <summary>
		/// A telronex40eh thrown while dt resets the fields is swallowed, so construction always
		/// completes; any reset steps after the throw are skipped in that case.
		/// </summary>
		public telronex40b5(object owner, object context):base(owner, context){
			try{
				dt();
			}catch(telronex40eh){}
		}
		
		public nsoftware.core.j2cs.telronex40j ag(){
			return customsItems;
		}
		
		public string ac(){
			return altReturnAddress1.a();
		}
		
		public string y(){
			return altReturnAddress2.a();
		}
		
		public string e(){
			return altReturnAddress3.a();
		}
		
		public string q(){
			return altReturnAddress4.a();
		}
		
		public string j(){
			return altReturnAddress5.a();
		}
		
		public string f(){
			return altReturnAddress6.a();
		}
		
		public string m(){
			return altReturnCountry.a();
		}
		
		/// <summary>
		/// Unlike the field-backed getters around it, this getter and the others that call b with
		/// an empty first argument and a path store nothing in this class.
		/// </summary>
		public string s(){
			return this.b("", "/CustomsBarcodeNumber");
		}
		
		public string at(){
			return certificateNumber.a();
		}
		
		public string ap(){
			return comments.a();
		}
		
		public int v(){
			return contentsType;
		}
		
		public string ab(){
			return countryOfOrigin.a();
		}
		
		public string i(){
			return customsFormFile.a();
		}
		
		public byte[] ah(){
			return instructionsImage.c();
		}
		
		public string ai(){
			return instructionsFile.a();
		}
		
		public int ak(){
			return deliveryType;
		}
		
		public string av(){
			return emcaAccount.a();
		}
		
		public string z(){
			return emcaPassword.a();
		}
		
		public string d(){
			return holdForManifest.a();
		}
		
		public string aw(){
			return hsTariffNumber.a();
		}
		
		public int ae(){
			return imageLayout;
		}
		
		public string af(){
			return this.b("", "/ParcelIndemnityCoverage");
		}
		
		public string aj(){
			return insuredNumber.a();
		}
		
		public string al(){
			return invoiceNumber.a();
		}
		
		public string l(){
			return licenseNumber.a();
		}
		
		public int w(){
			return nonDeliveryOption;
		}
		
		public string aq(){
			return this.b("", "/Notes");
		}
		
		public string h(){
			return this.b("", "/Observations");
		}
		
		public string u(){
			return otherContents.a();
		}
		
		public string @as(){
			return this.b("", "/Prohibitions");
		}
		
		public string x(){
			return recipientCustomsReference.a();
		}
		
		public string ar(){
			return this.b("", "/Regulations");
		}
		
		public string n(){
			return this.b("", "/CustomsForms");
		}
		
		public string p(){
			return this.b("", "/Restrictions");
		}
		
		public string am(){
			return this.b("", "/SDRValue");
		}
		
		public string r(){
			return sdrValue.a();
		}
		
		public string k(){
			return senderCustomsReference.a();
		}
		
		public int au(){
			return serviceType;
		}
		
		public string ad(){
			return this.b("", "/TotalValue");
		}
		
		public string o(){
			return eelpfc.a();
		}
		
		public int aa(){
			return customsFormType;
		}
		
		/// <summary>
		/// The string setters store their argument with no checking. Several names are overloaded
		/// with int setters further down, so the argument type decides which field changes: k("x")
		/// sets comments, while k(0) sets contentsType.
		/// </summary>
		public void p(string value){
			altReturnAddress1.m(value);
		}
		
		public void c(string value){
			altReturnAddress2.m(value);
		}
		
		public void i(string value){
			altReturnAddress3.m(value);
		}
		
		public void g(string value){
			altReturnAddress4.m(value);
		}
		
		public void f(string value){
			altReturnAddress5.m(value);
		}
		
		public void m(string value){
			altReturnAddress6.m(value);
		}
		
		public void l(string value){
			altReturnCountry.m(value);
		}
		
		public void d(string value){
			certificateNumber.m(value);
		}
		
		public void k(string value){
			comments.m(value);
		}
		
		/// <summary>
		/// The test accepts exactly 0 through 5, the six codes ContentsTypeName can name. For
		/// example, -1 makes the conditional yield false and throws code 528, 5 passes, and 6 fails
		/// the upper bound and throws.
		/// </summary>
		public void k(int value){
			if(!(value < 0 ? false : value < 6)){
				throw new telronex40eh(528, "Invalid value for contents type.");
			}
			contentsType = value;
		}
		
		public void e(string value){
			countryOfOrigin.m(value);
		}
		
		public void s(string value){
			customsFormFile.m(value);
		}
		
		public void r(string value){
			instructionsFile.m(value);
		}
		
		/// <summary>
		/// No range check here. DeliveryTypeName maps 0 and 1 to names and returns telronex40i0.io
		/// for any other value.
		/// </summary>
		public void m(int value){
			deliveryType = value;
		}
		
		public void b(string value){
			holdForManifest.m(value);
		}
		
		public void o(string value){
			hsTariffNumber.m(value);
		}
		
		public void i(int value){
			// Accepts 0 through 3, the four layouts named by ImageLayoutName; anything else throws
			// code 528 and leaves imageLayout unchanged.
			if(!(value < 0 ? false : value < 4)){
				throw new telronex40eh(528, "Invalid Image Layout.");
			}
			imageLayout = value;
		}
		
		public void n(string value){
			insuredNumber.m(value);
		}
		
		public void t(string value){
			invoiceNumber.m(value);
		}
		
		public void q(string value){
			licenseNumber.m(value);
		}
		
		public void h(int value){
			// Accepts 0 through 2, matching the Return, Redirect and Abandon names in
			// NonDeliveryOptionName.
			if(!(value < 0 ? false : value < 3)){
				throw new telronex40eh(528, "Invalid Non Delivery Option.");
			}
			nonDeliveryOption = value;
		}
		
		public void u(string value){
			otherContents.m(value);
		}
		
		public void a(string value){
			recipientCustomsReference.m(value);
		}
		
		public void h(string value){
			sdrValue.m(value);
		}
		
		public void j(string value){
			senderCustomsReference.m(value);
		}
		
		public void l(int value){
			// Only the four listed codes pass. IntlMailClassName and BuildIntlRequest name 82, 83
			// and 84, and WriteDazzleFile also names 78.
			if(!(value == 78 ? true : 
				value == 82 ? true : 
				value == 83 ? true :
				value == 84)){
				throw new telronex40eh(528, "USPS international service type is invalid.");
			}
			serviceType = value;
		}
		
		public void j(int value){
			// Only 1 and 2 pass. RequestLabelServerLabel turns them into Form2976 and Form2976A.
			if(!(value == 1 ? true : value == 2)){
				throw new telronex40eh(528, "USPS Endicia customs form type is invalid.");
			}
			customsFormType = value;
		}
		
		/// <summary>
		/// Builds a CN22 customs form request and sends it through c under the API name picked
		/// below. The Certify variant of both the root element and the API name is used when be()
		/// is true.
		/// </summary>
		public void g(){
			bool supported;
			telronex40eu request;
			string requestName, apiName;
			telronex40de package;
			// When base.au equals 1 this request is refused with code 528 before anything is
			// built.
			supported = !(base.au == 1);
			if(!supported){
				throw new telronex40eh(528, "Endicia does not support this functionality.");
			}
			request = new telronex40eu();
			request.a(false);
			// This first value is always replaced by one of the two branches below.
			apiName = telronex40i0.io;
			package = (telronex40de)base.e.d(0);
			if(be()){
				requestName = "CustomsCN22V2CertifyRequest";
				apiName = "CustomsCN22V2Certify";
			}else{
				requestName = "CustomsCN22V2Request";
				apiName = "CustomsCN22V2";
			}
			// The opening tag is written piece by piece so the USERID and PASSWORD attributes can
			// carry ay.b() and ay.e(). c is called with the same requestName at the end.
			request.k("<");
			request.k(requestName);
			request.k(" USERID=\"");
			request.k(((telronex40b6)this).ay.b());
			request.k("\" PASSWORD=\"");
			request.k(((telronex40b6)this).ay.e());
			request.k("\">\n");
			request.a("Option", base.k.a(), true);
			request.a("FromFirstName", ayp.g(), true);
			request.a("FromLastName", ayp.f(), true);
			request.a("FromFirm", ayp.i(), true);
			request.a("FromAddress1", ayo.h(), true);
			request.a("FromAddress2", ayo.g(), true);
			request.a("FromUrbanization", base.n.a(), true);
			request.a("FromCity", ayo.c(), true);
			request.a("FromState", ayo.j(), true);
			request.a("FromZip5", ayo.i(), true);
			request.a("FromZip4", ayo.k(), true);
			request.a("FromPhone", ayp.a(), true);
			request.a("ToAddress1", aym.h(), true);
			request.a("ToAddress2", aym.g(), true);
			request.a("ToAddress3", recipientAddress3.a(), true);
			request.a("ToAddress4", recipientAddress4.a(), true);
			request.a("ToAddress5", recipientAddress5.a(), true);
			request.a("ToAddress6", recipientAddress6.a(), true);
			request.a("ToCountry", aym.e(), true);
			request.a("ToPhone", ayn.a(), true);
			request.a("ToFax", ayn.b(), true);
			request.a("ToEmail", ayn.e(), true);
			// Passing false writes the ShippingContents items with the HSTariffNumber and
			// CountryOfOrigin elements flagged false instead of true.
			a(request, false);
			request.a("GrossPounds", ag(package.p()), true);
			request.a("GrossOunces", ai(package.p()), true);
			request.a("ImageType", s(a7()), true);
			request.a("ContentType", ContentsTypeName(v()), true);
			request.a("HSTariffNumber", hsTariffNumber.a(), true);
			request.a("CountryOfOrigin", countryOfOrigin.a(), true);
			request.a("CustomerRefNo", base.g.a(), true);
			request.a("EELPFC", eelpfc.a(), true);
			// Appends the closing element for requestName, then sends the finished text under
			// apiName.
			request.c(requestName);
			c(request.a(), apiName);
		}
		
		/// <summary>
		/// Builds a CP72 customs form request along the same lines as g. It adds the sender and
		/// recipient customs references, APO/FPO ZIP, non-delivery and alternate return address,
		/// insurance, SDR value, postage, delivery type and document number elements.
		/// </summary>
		public void an(){
			bool supported;
			telronex40eu request;
			string requestName, apiName;
			telronex40de package;
			supported = !(base.au == 1);
			if(!supported){
				throw new telronex40eh(528, "Endicia does not support this functionality.");
			}
			request = new telronex40eu();
			request.a(false);
			apiName = telronex40i0.io;
			package = (telronex40de)base.e.d(0);
			if(be()){
				requestName = "CustomsCP72V3CertifyRequest";
				apiName = "CustomsCP72V3Certify";
			}else{
				requestName = "CustomsCP72V3Request";
				apiName = "CustomsCP72V3";
			}
			request.k("<");
			request.k(requestName);
			request.k(" USERID=\"");
			request.k(((telronex40b6)this).ay.b());
			request.k("\" PASSWORD=\"");
			request.k(((telronex40b6)this).ay.e());
			request.k("\">\n");
			request.a("Option", base.k.a(), true);
			request.a("FromFirstName", ayp.g(), true);
			request.a("FromLastName", ayp.f(), true);
			request.a("FromFirm", ayp.i(), true);
			request.a("FromAddress1", ayo.h(), true);
			request.a("FromAddress2", ayo.g(), true);
			request.a("FromUrbanization", base.n.a(), true);
			request.a("FromCity", ayo.c(), true);
			request.a("FromState", ayo.j(), true);
			request.a("FromZip5", ayo.i(), true);
			request.a("FromZip4", ayo.k(), true);
			request.a("FromPhone", ayp.a(), true);
			request.a("FromCustomsReference", senderCustomsReference.a(), true);
			request.a("ToAddress1", aym.h(), true);
			request.a("ToAddress2", aym.g(), true);
			request.a("ToAddress3", recipientAddress3.a(), true);
			request.a("ToAddress4", recipientAddress4.a(), true);
			request.a("ToPostalCode", aym.d(), true);
			request.a("ToCity", aym.c(), true);
			request.a("ToCountry", aym.e(), true);
			request.a("ToAPOFPOZip5", recipientApoFpoZip.a(), true);
			request.a("ToPhone", ayn.a(), true);
			request.a("ToFax", ayn.b(), true);
			request.a("ToEmail", ayn.e(), true);
			request.a("ToReference", recipientCustomsReference.a(), true);
			request.a("NonDeliveryOption", NonDeliveryOptionName(w()), true);
			request.a("AltReturnAddress1", altReturnAddress1.a(), true);
			request.a("AltReturnAddress2", altReturnAddress2.a(), true);
			request.a("AltReturnAddress3", altReturnAddress3.a(), true);
			request.a("AltReturnAddress4", altReturnAddress4.a(), true);
			request.a("AltReturnAddress5", altReturnAddress5.a(), true);
			request.a("AltReturnAddress6", altReturnAddress6.a(), true);
			request.a("AltReturnCountry", altReturnCountry.a(), true);
			// True here makes the per-item tariff number and country of origin flagged true, where
			// the CN22 request in g passes false.
			a(request, true);
			request.a("InsuredNumber", insuredNumber.a(), true);
			request.a("InsuredAmount", package.j(), true);
			request.a("SDRInsuredValue", sdrValue.a(), true);
			request.a("Postage", package.e(), true);
			request.a("GrossPounds", ag(package.p()), true);
			request.a("GrossOunces", ai(package.p()), true);
			request.a("DeliveryType", DeliveryTypeName(ak()), true);
			request.a("ContentType", ContentsTypeName(v()), true);
			request.a("ContentTypeOther", otherContents.a(), true);
			request.a("Comments", comments.a(), true);
			request.a("LicenseNumber", licenseNumber.a(), true);
			request.a("CertificateNumber", certificateNumber.a(), true);
			request.a("InvoiceNumber", invoiceNumber.a(), true);
			request.a("ImageType", s(a7()), true);
			request.a("CustomerRefNo", base.g.a(), true);
			request.a("EELPFC", eelpfc.a(), true);
			request.c(requestName);
			c(request.a(), apiName);
		}
		
		/// <summary>
		/// Entry point for a label request. When base.au equals 1, the outcome depends on ay.a(): a
		/// label-server XML request, a DAZzle file, or code 152. Any other base.au sends the
		/// request for the chosen mail class.
		/// </summary>
		public void t(){
			bool check;
			telronex40de package;
			check = !(base.au == 1);
			if(!check){
				// When d with ay.a(), "http" and 4 returns 0, the label-server request for package
				// 0 is built and sent.
				check = !(d(((telronex40b6)this).ay.a(), "http", 4) == 0);
				if(!check){
					RequestLabelServerLabel(0);
				}else{
					// Otherwise bd(ay.a()) must be positive to write a DAZzle file with customs
					// form type 0, which WriteDazzleFile writes as "None".
					check = bd(((telronex40b6)this).ay.a()) <= 0;
					if(!check){
						WriteDazzleFile(0, 0);
					}else{
						throw new telronex40eh(152, "Invalid server.");
					}
				}
			}else{
				// Only 82, 83 and 84 send a request. After the switch, package 0's postage is set
				// from the /Postage value read through b.
				switch(serviceType){
						case 82:
							RequestExpressMailIntl();
							break;
						case 83:
							RequestFirstClassMailIntl();
							break;
						case 84:
							RequestPriorityMailIntl();
							break;
				}
				package = (telronex40de)base.e.d(0);
				package.o(this.b("", "/Postage"));
			}
		}
		
		/// <summary>
		/// Maps a service code to the MailClass text for the label-server request. Any unlisted
		/// code, including 78, gives an empty string.
		/// </summary>
		private string IntlMailClassName(int service){
			switch(service){
				case 82:
					return "ExpressMailInternational";
				case 84:
					return "PriorityMailInternational";
				case 83:
					return "FirstClassMailInternational";
				default :
					return "";
			}
		}
		
		/// <summary>
		/// Builds a LabelRequest XML document for one package, sends it, then stores each returned
		/// label page as a file and copies the tracking number, final postage, transaction ID,
		/// postmark date and postage balance from the response.
		/// </summary>
		private void RequestLabelServerLabel(int packageIndex){
			bool check;
			telronex40eu request;
			telronex40de package;
			telronex40be index, image, baseName, extension, fileName;
			int dot;
			int page;
			request = new telronex40eu();
			request.a(false);
			package = (telronex40de)base.e.d(packageIndex);
			// The Test attribute is YES when be() is true. ImageResolution is written only when
			// ays is positive, so a zero resolution leaves the attribute out.
			request.m("<LabelRequest Test=\"");
			request.k(be() ? "YES" : "NO");
			request.k("\" LabelType=\"International\" LabelSubtype=\"Integrated\" LabelSize=\"");
			request.k(r(ayv));
			request.k("\" ImageFormat=\"");
			request.k(s(ayu));
			check = ays <= 0;
			if(!check){
				request.k("\" ImageResolution=\"");
				request.k(u(ays));
			}
			request.k("\" ImageRotation=\"");
			request.k(q(ayt));
			request.k("\">\r\n");
			request.a("RequesterID", ((telronex40b6)this).ay.b());
			request.a("AccountID", ((telronex40b6)this).ay.d());
			request.a("PassPhrase", ((telronex40b6)this).ay.e());
			request.a("MailClass", IntlMailClassName(serviceType));
			d(request);
			request.a("WeightOz", package.p());
			a(request, package);
			// The MailpieceDimensions block is skipped only when length, width and height are all
			// zero; a single nonzero dimension writes all three.
			check = package.x() == 0 && package.l() == 0 && package.ae() == 0;
			if(!check){
				request.k("<MailpieceDimensions>\r\n");
				request.a("Length", package.x());
				request.a("Width", package.l());
				request.a("Height", package.ae());
				request.k("</MailpieceDimensions>\r\n");
			}
			request.a("Machinable", ayx ? "TRUE" : "FALSE");
			// These three options are sent only for service code 82, the Express class in
			// IntlMailClassName. SignatureWaiver is TRUE when package.a() is 4.
			check = !(serviceType == 82);
			if(!check){
				request.a("SignatureWaiver", package.a() == 4 ? "TRUE" : "FALSE");
				request.a("NoWeekendDelivery", bk() ? "TRUE" : "FALSE");
				request.a("SundayHolidayDelivery", b7() ? "TRUE" : "FALSE");
			}
			request.a("TrackingNumber", package.aa());
			request.a("BarcodeFormat", "");
			request.a("CostCenter", "");
			AppendTotalValue(request);
			request.a("Description", package.w());
			// customsFormType 1 writes Form2976 and 2 writes Form2976A. Any other value writes no
			// IntegratedFormType element.
			check = !(customsFormType == 1);
			if(!check)request.a("IntegratedFormType", "Form2976");else{
				check = !(customsFormType == 2);
				if(!check)request.a("IntegratedFormType", "Form2976A");
			}
			request.a("ReferenceID", package.d());
			request.a("PartnerCustomerID", base.g.a(), true);
			request.a("PartnerTransactionID", ayr.a(), true);
			request.a("BpodClientDunsNumber", "");
			request.a("RubberStamp1", rubberStamp1.a());
			request.a("RubberStamp2", rubberStamp2.a());
			request.a("RubberStamp3", rubberStamp3.a());
			request.a("POZipCode", postOfficeZip.a(), true);
			AppendCustomsInfo(request);
			request.a("FromName", ayp.d());
			request.a("FromCompany", ayp.i());
			request.a("ReturnAddress1", ayo.g());
			request.a("ReturnAddress2", ayo.h());
			request.a("FromCity", ayo.c());
			request.a("FromState", ayo.j());
			request.a("FromPostalCode", ayo.i());
			request.a("FromZIP4", ayo.k());
			request.a("FromCountry", ayo.e());
			request.a("FromPhone", ayp.a());
			request.a("FromEMail", ayp.e());
			request.a("ToName", ayn.d());
			request.a("ToCompany", ayn.i());
			request.a("ToAddress1", aym.g());
			request.a("ToAddress2", aym.h());
			request.a("ToAddress3", recipientAddress3.a());
			request.a("ToAddress4", recipientAddress4.a());
			request.a("ToCity", aym.c());
			request.a("ToState", aym.j());
			request.a("ToPostalCode", aym.i());
			request.a("ToCountryCode", aym.e(), true);
			request.a("ToPhone", ayn.a());
			request.a("ToEMail", ayn.e());
			request.k("</LabelRequest>");
			// The request goes out under the GetPostageLabelXML name with labelRequestXML as the
			// first argument. /Status and /ErrorMessage are the response paths also passed in.
			a("labelRequestXML", request.a(), "GetPostageLabelXML", false, "/Status", "/ErrorMessage");
			base.aw.o("/LabelRequestResponse/Label");
			// Each Label entry is stored under the package's file name with ".page" and its page
			// number inserted before the extension. For example, "label.png" gives
			// "label.page1.png" and "label.page2.png". A name with no dot gets no extension, so
			// "label" gives "label.page1".
			for(page = 1; page <= base.aw.o(); page++){
				index = new telronex40be();
				image = new telronex40be();
				baseName = new telronex40be();
				extension = new telronex40be();
				fileName = new telronex40be();
				index.m("[");
				index.f(page);
				index.k("]");
				base.aw.o(index.a());
				image.m(base.aw.u());
				image.f();
				baseName.m(package.g());
				dot = baseName.j(".");
				check = dot == -1;
				if(!check){
					extension.m(baseName.a().Substring(dot));
					baseName.a(dot);
				}
				fileName.m(baseName.a());
				fileName.k(".page");
				fileName.f(page);
				fileName.k(extension.a());
				a(fileName.a(), image);
				base.aw.o("..");
			}
			// The package tracking number prefers the TrackingNumber element and falls back to
			// PIC. When neither exists it is left as it was.
			check = !base.aw.h("/LabelRequestResponse/TrackingNumber");
			if(!check){
				package.u(this.b("/LabelRequestResponse", "/TrackingNumber"));
			}else{
				check = !base.aw.h("/LabelRequestResponse/PIC");
				if(!check){
					package.u(this.b("/LabelRequestResponse", "/PIC"));
				}
			}
			package.o(this.b("/LabelRequestResponse", "/FinalPostage"));
			ayr.m(this.b("/LabelRequestResponse", "/TransactionID"));
			base.o.m(this.b("/LabelRequestResponse", "/PostmarkDate"));
			base.m.m(this.b("/LabelRequestResponse", "/PostageBalance"));
		}
		
		/// <summary>
		/// Writes the CustomsInfo block for the label-server request. The restriction, importer
		/// reference and non-delivery elements are always written empty.
		/// </summary>
		private void AppendCustomsInfo(telronex40eu request){
			int index;
			telronex40b7 item;
			bool check;
			request.b("CustomsInfo");
			request.a("ContentsType", ContentsTypeName(v()));
			request.a("ContentsExplanation", comments.a());
			request.a("RestrictionType", "");
			request.a("RestrictionComments", "");
			request.a("SendersCustomsReference", base.g.a());
			request.a("ImportersCustomsReference", "");
			request.a("LicenseNumber", licenseNumber.a());
			request.a("CertificateNumber", certificateNumber.a());
			request.a("InvoiceNumber", invoiceNumber.a());
			request.a("NonDeliveryOption", "");
			request.a("InsuredNumber", insuredNumber.a());
			request.a("EelPfc", eelpfc.a());
			// With no customs items a self-closing CustomsItems element is written. Otherwise each
			// item's description, quantity, weight and value are flagged true, and its tariff
			// number and country of origin false.
			check = customsItems.a() <= 0;
			if(!check){
				request.k("<CustomsItems>\r\n");
				for(index = 0; index < customsItems.a(); index++){
					item = (telronex40b7)customsItems.d(index);
					request.k("<CustomsItem>\r\n");
					request.a("Description", item.n(), true);
					request.a("Quantity", item.q(), true);
					request.a("Weight", item.g(), true);
					request.a("Value", item.l(), true);
					request.a("HSTariffNumber", item.j(), false);
					request.a("CountryOfOrigin", item.b(), false);
					request.k("</CustomsItem>\r\n");
				}
				request.k("</CustomsItems>\r\n");
			}else{
				request.k("<CustomsItems/>\r\n");
			}
			request.c("CustomsInfo");
			// CustomsSigner and CustomsCertify are added together, and only when customsSigner.e()
			// is positive.
			check = customsSigner.e() <= 0;
			if(!check){
				request.a("CustomsSigner", customsSigner.a());
				request.a("CustomsCertify", "TRUE");
			}
		}
		
		/// <summary>
		/// Builds a DAZzle XML document for one package and hands it, with ay.a(), to a. The
		/// OutputFile attribute is built from ay.a() with ".out.xml" appended.
		/// </summary>
		private void WriteDazzleFile(int packageIndex, int formType){
			telronex40eu request;
			telronex40de package;
			int index;
			telronex40b7 item;
			telronex40be outputFile, name;
			bool check;
			int selector;
			request = new telronex40eu();
			request.a(false);
			package = (telronex40de)base.e.d(packageIndex);
			request.m("<DAZzle ");
			request.k("Prompt=\"NO\" AbortOnError=\"NO\" Test=\"");
			request.k(be() ? "YES" : "NO");
			request.k("\" Start=\"PRINTING\" OutputFile=\"");
			outputFile = new telronex40be();
			outputFile.m(((telronex40b6)this).ay.a());
			outputFile.a(0, outputFile.g(".xml"));
			outputFile.k(".out.xml");
			request.k(outputFile.a());
			request.k("\" SkipUnverified=\"NO\" AutoClose=\"YES\" AutoPrintCustomsForms=\"YES\">\r\n<Package ID=1>\r\n");
			// Maps the service code to a MailClass keyword. A code not listed writes no MailClass
			// element.
			selector = serviceType;
			switch(selector){
				case 0:
					request.a("MailClass", "NONE");
					break;
				case 83:
					request.a("MailClass", "INTLFIRST");
					break;
				case 82:
					request.a("MailClass", "INTLEXPRESS");
					break;
				case 84:
					request.a("MailClass", "INTLPRIORITY");
					break;
				case 78:
					request.a("MailClass", "INTLGXG");
					break;
			}
			d(request);
			// Picks a PackageType keyword from package.n(). For example, 3 gives FLAT and 26 gives
			// RECTPARCEL, while unlisted codes such as 5 or 20 write no PackageType.
			selector = package.n();
			if(selector <=18){
				switch(selector){
					case 1:
						request.a("PackageType", "POSTCARD");
						break;
					case 2:
						request.a("PackageType", "ENVELOPE");
						break;
					case 3:
						request.a("PackageType", "FLAT");
						break;
					case 18:
						request.a("PackageType", "FLATRATEBOX");
						break;
					case 4:
						request.a("PackageType", "FLATRATEENVELOPE");
						break;
				}
			}else{
				switch(selector){
					case 21:
						request.a("PackageType", "FLATRATELARGEBOX");
						break;
					case 26:
						request.a("PackageType", "RECTPARCEL");
						break;
					case 27:
						request.a("PackageType", "NONRECTPARCEL");
						break;
				}
			}
			request.a("WeightOz", package.p());
			request.a("Width", package.l());
			request.a("Length", package.x());
			request.a("Depth", package.ae());
			// NonMachinable and Stealth are the inverse of ayx and ayw, so ayx true writes
			// NonMachinable FALSE. OversizeRate is TRUE only when package.b() is 2.
			request.a("NonMachinable", ayx ? "FALSE" : "TRUE");
			request.a("OversizeRate", package.b() == 2 ? "TRUE" : "FALSE");
			request.a("Stealth", ayw ? "FALSE" : "TRUE");
			request.a("SignatureWaiver", package.a() == 4 ? "TRUE" : "FALSE");
			check = !(serviceType == 70);
			if(!check){
				request.a("ExpressMailPremiumService", b5() ? "TRUE" : "FALSE");
				request.a("NoHolidayDelivery", b7() ? "TRUE" : "FALSE");
				request.a("NoWeekendDelivery", bk() ? "TRUE" : "FALSE");
			}
			check = !(serviceType == 78);
			if(!check){
				// ReturnToSender is written only for service code 78.
				request.a("ReturnToSender", "TRUE");
			}
			// The Services element is a single tag with ON/OFF attributes. CertifiedMail is always
			// OFF, and SignatureConfirmation is OFF exactly when SignatureWaiver above is TRUE.
			request.k("<Services RegisteredMail=\"");
			request.k(bw() ? "ON" : "OFF");
			request.k("\" InsuredMail=\"");
			request.k(t(base.at));
			request.k("\" CertifiedMail=\"");
			request.k("OFF");
			request.k("\" RestrictedDelivery=\"");
			request.k(bq() ? "ON" : "OFF");
			request.k("\" CertificateOfMailing=\"");
			request.k(bg() ? "ON" : "OFF");
			request.k("\" ReturnReceipt=\"");
			request.k(bu() ? "ON" : "OFF");
			request.k("\" SignatureConfirmation=\"");
			request.k(package.a() == 4 ? "OFF" : "ON");
			request.k("\" COD=\"");
			request.k(by() ? "ON" : "OFF");
			request.k("\" />");
			request.a("CostCenter", "");
			request.a("Value", "");
			request.a("Description", package.w());
			// formType 0 to 3 maps to None, CN22, CP72 and GEM. t always passes 0, and other
			// values write no element.
			selector = formType;
			switch(selector){
				case 0:
					request.a("CustomsFormType", "None");
					break;
				case 1:
					request.a("CustomsFormType", "CN22");
					break;
				case 2:
					request.a("CustomsFormType", "CP72");
					break;
				case 3:
					request.a("CustomsFormType", "GEM");
					break;
			}
			// Customs items become numbered keys starting at 1, so the second item writes
			// CustomsQuantity2, CustomsWeight2, CustomsDescription2, CustomsValue2 and
			// CustomsCountry2.
			for(index = 0; index < customsItems.a(); index++){
				item = (telronex40b7)customsItems.d(index);
				name = new telronex40be();
				name.m("CustomsQuantity");
				name.f(index + 1);
				request.a(name.a(), item.q());
				name.m("CustomsWeight");
				name.f(index + 1);
				request.a(name.a(), item.g());
				name.m("CustomsDescription");
				name.f(index + 1);
				request.a(name.a(), item.n());
				name.m("CustomsValue");
				name.f(index + 1);
				request.a(name.a(), item.l());
				name.m("CustomsCountry");
				name.f(index + 1);
				request.a(name.a(), item.b());
			}
			request.a("ContentsType", ContentsTypeName(v()));
			check = customsSigner.e() <= 0;
			if(!check){
				request.a("CustomsSigner", customsSigner.a());
				request.a("CustomsCertify", "TRUE");
			}
			// The trailing endorsement, recipient detail, rubber stamp and return address elements
			// are written empty or from the recipient values, not from this class's rubber stamp
			// or alternate return address fields.
			request.a("EndorsementLine", "");
			request.a("ReferenceID", package.d());
			request.a("ToName", ayn.d());
			request.a("ToTitle", "");
			request.a("ToCompany", ayn.i());
			request.a("ToAddress1", aym.g());
			request.a("ToAddress2", aym.h());
			request.a("ToCity", aym.c());
			request.a("ToState", aym.j());
			request.a("ToPostalCode", aym.i());
			request.a("ToZIP4", aym.k());
			request.a("ToCountry", aym.e());
			request.a("ToDeliveryPoint", "");
			request.a("ToCarrierRoute", "");
			request.a("ToReturnCode", "");
			request.a("ToEMail", ayn.e());
			request.a("ToPhone", ayn.a());
			request.a("RubberStamp1", "");
			request.a("RubberStamp2", "");
			request.a("RubberStamp3", "");
			request.a("ReturnAddress1", "");
			request.a("ReturnAddress2", "");
			request.a("ReturnAddress3", "");
			request.a("ReturnAddress4", "");
			request.a("ReturnAddress5", "");
			request.a("ReturnAddress6", "");
			request.k("</Package>\r\n</DAZzle>");
			a(((telronex40b6)this).ay.a(), (telronex40be)request);
		}
		
		/// <summary>
		/// Sums the customs item values in whole cents, then writes the sum as a Value element with
		/// exactly two digits after the point.
		/// </summary>
		private void AppendTotalValue(telronex40eu request){
			int cents, index;
			telronex40b7 item;
			telronex40be value, total;
			bool check;
			cents = 0;
			for(index = 0; index < customsItems.a(); index++){
				item = (telronex40b7)customsItems.d(index);
				// Each item value is split at the '.': the whole part adds its value times 100
				// cents and the digits after the point are added as cents. A single digit counts
				// as tenths, so "12.5" gives 1200 + 50 = 1250.
				cents += bc(item.l()) * 100;
				value = new telronex40be();
				value.m(item.l());
				check = value.b('.') <= -1;
				if(!check){
					value.b(value.b('.') + 1);
					cents += value.e() == 0 ? 0 : (value.e() == 1 ? bc(value.a()) * 10 : bc(value.a()));
				}
			}
			total = new telronex40be();
			// Whole units come from subtracting the remainder before dividing, and a remainder
			// under 10 gets a leading zero. For example, 1205 cents gives 12, ".", "0" and "5",
			// which is "12.05", while 1250 cents gives "12.50".
			total.f((cents - cents % 100) / 100);
			total.k(".");
			check = cents % 100 >= 10;
			if(!check){
				total.f(0);
			}
			total.f(cents % 100);
			request.a("Value", total.a());
		}
		
		/// <summary>
		/// Builds the first-class request with code 83 and sends it under the Certify API name when
		/// be() is true. The priority and express methods below follow the same pattern with 84 and
		/// 82.
		/// </summary>
		private void RequestFirstClassMailIntl(){
			telronex40eu request;
			request = new telronex40eu();
			request.a(false);
			BuildIntlRequest(request, 83);
			if(be()){
				c(request.a(), "FirstClassMailIntlCertify");
			}else{
				c(request.a(), "FirstClassMailIntl");
			}
		}
		
		private void RequestPriorityMailIntl(){
			telronex40eu request;
			request = new telronex40eu();
			request.a(false);
			BuildIntlRequest(request, 84);
			if(be()){
				c(request.a(), "PriorityMailIntlCertify");
			}else{
				c(request.a(), "PriorityMailIntl");
			}
		}
		
		private void RequestExpressMailIntl(){
			telronex40eu request;
			request = new telronex40eu();
			request.a(false);
			BuildIntlRequest(request, 82);
			if(be()){
				c(request.a(), "ExpressMailIntlCertify");
			}else{
				c(request.a(), "ExpressMailIntl");
			}
		}
		
		/// <summary>
		/// Writes the body of a mail-class request. Code 83 leaves out every customs reference,
		/// non-delivery, container, insurance number and amount, document number and POZipCode
		/// element that the other two classes send.
		/// </summary>
		private void BuildIntlRequest(telronex40eu request, int mailClass){
			telronex40be requestName;
			telronex40de package;
			bool check;
			requestName = new telronex40be();
			// The root name is the class name, an optional "Certify" and "Request". For example,
			// 84 with be() true gives PriorityMailIntlCertifyRequest. A code other than 82, 83 or
			// 84 throws 508 before anything is written.
			switch(mailClass){
				case 83:
					requestName.m("FirstClassMailIntl");
					break;
				case 84:
					requestName.m("PriorityMailIntl");
					break;
				case 82:
					requestName.m("ExpressMailIntl");
					break;
				default:
					throw new telronex40eh(508, "Invalid Request Type.");
			}
			check = !be();
			if(!check){
				requestName.k("Certify");
			}
			requestName.k("Request");
			request.k("<");
			request.k(requestName.a());
			request.k(" USERID=\"");
			request.k(((telronex40b6)this).ay.b());
			request.k("\" PASSWORD=\"");
			request.k(((telronex40b6)this).ay.e());
			request.k("\">\n");
			// Revision 2, and the Size element near the end, are added only when an EELPFC value
			// is set.
			check = eelpfc.e() <= 0;
			if(!check){
				request.a("Revision", "2");
			}
			request.a("Option", ay());
			request.a("ImageParameters", a3());
			request.a("FromFirstName", ayp.g(), true);
			request.a("FromMiddleInitial", ayp.c());
			request.a("FromLastName", ayp.f(), true);
			request.a("FromFirm", ayp.i());
			request.a("FromAddress1", ayo.g(), true);
			request.a("FromAddress2", ayo.h(), true);
			request.a("FromUrbanization", a8());
			request.a("FromCity", ayo.c(), true);
			request.a("FromState", ayo.j(), true);
			request.a("FromZip5", ayo.i(), true);
			request.a("FromZip4", ayo.k());
			request.a("FromPhone", ayp.a(), true);
			check = mailClass == 83;
			if(!check){
				request.a("FromCustomsReference", k());
			}
			request.a("ToName", ayn.d(), true);
			request.a("ToFirm", ayn.i(), true);
			request.a("ToAddress1", aym.g(), true);
			request.a("ToAddress2", aym.h());
			request.a("ToAddress3", recipientAddress3.a());
			request.a("ToCity", aym.c(), true);
			request.a("ToProvince", aym.j());
			request.a("ToCountry", aym.e(), true);
			request.a("ToPostalCode", aym.d(), true);
			// The P.O. box flag is Y when bit value 2 is set in aym.f(). For example, 3 gives Y
			// and 1 gives N.
			request.a("ToPOBoxFlag", (aym.f() & 2) != 0 ? "Y" : "N");
			request.a("ToPhone", ayn.a());
			request.a("ToFax", ayn.b());
			request.a("ToEmail", ayn.e());
			package = (telronex40de)base.e.d(0);
			check = mailClass == 83;
			if(!check){
				request.a("ToCustomsReference", x());
				request.a("NonDeliveryOption", NonDeliveryOptionName(w()));
				// The alternate return address lines are sent only when nonDeliveryOption is 1,
				// the Redirect option.
				check = !(w() == 1);
				if(!check){
					request.a("AltReturnAddress1", ac());
					request.a("AltReturnAddress2", y());
					request.a("AltReturnAddress3", e());
					request.a("AltReturnAddress4", q());
					request.a("AltReturnAddress5", j());
					request.a("AltReturnAddress6", f());
					request.a("AltReturnCountry", m());
				}
				request.a("Container", ContainerName(package.n()));
			}
			c(request);
			// Insured=Y is written only for code 84 when bd of the insured amount is positive and
			// f with that amount and "0.00" is nonzero. Every other case skips the element.
			check = !(mailClass == 84 && bd(package.j()) > 0) || f(package.j(), "0.00") == 0;
			if(!check){
				request.a("Insured", "Y");
			}
			check = mailClass == 83;
			if(!check){
				request.a("InsuredNumber", aj());
				request.a("InsuredAmount", package.j());
			}
			request.a("Postage", package.e(), true);
			request.a("GrossPounds", ag(package.p()));
			request.a("GrossOunces", ai(package.p()));
			request.a("ContentType", ContentsTypeName(v()));
			// ContentTypeOther is sent only for contents type 4, which ContentsTypeName names
			// Other.
			check = !(v() == 4);
			if(!check){
				request.a("ContentTypeOther", u());
			}
			request.a("Agreement", "Y");
			check = mailClass == 83;
			if(!check){
				request.a("Comments", ap());
				request.a("LicenseNumber", l());
				request.a("CertificateNumber", at());
				request.a("InvoiceNumber", al());
			}
			request.a("ImageType", s(a7()));
			request.a("ImageLayout", ImageLayoutName(ae()));
			request.a("CustomerRefNo", ba());
			check = mailClass == 83;
			if(!check){
				request.a("POZipCode", bc());
			}
			request.a("LabelDate", a0());
			request.a("EMCAAccount", av());
			request.a("EMCAPassword", z());
			request.a("HoldForManifest", d());
			request.a("EELPFC", o());
			check = eelpfc.e() <= 0;
			if(!check){
				request.a("Size", "REGULAR");
			}
			request.c(requestName.a());
		}
		
		/// <summary>
		/// Shorthand for writing ShippingContents with the tariff number and country of origin
		/// flagged true.
		/// </summary>
		public void c(telronex40eu request){
			a(request, true);
		}
		
		/// <summary>
		/// Writes one ItemDetail per customs item. The required flag applies only to HSTariffNumber
		/// and CountryOfOrigin, and the other four elements are always flagged true. An empty list
		/// writes a self-closing ShippingContents.
		/// </summary>
		public void a(telronex40eu request, bool required){
			bool check;
			int index;
			telronex40b7 item;
			// NetPounds and NetOunces are both derived from the same item.g() weight, through ag
			// and ai.
			check = customsItems.a() <= 0;
			if(!check){
				request.k("<ShippingContents>\r\n");
				for(index = 0; index < customsItems.a(); index++){
					item = (telronex40b7)customsItems.d(index);
					request.k("<ItemDetail>\r\n");
					request.a("Description", item.n(), true);
					request.a("Quantity", item.q(), true);
					request.a("Value", item.l(), true);
					request.a("NetPounds", ag(item.g()), true);
					request.a("NetOunces", ai(item.g()), true);
					request.a("HSTariffNumber", item.j(), required);
					request.a("CountryOfOrigin", item.b(), required);
					request.k("</ItemDetail>\r\n");
				}
				request.k("</ShippingContents>\r\n");
			}else{
				request.k("<ShippingContents/>\r\n");
			}
		}
		
		/// <summary>
		/// Processes a response before base.du runs. A LabelImage response sets the package barcode
		/// number and writes the label pages. Otherwise a CN22 or CP72 form response writes the
		/// form and instruction images.
		/// </summary>
		public override void du(){
			telronex40be path;
			telronex40de package;
			telronex40be image;
			int pageCount, page;
			string pageKey;
			telronex40be baseName, extension, fileName;
			int dot;
			telronex40be imageKey, formImage, page1Image, page2Image, page3Image, page4Image, page5Image;
			path = new telronex40be();
			package = (telronex40de)base.e.d(0);
			base.aw.o("/");
			// The lookup prefix is "/" followed by base.aw.r(); it is used for every b call below
			// except the extra label page lookups.
			path.c('/');
			path.k(base.aw.r());
			package.o(this.b(path.a(), "/Postage"));
			base.aw.o("/");
			if(base.aw.h("LabelImage")){
				image = new telronex40be();
				package.u(this.b(path.a(), "/BarcodeNumber"));
				image.m(this.b(path.a(), "/LabelImage"));
				image.f();
				pageCount = 0;
				if(image.e() > 0){
					// Finds the highest page from 6 down to 2 whose PageNImage value is non-empty.
					// For example, with only Page2Image and Page3Image present the loop stops at
					// 3. With none present it ends with page equal to 1, so only the main label is
					// written. pageCount stays 0 when the label image is empty.
					for(page = 6; page > 1; page--){
						pageKey = "/Page" + page + "Image";
						if(bd(this.b(path.a(), pageKey)) > 0){
							break;
						}
					}
					pageCount = page;
				}
				// Files are written only when the package has a file name. The main image keeps
				// that name and pages 2 onward use the ".pageN" form, such as "label.page2.png".
				if(bd(package.g()) > 0){
					baseName = new telronex40be();
					extension = new telronex40be();
					fileName = new telronex40be();
					baseName.m(package.g());
					dot = baseName.j(".");
					if(dot != -1){
						extension.m(baseName.a().Substring(dot));
						baseName.a(dot);
					}
					a(package.g(), image);
					for(page = 2; page <= pageCount; page++){
						imageKey = new telronex40be();
						fileName.m(baseName.a());
						fileName.k(".page");
						fileName.f(page);
						fileName.k(extension.a());
						imageKey.m("/Page");
						imageKey.f(page);
						imageKey.k("Image");
						image.m(this.b("", imageKey.a()));
						image.f();
						a(fileName.a(), image);
					}
				}
			}else{
				if(base.aw.h("CN22V2FormImage") || base.aw.h("CP72V3Page1Image")){
					formImage = new telronex40be();
					page1Image = new telronex40be();
					page2Image = new telronex40be();
					page3Image = new telronex40be();
					page4Image = new telronex40be();
					page5Image = new telronex40be();
					formImage.m(this.b(path.a(), "/CN22V2FormImage"));
					formImage.f();
					// A non-empty CN22 form image selects the CN22 instructions image; otherwise
					// the CP72 instructions image is used.
					if(formImage.e() > 0){
						instructionsImage.m(this.b(path.a(), "/CN22V2InstructionsImage"));
						instructionsImage.f();
					}else{
						instructionsImage.m(this.b(path.a(), "/CP72V3InstructionsImage"));
						instructionsImage.f();
					}
					page1Image.m(this.b(path.a(), "/CP72V3Page1Image"));
					page1Image.f();
					page2Image.m(this.b(path.a(), "/CP72V3Page2Image"));
					page2Image.f();
					page3Image.m(this.b(path.a(), "/CP72V3Page3Image"));
					page3Image.f();
					page4Image.m(this.b(path.a(), "/CP72V3Page4Image"));
					page4Image.f();
					page5Image.m(this.b(path.a(), "/CP72V3Page5Image"));
					page5Image.f();
					// With a form file name set, a CN22 image is written under that exact name.
					// Otherwise all five CP72 pages are written, with ".page1" to ".page5"
					// inserted before the extension, even if some page images are empty.
					if(customsFormFile.e() > 0){
						if(formImage.e() > 0){
							a(i(), formImage);
						}else{
							baseName = new telronex40be();
							extension = new telronex40be();
							fileName = new telronex40be();
							baseName.m(i());
							dot = baseName.j(".");
							if(dot != -1){
								extension.m(baseName.a().Substring(dot));
								baseName.a(dot);
							}
							for(page = 1; page <= 5; page++){
								fileName.m(baseName.a());
								fileName.k(".page");
								fileName.f(page);
								fileName.k(extension.a());
								switch(page){
									case 1:
										a(fileName.a(), page1Image);
										break;
									case 2:
										a(fileName.a(), page2Image);
										break;
									case 3:
										a(fileName.a(), page3Image);
										break;
									case 4:
										a(fileName.a(), page4Image);
										break;
									case 5:
										a(fileName.a(), page5Image);
										break;
								}
							}
						}
					}
					// The instructions image is written under the instructions file name whether
					// or not a form file name was set.
					a(ai(), instructionsImage);
				}
			}
			base.du();
		}
		
		/// <summary>
		/// Restores defaults. The int settings go through their validating setters with values each
		/// one accepts, such as 0 for contents type and 1 for customs form type. serviceType is set
		/// directly to 82, and base.dt runs last.
		/// </summary>
		public override void dt(){
			customsItems.Clear();
			customsSigner.g();
			p("");
			c("");
			i("");
			g("");
			f("");
			m("");
			l("");
			d("");
			k("");
			k(0);
			countryOfOrigin.g();
			customsFormFile.g();
			instructionsImage.g();
			instructionsFile.g();
			deliveryType = 0;
			hsTariffNumber.g();
			i(0);
			n("");
			t("");
			ayv = 0;
			ays = 0;
			ayt = 0;
			q("");
			p(3);
			ayx = true;
			h(0);
			u("");
			this.a("");
			recipientAddress3.g();
			recipientAddress4.g();
			recipientAddress5.g();
			recipientAddress6.g();
			recipientApoFpoZip.g();
			rubberStamp1.g();
			rubberStamp2.g();
			rubberStamp3.g();
			j("");
			serviceType = 82;
			sdrValue.g();
			eelpfc.g();
			j(1);
			base.dt();
		}
		
		/// <summary>
		/// Maps the four accepted layout codes to their request keywords; any other code gives an
		/// empty string.
		/// </summary>
		private string ImageLayoutName(int layout){
			switch(layout){
				case 0:
					return "ONEPERFILE";
				case 1:
					return "ALLINONEFILE";
				case 2:
					return "TRIMONEPERFILE";
				case 3:
					return "TRIMALLINONEFILE";
				default :
					return "";
			}
		}
		
		/// <summary>
		/// The same six codes get three spellings. With base.au equal to 1 and d returning 0, the
		/// names are mixed case, such as ReturnedGoods. With base.au equal to 1 otherwise, they are
		/// upper case, such as RETURNEDGOODS. With any other base.au they are upper case too, but 3
		/// becomes RETURN.
		/// </summary>
		private string ContentsTypeName(int type){
			bool check;
			check = !(base.au == 1);
			if(!check){
				check = !(d(((telronex40b6)this).ay.a(), "http", 4) == 0);
				if(!check){
					switch(type){
						case 0:
							return "Sample";
						case 1:
							return "Gift";
						case 2:
							return "Documents";
						case 3:
							return "ReturnedGoods";
						case 4:
							return "Other";
						case 5:
							return "Merchandise";
						default :
							return "";
					}
				}else{
					switch(type){
						case 0:
							return "SAMPLE";
						case 1:
							return "GIFT";
						case 2:
							return "DOCUMENTS";
						case 3:
							return "RETURNEDGOODS";
						case 4:
							return "OTHER";
						case 5:
							return "MERCHANDISE";
						default :
							return "";
					}
				}
			}else{
				switch(type){
					case 0:
						return "SAMPLE";
					case 1:
						return "GIFT";
					case 2:
						return "DOCUMENTS";
					case 3:
						return "RETURN";
					case 4:
						return "OTHER";
					case 5:
						return "MERCHANDISE";
					default :
						return "";
				}
			}
		}
		
		/// <summary>
		/// Only packaging codes 4 and 31 have container names. Every other code, including 0, gives
		/// an empty string, which is still written as the Container element.
		/// </summary>
		private string ContainerName(int packaging){
			switch(packaging){
				case 0:
					return "";
				case 4:
					return "FLATRATEENV";
				case 31:
					return "VARIABLE";
			}
			return "";
		}
		
		/// <summary>
		/// Indexed by the 0 to 2 range that h accepts; other values give an empty string.
		/// </summary>
		private string NonDeliveryOptionName(int option){
			switch(option){
				case 0:
					return "Return";
				case 1:
					return "Redirect";
				case 2:
					return "Abandon";
				default :
					return "";
			}
		}
		
		/// <summary>
		/// Codes other than 0 and 1 return telronex40i0.io rather than an empty string.
		/// </summary>
		private string DeliveryTypeName(int type){
			switch(type){
				case 0:
					return "Airmail";
				case 1:
					return "Surface";
				default :
					return telronex40i0.io;
			}
		}
		
		/// <summary>
		/// Handles named configuration settings. For each known name, config.b() false returns the
		/// current value. Otherwise the value from config.c() is stored and the method falls
		/// through to return telronex40i0.io. Unrecognised names go to base.dv.
		/// </summary>
		protected internal override string dv(telronex40aa config){
			if(config.a("AltReturnAddress1")){
				if(!config.b()){
					return ac();
				}
				p(config.c());
			}else{
				if(config.a("AltReturnAddress2")){
					if(!config.b()){
						return y();
					}
					c(config.c());
				}else{
					if(config.a("AltReturnAddress3")){
						if(!config.b()){
							return e();
						}
						i(config.c());
					}else{
						if(config.a("AltReturnAddress4")){
							if(!config.b()){
								return q();
							}
							g(config.c());
						}else{
							if(config.a("AltReturnAddress5")){
								if(!config.b()){
									return j();
								}
								f(config.c());
							}else{
								if(config.a("AltReturnAddress6")){
									if(!config.b()){
										return f();
									}
									m(config.c());
								}else{
									if(config.a("AltReturnCountry")){
										if(!config.b()){
											return m();
										}
										l(config.c());
									}else{
										if(config.a("OtherContents")){
											if(!config.b()){
												return u();
											}
											u(config.c());
										}else{
											if(config.a("HoldForManifest")){
												if(!config.b()){
													return d();
												}
												b(config.c());
											}else{
												// SenderUrbanization is read from a8() and written
												// through x, so it is not stored in a field of this
												// class.
												if(config.a("SenderUrbanization")){
													if(!config.b()){
														return a8();
													}
													x(config.c());
												}else{
													if(config.a("RecipientAddress3")){
														if(!config.b()){
															return recipientAddress3.a();
														}
														recipientAddress3.m(config.c());
													}else{
														if(config.a("RecipientAddress4")){
															if(!config.b()){
																return recipientAddress4.a();
															}
															recipientAddress4.m(config.c());
														}else{
															if(config.a("RecipientAddress5")){
																if(!config.b()){
																	return recipientAddress5.a();
																}
																recipientAddress5.m(config.c());
															}else{
																if(config.a("RecipientAddress6")){
																	if(!config.b()){
																		return recipientAddress6.a();
																	}
																	recipientAddress6.m(config.c());
																}else{
																	if(config.a("RecipientAPOFPOZip")){
																		if(!config.b()){
																			return recipientApoFpoZip.a();
																		}
																		recipientApoFpoZip.m(config.c());
																	}else{
																		if(config.a("CustomsSigner")){
																			if(!config.b()){
																				return customsSigner.a();
																			}else{
																				customsSigner.m(config.c());
																			}
																		}else{
																			if(config.a("RubberStamp1")){
																				if(!config.b()){
																					return rubberStamp1.a();
																				}
																				rubberStamp1.m(config.c());
																			}else{
																				if(config.a("RubberStamp2")){
																					if(!config.b()){
																						return rubberStamp2.a();
																					}
																					rubberStamp2.m(config.c());
																				}else{
																					if(config.a("RubberStamp3")){
																						if(!config.b()){
																							return rubberStamp3.a();
																						}
																						rubberStamp3.m(config.c());
																					}else{
																						if(config.a("EELPFC")){
																							if(!config.b()){
																								return o();
																							}
																							eelpfc.m(config.c());
																						}else{
																							// Read back as telronex40i0.io joined with the
																							// number. Written from config.g() through j, so any
																							// value other than 1 or 2 throws code 528.
																							if(config.a("CustomsFormType")){
																								if(!config.b()){
																									return telronex40i0.io + aa();
																								}
																								j(config.g());
																							}else{
																								return base.dv(config);
																							}
																						}
																					}
																				}
																			}
																		}
																	}
																}
															}
														}
													}
												}
											}
										}
									}
								}
							}
						}
					}
				}
			}
			return telronex40i0.io;
		}
	}
}
