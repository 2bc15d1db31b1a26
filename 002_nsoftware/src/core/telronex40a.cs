/*
 * Builds XML request bodies for shipping labels, confirmation numbers and carrier pickups from
 * this object's fields and the inherited sender, recipient and package data, hands each body to c
 * or a, and then copies reply values read through b(prefix, name) lookups back into the package
 * and into fields. Label work starts at l() for package 0 or s() for every package, and each picks
 * getUspsLabel, getEndiciaLabel or getDazzleLabel from au and ay.a(); getUspsLabel then picks one
 * of four request builders. The pickup methods e, g and w hand over to h, i and v when au is 1,
 * and in the other case they run parsePickupResponse, which overwrites sender fields and the four
 * package counts. dt() restores the defaults that every builder starts from, and dv() reads or
 * writes the settings named in it.
 */
using System;
using nsoftware.InShip;
namespace nsoftware.core
{
	#pragma warning disable 1591

	internal class telronex40a : telronex40i8
	{
        private bool addressServiceRequested;
        private bool automationRate;
        private bool allowBadAddress;
        private bool rmaBarcode;
        private bool standardizeAddress;
        /// <summary>
        /// The four counts are set through k, i, l and j, written as the ExpressMail,
        /// International, OtherPackages and PriorityMail Count entries of the schedule and change
        /// requests in w() and g(string), and zeroed and then refilled by parsePickupResponse.
        /// </summary>
        private int expressMailCount;
        private int internationalCount;
        private int otherPackagesCount;
        private int priorityMailCount;
        /// <summary>
        /// Set through the EndiciaLabelType setting. 0, 1 and 2 choose the LabelType word in
        /// getEndiciaLabel, 1 also turns CertifiedMail on in getEndiciaLabel and getDazzleLabel,
        /// and 2 replaces the Stealth element with IncludePostage. Any other value is stored as
        /// given, and getEndiciaLabel then writes an empty LabelType attribute because its switch
        /// has no default.
        /// </summary>
        private int endiciaLabelType;
        /// <summary>
        /// Kept in the range 0 to 9 by m(int). getPackageLocationName turns it into the
        /// PackageLocation text of the schedule and change requests.
        /// </summary>
        private int packageLocation;
        /// <summary>
        /// Only 70 to 76 get in through o(int), and dt() sets 72. The value 70 sends getUspsLabel
        /// to the express builder and adds the express-only elements in getEndiciaLabel and
        /// getDazzleLabel.
        /// </summary>
        private int serviceType;
        /// <summary>
        /// Sent as EstimatedWeight only by the schedule and change requests that run when au is not
        /// 1. parsePickupResponse replaces it with the value in the reply.
        /// </summary>
        private int estimatedWeight;

        /// <summary>
        /// pduAddress supplies the PDU elements and permitIssuingAddress the PermitIssuingPO
        /// elements of the merchandise return request in g(). dt() calls a() on both, and
        /// a(telronex40at) and b(telronex40at) swap in other instances.
        /// </summary>
        private telronex40at pduAddress = new telronex40at();
        private telronex40at permitIssuingAddress = new telronex40at();

        /// <summary>
        /// Filled from pickup replies by parsePickupResponse, i(string) and v(), and also read or
        /// written through the CarrierRoute setting in dv.
        /// </summary>
        private telronex40be carrierRoute = new telronex40be();
        private telronex40be emcaAccount = new telronex40be();
        private telronex40be emcaPassword = new telronex40be();
        /// <summary>
        /// Written as FacilityID only in the hold-for-pickup form of getExpressMailLabel, and read
        /// or written through the FacilityId setting.
        /// </summary>
        protected internal telronex40be bac = new telronex40be();
        /// <summary>
        /// insuranceCost and zone are filled only from the merchandise return reply in g(), and p()
        /// and e() return them.
        /// </summary>
        private telronex40be insuranceCost = new telronex40be();
        private telronex40be permitNumber = new telronex40be();
        private telronex40be zone = new telronex40be();
        /// <summary>
        /// Of the code in this class, only getEndiciaLabel reads this field, as POZipCode, and only
        /// dt() changes it.
        /// </summary>
        private telronex40be endiciaPoZipCode = new telronex40be();
        /// <summary>
        /// Sent as RMA in the merchandise return request. RMABarcode there comes from the separate
        /// rmaBarcode flag.
        /// </summary>
        private telronex40be rma = new telronex40be();
        /// <summary>
        /// Sent as Extension in the pickup schedule and change requests, refilled by
        /// parsePickupResponse, and exposed through the SenderPhoneExt setting.
        /// </summary>
        private telronex40be senderPhoneExt = new telronex40be();

        /// <summary>
        /// Written as SortType in getEndiciaLabel and emptied by dt(). This class has no setter for
        /// it.
        /// </summary>
        private telronex40be sortType = new telronex40be();
        /// <summary>
        /// Sent in the schedule and change requests, refilled by parsePickupResponse, and exposed
        /// through the SpecialInstructions setting.
        /// </summary>
        private telronex40be specialInstructions = new telronex40be();


		/// <summary>
		/// Runs dt() so a new instance starts from the same defaults that a later reset gives. A
		/// telronex40eh thrown during that reset is caught and dropped, so construction still
		/// completes.
		/// </summary>
		public telronex40a(object obj, object obj2) : base(obj, obj2)
		{
            try {
                dt();
            } catch (telronex40eh) {
            }
        }

        public telronex40at f()
        {
            return pduAddress;
        }

        public void a(telronex40at address)
        {
            pduAddress = address;
        }

        public telronex40at i()
        {
            return permitIssuingAddress;
        }

        public void b(telronex40at address)
        {
            permitIssuingAddress = address;
        }

        public bool k()
        {
            return addressServiceRequested;
        }

        /// <summary>
        /// Reads "/Postnet" with an empty prefix. ab() reads "/GetPostnet" instead, and the
        /// read-only Postnet setting in dv returns ab(), not this method.
        /// </summary>
        public string m()
        {
            return this.b("", "/Postnet");
        }

        public int r()
        {
            return expressMailCount;
        }

        public int x()
        {
            return internationalCount;
        }

        public int n()
        {
            return otherPackagesCount;
        }

        public int z()
        {
            return priorityMailCount;
        }

        public string d()
        {
            return emcaAccount.a();
        }

        public string o()
        {
            return emcaPassword.a();
        }

        public string p()
        {
            return insuranceCost.a();
        }

        public int y()
        {
            return packageLocation;
        }

        public string aa()
        {
            return permitNumber.a();
        }

        public string e()
        {
            return zone.a();
        }

        public string ab()
        {
            return this.b("", "/GetPostnet");
        }

        public bool q()
        {
            return rmaBarcode;
        }

        public string u()
        {
            return rma.a();
        }

        public int h()
        {
            return serviceType;
        }

        public bool t()
        {
            return standardizeAddress;
        }

        public int ad()
        {
            return estimatedWeight;
        }
                
		public void e(bool value)
		{
			addressServiceRequested = value;
		}

		public void k(int i)
		{
			expressMailCount = i;
		}

		public void i(int i)
		{
			internationalCount = i;
		}

		public void l(int i)
		{
			otherPackagesCount = i;
		}

		public void j(int i)
		{
			priorityMailCount = i;
		}

		public void j(string str)
		{
			emcaAccount.m(str);
		}

		public void c(string str)
		{
			emcaPassword.m(str);
		}

		public void m(int i)
		{
			// The test passes only for 0 through 9. For example, 10 or -1 throws error 432, and
			// packageLocation keeps its earlier value.
			if (!(i < 0 ? false : i < 10)){
				throw new telronex40eh(432, "Invalid Package Location. Please see help files for more information.");
			}
			packageLocation = i;
		}

		public void d(string str)
		{
			permitNumber.m(str);
		}

		public void a(bool value)
		{
			rmaBarcode = value;
		}

		public void b(string str)
		{
			rma.m(str);
		}

		public void o(int i)
		{
			// The cases cover each of 70 through 76 once, in mixed order. Any other value, such as
			// 0 or the 79 to 81 that getServiceTypeName also knows, throws 528 before serviceType
			// changes.
			switch (i) {
				case 72:
				case 71:
				case 73:
				case 74:
				case 75:
				case 76:
				case 70: {
						break;
					}

				default: {
						throw new telronex40eh(528, "Invalid Service Type.");
					}
			}
			serviceType = i;
		}

		public void c(bool value)
		{
			standardizeAddress = value;
		}

		public void n(int i)
		{
			estimatedWeight = i;
		}

        /// <summary>
        /// Builds and sends one delivery or signature confirmation label request for the package at
        /// index. The caller then reads the reply under the name returned through aw. The opening
        /// tag carries ay.b() as USERID and ay.e() as PASSWORD, and request.c(requestName) closes
        /// it with the same name, so both must stay in step.
        /// </summary>
        private void requestLabelConfirmation(string requestName, string apiName, int index)
        {
            telronex40eu request = new telronex40eu();
            request.a(false);
            // Empties the three values that the caller refills from the reply: the package's e and
            // u values and the value passed to v. If the request throws, none of them keeps a
            // result from an earlier call.
            telronex40de package = (telronex40de)base.e.d(index);
            package.e("");
            v("");
            package.u("");
            request.k("<");
            request.k(requestName);
            request.k(" USERID=\"");
            request.k(((telronex40b6)this).ay.b());
            request.k("\" PASSWORD=\"");
            request.k(((telronex40b6)this).ay.e());
            request.k("\">\r\n");
            request.a("Option", base.k.a(), true);
            request.a("ImageParameters", base.j.a(), true);
            request.a("FromName", ayp.d(), true);
            request.a("FromFirm", ayp.i(), true);
            request.a("FromAddress1", ayo.h(), true);
            request.a("FromAddress2", ayo.g(), true);
            request.a("FromCity", ayo.c(), true);
            request.a("FromState", ayo.j(), true);
            request.a("FromZip5", ayo.i(), true);
            request.a("FromZip4", ayo.k(), true);
            request.a("ToName", ayn.d(), true);
            request.a("ToFirm", ayn.i(), true);
            request.a("ToAddress1", aym.h(), true);
            request.a("ToAddress2", aym.g(), true);
            request.a("ToCity", aym.c(), true);
            request.a("ToState", aym.j(), true);
            request.a("ToZip5", aym.i(), true);
            request.a("ToZip4", aym.k(), true);
            // The two parts of package.p() are joined into ounces as ag times 16 plus ai. For
            // example, an ag of 2 and an ai of 5 give 37. The merchandise return builder sends the
            // two parts separately instead.
            request.a("WeightInOunces", ag(package.p()) * 16 + ai(package.p()), true);
            // getServiceTypeName gives an empty string for 70 when au is not 1. getUspsLabel sends
            // 70 to getExpressMailLabel, so that case does not reach this builder from there.
            request.a("ServiceType", getServiceTypeName(serviceType), true);
            request.k("<WaiverOfSignature></WaiverOfSignature>\r\n");
            request.a("SeparateReceiptPage", ayz ? "True" : "False");
            request.a("POZipCode", base.l.a(), true);
            request.a("ImageType", s(ayu), true);
            request.a("LabelDate", base.o.a(), true);
            request.a("CustomerRefNo", base.g.a(), true);
            request.a("AddressServiceRequested", addressServiceRequested ? "True" : "False");
            // Each ayq entry whose b() is 2 adds SenderName and SenderEMail, and each whose b() is
            // 1 adds RecipientName and RecipientEMail. Entries with other values add nothing, and
            // several matching entries add repeated elements in list order. The same loop appears
            // in every USPS-style label builder.
            for (int i = 0; i < ayq.a(); i++) {
                telronex40dk notification = (telronex40dk)ayq.d(i);
                if (notification.b() == 2){
                    request.a("SenderName", notification.j());
                    request.a("SenderEMail", notification.k());
                } else {
                    if (notification.b() == 1){
                        request.a("RecipientName", notification.j());
                        request.a("RecipientEMail", notification.k());
                    }
                }
            }
            request.c(requestName);
            c(request.a(), apiName);
        }

        /// <summary>
        /// Builds a confirmation number request with no label data: only the two ZIP5 values,
        /// service type, POZipCode, date, reference and notifications. It reads no package, and
        /// unlike the label builders it empties only v, so its callers write the number into
        /// package 0 themselves.
        /// </summary>
        private void requestConfirmationNumber(string requestName, string apiName)
        {
            telronex40eu request = new telronex40eu();
            request.a(false);
            v("");
            request.k("<");
            request.k(requestName);
            request.k(" USERID=\"");
            request.k(((telronex40b6)this).ay.b());
            request.k("\" PASSWORD=\"");
            request.k(((telronex40b6)this).ay.e());
            request.k("\">\r\n");
            request.a("FromZip5", ayo.i(), true);
            request.a("ToZip5", aym.i(), true);
            request.a("ServiceType", getServiceTypeName(h()), true);
            request.k("<WaiverOfSignature></WaiverOfSignature>\r\n");
            request.a("POZipCode", base.l.a(), true);
            request.a("LabelDate", base.o.a(), true);
            request.a("CustomerRefNo", base.g.a(), true);
            for (int i = 0; i < ayq.a(); i++) {
                telronex40dk notification = (telronex40dk)ayq.d(i);
                if (notification.b() == 2){
                    request.a("SenderName", notification.j());
                    request.a("SenderEMail", notification.k());
                } else {
                    if (notification.b() == 1){
                        request.a("RecipientName", notification.j());
                        request.a("RecipientEMail", notification.k());
                    }
                }
            }
            request.c(requestName);
            c(request.a(), apiName);
        }

        /// <summary>
        /// be() chooses between the certify and the plain request and API name. After the send, the
        /// receipt goes to v, the confirmation number to package.u and the label text to package.e,
        /// and a(package.g(), package.anf) then runs with the refreshed package.
        /// </summary>
        private void getDeliveryConfirmationLabel(int index)
        {
            if (be()){
                requestLabelConfirmation("DelivConfirmCertifyV3.0Request", "DelivConfirmCertifyV3", index);
            } else {
                requestLabelConfirmation("DeliveryConfirmationV3.0Request", "DeliveryConfirmationV3", index);
            }
            telronex40be path = new telronex40be();
            telronex40de package = (telronex40de)base.e.d(index);
            // The lookup prefix is "/" followed by aw.r(), taken after aw.o("/") has run on the
            // new reply. It has to be built after requestLabelConfirmation returns and before the
            // three reads below, or the lookups would use stale text.
            aw.o("/");
            path.c('/');
            path.k(aw.r());
            v(this.b(path.a(), "/DeliveryConfirmationReceipt"));
            package.u(this.b(path.a(), "/DeliveryConfirmationNumber"));
            string label = this.b(path.a(), "/DeliveryConfirmationLabel");
            package.e(label);
            a(package.g(), package.anf);
        }

        /// <summary>
        /// Always works on package 0, which is why j() calls it without an index. Only the
        /// confirmation number is read back, under the same "/" plus aw.r() prefix used by the
        /// label methods.
        /// </summary>
        private void getDeliveryConfirmationNumber()
        {
            if (be()){
                requestConfirmationNumber("DeliveryConfirmPICCertifyV3.0Request", "DeliveryConfirmPICCertifyV3");
            } else {
                requestConfirmationNumber("DeliveryConfirmationPICV3.0Request", "DeliveryConfirmationPICV3");
            }
            telronex40be path = new telronex40be();
            telronex40de package = (telronex40de)base.e.d(0);
            aw.o("/");
            path.c('/');
            path.k(aw.r());
            package.u(this.b(path.a(), "/DeliveryConfirmationNumber"));
        }

        /// <summary>
        /// Same flow as getDeliveryConfirmationLabel, but it uses the signature confirmation
        /// request names and reads the SignatureConfirmation receipt, number and label elements.
        /// </summary>
        private void getSignatureConfirmationLabel(int index)
        {
            if (be()){
                requestLabelConfirmation("SigConfirmCertifyV3.0Request", "SignatureConfirmationCertifyV3", index);
            } else {
                requestLabelConfirmation("SignatureConfirmationV3.0Request", "SignatureConfirmationV3", index);
            }
            telronex40be path = new telronex40be();
            telronex40de package = (telronex40de)base.e.d(index);
            aw.o("/");
            path.c('/');
            path.k(aw.r());
            v(this.b(path.a(), "/SignatureConfirmationReceipt"));
            package.u(this.b(path.a(), "/SignatureConfirmationNumber"));
            string label = this.b(path.a(), "/SignatureConfirmationLabel");
            package.e(label);
            a(package.g(), package.anf);
        }

        /// <summary>
        /// Signature counterpart of getDeliveryConfirmationNumber. It also uses package 0 and
        /// stores only the confirmation number.
        /// </summary>
        private void getSignatureConfirmationNumber()
        {
            if (be()){
                requestConfirmationNumber("SignatureConfirmPICCertifyV3.0Request", "SignatureConfirmPICCertifyV3");
            } else {
                requestConfirmationNumber("SignatureConfirmationPICV3.0Request", "SignatureConfirmationPICV3");
            }
            telronex40be path = new telronex40be();
            telronex40de package = (telronex40de)base.e.d(0);
            aw.o("/");
            path.c('/');
            path.k(aw.r());
            package.u(this.b(path.a(), "/SignatureConfirmationNumber"));
        }

        /// <summary>
        /// bl() and be() pick one of four request names. For example, bl() true and be() false give
        /// HoldForPickupExpressRequest under the API name HoldForPickupExpress, and the reply is
        /// then read from the EMHFP elements rather than the EM ones. element holds the request
        /// name until the request is closed.
        /// </summary>
        private void getExpressMailLabel(int index)
        {
            telronex40eu request = new telronex40eu();
            request.a(false);
            telronex40de package = (telronex40de)base.e.d(index);
            telronex40be element = new telronex40be();
            string apiName = "";
            if (bl()){
                if (be()){
                    element.m("HoldForPickupExpressCertifyRequest");
                    apiName = "HoldForPickupExpressCertify";
                } else {
                    element.m("HoldForPickupExpressRequest");
                    apiName = "HoldForPickupExpress";
                }
            } else {
                if (be()){
                    element.m("ExpressMailLabelCertifyRequest");
                    apiName = "ExpressMailLabelCertify";
                } else {
                    element.m("ExpressMailLabelRequest");
                    apiName = "ExpressMailLabel";
                }
            }
            package.e("");
            v("");
            package.u("");
            request.k("<");
            request.k(element.a());
            request.k(" USERID=\"");
            request.k(((telronex40b6)this).ay.b());
            request.k("\" PASSWORD=\"");
            request.k(((telronex40b6)this).ay.e());
            request.k("\">\r\n");
            request.a("Option", base.k.a(), true);
            request.a("EMCAAccount", emcaAccount.a(), true);
            request.a("EMCAPassword", emcaPassword.a(), true);
            request.a("ImageParameters", base.j.a(), true);
            // Unlike the confirmation builders, which send one FromName, this request splits the
            // sender into FromFirstName and FromLastName (ayp.g() and ayp.f()) and adds FromPhone.
            request.a("FromFirstName", ayp.g(), true);
            request.a("FromLastName", ayp.f(), true);
            request.a("FromFirm", ayp.i(), true);
            request.a("FromAddress1", ayo.h(), true);
            request.a("FromAddress2", ayo.g(), true);
            request.a("FromCity", ayo.c(), true);
            request.a("FromState", ayo.j(), true);
            request.a("FromZip5", ayo.i(), true);
            request.a("FromZip4", ayo.k(), true);
            request.a("FromPhone", ayp.a(), true);
            // In the hold-for-pickup form both contact preferences are fixed to WAIVED, and
            // POZipCode is written here. The plain form writes POZipCode later, after
            // SeparateReceiptPage, so each form sends it once but at a different position.
            if (bl()){
                request.a("FromContactPreference", "WAIVED");
                request.a("FromContactMessaging", "", true);
                request.a("POZipCode", base.l.a(), true);
            }
            request.a("ToFirstName", ayn.g(), true);
            request.a("ToLastName", ayn.f(), true);
            request.a("ToFirm", ayn.i(), true);
            request.a("ToAddress1", aym.h(), true);
            request.a("ToAddress2", aym.g(), true);
            request.a("ToCity", aym.c(), true);
            request.a("ToState", aym.j(), true);
            request.a("ToZip5", aym.i(), true);
            request.a("ToZip4", aym.k(), true);
            // The plain form sends the recipient phone. The hold-for-pickup form instead waives
            // recipient contact and sends the facility id held in bac.
            if (!bl()){
                request.a("ToPhone", ayn.a(), true);
            } else {
                request.a("ToContactPreference", "WAIVED");
                request.a("ToContactMessaging", "", true);
                request.a("FacilityID", bac.a());
            }
            request.a("WeightInOunces", ag(package.p()) * 16 + ai(package.p()), true);
            // Package types 4, 18, 19 and 21 send FlatRate TRUE, and every other type sends FALSE.
            // getDazzleLabel names 4, 18 and 21 as flat-rate package types but writes no
            // PackageType for 19.
            if (package.n() == 18 || package.n() == 4 || package.n() == 21 || package.n() == 19){
                request.a("FlatRate", "TRUE");
            } else {
                request.a("FlatRate", "FALSE");
            }

            // These four elements appear only in the plain express form. A package whose a() is 4
            // waives the signature here, the same value that sends getUspsLabel to delivery
            // confirmation.
            if (!bl()){
                request.a("StandardizeAddress", standardizeAddress ? "TRUE" : "FALSE");
                request.a("WaiverOfSignature", package.a() == 4 ? "TRUE" : "FALSE");
                request.a("NoHoliday", b7() ? "TRUE" : "FALSE");
                request.a("NoWeekend", bk() ? "TRUE" : "FALSE");
            }
            request.a("SeparateReceiptPage", a4() ? "True" : "False");
            if (!bl()){
                request.a("POZipCode", base.l.a(), true);
            }
            request.a("ImageType", s(a7()));
            request.a("LabelDate", base.o.a(), true);
            request.a("CustomerRefNo", base.g.a(), true);
            for (int i = 0; i < ayq.a(); i++) {
                telronex40dk notification = (telronex40dk)ayq.d(i);
                if (notification.b() == 2){
                    request.a("SenderName", notification.j());
                    request.a("SenderEMail", notification.k());
                } else {
                    if (notification.b() == 1){
                        request.a("RecipientName", notification.j());
                        request.a("RecipientEMail", notification.k());
                    }
                }
            }
            request.c(element.a());
            c(request.a(), apiName);
            // element is changed to the reply prefix only after request.c(element.a()) and c(...)
            // have used the request name. Moving these steps earlier would change the closing tag
            // that was sent.
            aw.o("/");
            element.m("/");
            element.k(aw.r());
            string label = "";
            // The plain form reads the EMReceipt, EMConfirmationNumber and EMLabel elements, and
            // the hold-for-pickup form reads the EMHFP variants. The label text then goes to
            // package.e before a(package.g(), package.anf) runs.
            if (!bl()){
                v(this.b(element.a(), "/EMReceipt"));
                package.u(this.b(element.a(), "/EMConfirmationNumber"));
                label = this.b(element.a(), "/EMLabel");
            } else {
                v(this.b(element.a(), "/EMHFPReceipt"));
                package.u(this.b(element.a(), "/EMHFPConfirmationNumber"));
                label = this.b(element.a(), "/EMHFPLabel");
            }
            package.e(label);
            a(package.g(), package.anf);

        }

        /// <summary>
        /// Builds and sends the merchandise return request, always for package 0. Sender data fill
        /// the Customer elements, recipient data the Retailer elements, and the permit and PDU
        /// fields come from this class. The reply fills the confirmation number, label, zone and
        /// insurance cost.
        /// </summary>
        public void g()
        {
            telronex40eu request = new telronex40eu();
            request.a(false);
            telronex40de package = (telronex40de)base.e.d(0);
            telronex40be element = new telronex40be();
            string apiName = "";
            if (be()){
                element.m("EMRSV3.0CertifyRequest");
                apiName = "MerchReturnCertifyV3";
            } else {
                element.m("EMRSV3.0Request");
                apiName = "MerchandiseReturnV3";
            }
            package.e("");
            v("");
            package.u("");
            request.k("<");
            request.k(element.a());
            request.k(" USERID=\"");
            request.k(((telronex40b6)this).ay.b());
            request.k("\" PASSWORD=\"");
            request.k(((telronex40b6)this).ay.e());
            request.k("\">\r\n");
            // Only ayo.g() is sent as CustomerAddress, with no second address line.
            // RetailerAddress below takes the matching aym.g().
            request.a("CustomerName", ayp.d(), true);
            request.a("CustomerAddress", ayo.g(), true);
            request.a("CustomerCity", ayo.c(), true);
            request.a("CustomerState", ayo.j(), true);
            request.a("CustomerZip5", ayo.i(), true);
            // RetailerName takes ayn.d() when bd of it is above 0, and ayn.i() otherwise, so
            // exactly one of the two values is sent.
            if (bd(ayn.d()) > 0){
                request.a("RetailerName", ayn.d(), true);
            } else {
                request.a("RetailerName", ayn.i(), true);
            }
            request.a("RetailerAddress", aym.g(), true);
            request.a("PermitNumber", permitNumber.a(), true);
            request.a("PermitIssuingPOCity", permitIssuingAddress.c(), true);
            request.a("PermitIssuingPOState", permitIssuingAddress.j(), true);
            request.a("PermitIssuingPOZip5", permitIssuingAddress.d(), true);
            request.a("PDUPOBox", pduAddress.g(), true);
            request.a("PDUCity", pduAddress.c(), true);
            request.a("PDUState", pduAddress.j(), true);
            request.a("PDUZip5", pduAddress.i(), true);
            request.a("PDUZip4", pduAddress.k(), true);
            request.a("ServiceType", getServiceTypeName(h()), true);
            request.a("DeliveryConfirmation", b6() ? "True" : "False");
            request.a("InsuranceValue", package.j(), true);
            request.a("MailingAckPackageID", package.f(), true);
            // Here the two parts of package.p() go in separate elements. For example, an ag of 2
            // and an ai of 5 are sent as 2 and 5, not as the combined 37 that the other builders
            // send.
            request.a("WeightInPounds", ag(package.p()), true);
            request.a("WeightInOunces", ai(package.p()), true);
            request.a("RMA", rma.a(), true);
            request.a("ImageType", s(ayu), true);
            for (int i = 0; i < ayq.a(); i++) {
                telronex40dk notification = (telronex40dk)ayq.d(i);
                if (notification.b() == 2){
                    request.a("SenderName", notification.j());
                    request.a("SenderEMail", notification.k());
                } else {
                    if (notification.b() == 1){
                        request.a("RecipientName", notification.j());
                        request.a("RecipientEMail", notification.k());
                    }
                }
            }
            request.a("RMABarcode", rmaBarcode ? "True" : "False");
            // dt() sets allowBadAddress to true, so by default this element is Y until the
            // AllowBadAddress setting turns it off.
            request.a("AllowNonCleansedDestAddr", allowBadAddress ? "Y" : "N");
            request.c(element.a());
            c(request.a(), apiName);
            aw.o("/");
            element.m("/");
            element.k(aw.r());
            package.u(this.b(element.a(), "/DeliveryConfirmationNumber"));
            // Zone and InsuranceCost are read with an empty prefix, while the number and label use
            // the element-based prefix built just above.
            zone.m(this.b("", "/Zone"));
            insuranceCost.m(this.b("", "/InsuranceCost"));
            string label = this.b(element.a(), "/MerchandiseReturnLabel");
            package.e(label);
            a(package.g(), package.anf);
        }

        /// <summary>
        /// Requests a label for every package in base.e, in index order, choosing the route again
        /// for each one. With no packages the loop does nothing, unlike l(), which throws.
        /// </summary>
        public void s()
        {
            for (int i = 0; i < base.e.a(); i++) {
                // When au is 1, a zero result from d(ay.a(), "http", 4) selects getEndiciaLabel.
                // Otherwise a bd of ay.a() above 0 selects getDazzleLabel, and anything else
                // throws 152. When au is not 1, getUspsLabel runs.
                if (au == 1){
                    if (d(((telronex40b6)this).ay.a(), "http", 4) == 0){
                        getEndiciaLabel(i);
                    } else {
                        if (bd(((telronex40b6)this).ay.a()) > 0){
                            getDazzleLabel(i);
                        } else {
                            throw new telronex40eh(152, "Invalid server.");
                        }
                    }
                } else {
                    getUspsLabel(i);
                }
            }
        }

        /// <summary>
        /// Same routing as s(), but only for package 0. It first throws 528 when base.e holds no
        /// package.
        /// </summary>
        public void l()
        {
            if (base.e.a() < 1){
                throw new telronex40eh(528, "Package missing.");
            }
            if (au == 1){
                if (d(((telronex40b6)this).ay.a(), "http", 4) == 0){
                    getEndiciaLabel(0);
                } else {
                    if (bd(((telronex40b6)this).ay.a()) > 0){
                        getDazzleLabel(0);
                    } else {
                        throw new telronex40eh(152, "Invalid server.");
                    }
                }
            } else {
                getUspsLabel(0);
            }
        }

        /// <summary>
        /// When the av flag bit telronex40b6.ab is set, a merchandise return label is requested. That
        /// request always uses package 0, whatever index was passed. Otherwise service type 70 goes
        /// to the express request. Any other service type uses package option 4 to choose between
        /// delivery confirmation and signature confirmation.
        /// </summary>
        private void getUspsLabel(int index)
        {
            telronex40de package = (telronex40de)base.e.d(index);
            if ((av & telronex40b6.ab) != 0L){
                g();
            } else {
                if (serviceType == 70){
                    getExpressMailLabel(index);
                } else {
                    if (package.a() == 4){
                        getDeliveryConfirmationLabel(index);
                    } else {
                        getSignatureConfirmationLabel(index);
                    }
                }
            }
            package.o(this.b("", "/Postage"));
        }

        /// <summary>
        /// Builds a LabelRequest whose attributes carry the test flag, label type, size, format,
        /// optional resolution and rotation. It sends the request through a with "/Status" and
        /// "/ErrorMessage" given as the reply paths, then copies the label, tracking number,
        /// postage, transaction id, postmark date and balance out of LabelRequestResponse.
        /// </summary>
        private void getEndiciaLabel(int index)
        {
            telronex40eu request = new telronex40eu();
            request.a(false);
            telronex40de package = (telronex40de)base.e.d(index);
            request.m("<LabelRequest Test=\"");
            request.k(be() ? "YES" : "NO");
            request.k("\" LabelType=\"");
            // Only 0, 1 and 2 write a word here. Any other endiciaLabelType leaves the LabelType
            // attribute empty.
            switch (endiciaLabelType) {
                case 0: {
                        request.k("Default");
                        break;
                    }

                case 1: {
                        request.k("CertifiedMail");
                        break;
                    }

                case 2: {
                        request.k("DestinationConfirm");
                        break;
                    }
            }
            request.k("\" LabelSize=\"");
            request.k(r(ayv));
            request.k("\" ImageFormat=\"");
            request.k(s(ayu));
            // ImageResolution is written only for a positive ays. dt() sets ays to 0, so a fresh
            // instance omits the attribute.
            if (ays > 0){
                request.k("\" ImageResolution=\"");
                request.k(u(ays));
            }
            request.k("\" ImageRotation=\"");
            request.k(q(ayt));
            request.k("\">\r\n");
            request.a("RequesterID", ((telronex40b6)this).ay.b());
            request.a("AccountID", ((telronex40b6)this).ay.d());
            request.a("PassPhrase", ((telronex40b6)this).ay.e());
            request.a("MailClass", getServiceTypeName(serviceType));
            d(request);
            request.a("WeightOz", package.p());
            a(request, package);
            // The dimensions block is written when any one of the three values is nonzero, and
            // then all three go in. For example, a length of 10 with width and height 0 sends 10,
            // 0 and 0.
            if (package.x() != 0 || package.l() != 0 || package.ae() != 0){
                request.k("<MailpieceDimensions>\r\n");
                request.a("Length", package.x());
                request.a("Width", package.l());
                request.a("Height", package.ae());
                request.k("</MailpieceDimensions>\r\n");
            }

            request.a("AutomationRate", automationRate ? "TRUE" : "FALSE");
            request.a("Machinable", ayx ? "TRUE" : "FALSE");
            request.a("SortType", sortType.a());
            // ayw is inverted for Stealth but not for IncludePostage. When ayw is true, label type
            // 2 sends IncludePostage TRUE and the other types send Stealth FALSE.
            if (endiciaLabelType == 2){
                request.a("IncludePostage", ayw ? "TRUE" : "FALSE");
            } else {
                request.a("Stealth", ayw ? "FALSE" : "TRUE");
            }

            // These three elements are added only for service type 70. SignatureWaiver follows the
            // same package.a() == 4 test used elsewhere.
            if (serviceType == 70){
                request.a("SignatureWaiver", package.a() == 4 ? "TRUE" : "FALSE");
                request.a("NoWeekendDelivery", bk() ? "TRUE" : "FALSE");
                request.a("SundayHolidayDelivery", b7() ? "TRUE" : "FALSE");
            }
            request.k("<Services>\r\n");
            // Label type 1 adds CertifiedMail ON together with an empty ElectronicReturnReceipt.
            if (endiciaLabelType == 1){
                request.a("CertifiedMail", "ON");
                request.a("ElectronicReturnReceipt", "");
            }
            request.a("InsuredMail", t(at));
            // A package whose a() is 0 sends no SignatureConfirmation element, 4 sends OFF, and
            // any other value sends ON.
            if (package.a() != 0){
                request.a("SignatureConfirmation", package.a() == 4 ? "OFF" : "ON");
            }
            request.k("</Services>\r\n");
            request.a("TrackingNumber", package.aa());
            request.a("BarcodeFormat", "");
            request.a("CostCenter", "");
            request.a("Value", "");
            request.a("InsuredValue", package.j());
            request.a("Description", package.w());
            request.a("ReferenceID", package.d());
            request.a("PartnerCustomerID", base.g.a(), true);
            // ayr is overwritten from the TransactionID in each reply below, so each new request
            // carries the id from the previous reply.
            request.a("PartnerTransactionID", ayr.a(), true);
            request.a("BpodClientDunsNumber", "");
            request.a("RubberStamp1", "");
            request.a("RubberStamp2", "");
            request.a("RubberStamp3", "");
            request.a("POZipCode", endiciaPoZipCode.a(), true);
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
            request.a("ToCity", aym.c());
            request.a("ToState", aym.j());
            request.a("ToPostalCode", aym.i());
            request.a("ToZIP4", aym.k());
            request.a("ToDeliveryPoint", "");
            request.a("ToCountry", aym.e());
            request.a("ToPhone", ayn.a());
            request.a("ToEMail", ayn.e());
            request.k("</LabelRequest>");
            a("labelRequestXML", request.a(), "GetPostageLabelXML", false, "/Status", "/ErrorMessage");
            // The label is taken straight from the Base64LabelImage element through aw.u(), not
            // through a b lookup, and is stored before a(package.g(), package.anf) runs.
            aw.o("/LabelRequestResponse/Base64LabelImage");
            package.e(aw.u());
            a(package.g(), package.anf);
            // TrackingNumber wins over PIC. When the reply has neither, package.u is not called,
            // so the package keeps the number it held before this call.
            if (aw.h("/LabelRequestResponse/TrackingNumber")){
                package.u(this.b("/LabelRequestResponse", "/TrackingNumber"));
            } else {
                if (aw.h("/LabelRequestResponse/PIC")){
                    package.u(this.b("/LabelRequestResponse", "/PIC"));
                }
            }
            package.o(this.b("/LabelRequestResponse", "/FinalPostage"));
            ayr.m(this.b("/LabelRequestResponse", "/TransactionID"));
            // base.o and base.m are overwritten from the reply. The USPS-style builders send
            // base.o as LabelDate.
            base.o.m(this.b("/LabelRequestResponse", "/PostmarkDate"));
            base.m.m(this.b("/LabelRequestResponse", "/PostageBalance"));
        }

        /// <summary>
        /// Builds a single-package request with a fixed Package ID of 1 and hands it, together with
        /// ay.a(), to a(string, telronex40be). Unlike the other label methods, it reads nothing
        /// back into the package here.
        /// </summary>
        private void getDazzleLabel(int index)
        {
            telronex40eu request = new telronex40eu();
            request.a(false);
            telronex40de package = (telronex40de)base.e.d(index);
            request.m("<DAZzle ");
            request.k("Prompt=\"NO\" AbortOnError=\"NO\" Test=\"");
            request.k(be() ? "YES" : "NO");
            request.k("\" Start=\"PRINTING\" OutputFile=\"");
            telronex40be outputFile = new telronex40be();
            outputFile.m(((telronex40b6)this).ay.a());
            // The output file name comes from ay.a(). Its text from position 0 up to the value
            // g(".xml") returns is kept, and ".out.xml" is then added. So if g returns the index
            // where ".xml" starts in "in.xml", the result is "in.out.xml".
            outputFile.a(0, outputFile.g(".xml"));
            outputFile.k(".out.xml");
            request.k(outputFile.a());
            request.k("\" SkipUnverified=\"NO\" AutoClose=\"YES\" AutoPrintCustomsForms=\"YES\">\r\n<Package ID=1>\r\n");
            // Service types 70 to 76 and 0 each get a MailClass word. Any other value writes no
            // MailClass element because the switch has no default.
            int id = serviceType;
            switch (id) {
                case 0: {
                        request.a("MailClass", "NONE");
                        break;
                    }

                case 71: {
                        request.a("MailClass", "FIRST");
                        break;
                    }

                case 72: {
                        request.a("MailClass", "PRIORITY");
                        break;
                    }

                case 73: {
                        request.a("MailClass", "PARCELPOST");
                        break;
                    }

                case 75: {
                        request.a("MailClass", "MEDIAMAIL");
                        break;
                    }

                case 76: {
                        request.a("MailClass", "LIBRARYMAIL");
                        break;
                    }

                case 74: {
                        request.a("MailClass", "BOUNDPRINTEDMATTER");
                        break;
                    }

                case 70: {
                        request.a("MailClass", "EXPRESS");
                        break;
                    }
            }
            d(request);
            id = package.n();
            // Only package types 1, 2, 3, 4, 18, 21, 26 and 27 write a PackageType. Other types,
            // 19 among them, leave the element out.
            switch (id) {
                case 1: {
                        request.a("PackageType", "POSTCARD");
                        break;
                    }

                case 2: {
                        request.a("PackageType", "ENVELOPE");
                        break;
                    }

                case 3: {
                        request.a("PackageType", "FLAT");
                        break;
                    }

                case 18: {
                        request.a("PackageType", "FLATRATEBOX");
                        break;
                    }

                case 4: {
                        request.a("PackageType", "FLATRATEENVELOPE");
                        break;
                    }

                case 21: {
                        request.a("PackageType", "FLATRATELARGEBOX");
                        break;
                    }

                case 26: {
                        request.a("PackageType", "RECTPARCEL");
                        break;
                    }

                case 27: {
                        request.a("PackageType", "NONRECTPARCEL");
                        break;
                    }
            }
            request.a("WeightOz", package.p());
            request.a("Width", package.l());
            request.a("Length", package.x());
            request.a("Depth", package.ae());
            // ayx is inverted here and not inverted in getEndiciaLabel. dt() sets ayx to true, so
            // by default this sends NonMachinable FALSE.
            request.a("NonMachinable", ayx ? "FALSE" : "TRUE");
            // Only a package.b() of 2 marks OversizeRate TRUE.
            request.a("OversizeRate", package.b() == 2 ? "TRUE" : "FALSE");
            request.a("Stealth", ayw ? "FALSE" : "TRUE");
            request.a("SignatureWaiver", package.a() == 4 ? "TRUE" : "FALSE");
            if (serviceType == 70){
                request.a("ExpressMailPremiumService", b5() ? "TRUE" : "FALSE");
                request.a("NoHolidayDelivery", b7() ? "TRUE" : "FALSE");
                request.a("NoWeekendDelivery", bk() ? "TRUE" : "FALSE");
            }
            // All service flags go in as attributes of one self-closing Services tag, unlike
            // getEndiciaLabel, which writes child elements. CertifiedMail follows endiciaLabelType
            // == 1, and SignatureConfirmation is ON unless package.a() is 4.
            request.k("<Services RegisteredMail=\"");
            request.k(bw() ? "ON" : "OFF");
            request.k("\" InsuredMail=\"");
            request.k(t(at));
            request.k("\" CertifiedMail=\"");
            request.k(endiciaLabelType == 1 ? "ON" : "OFF");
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
            request.k("\" />\r\n");
            request.a("CostCenter", "");
            request.a("Value", "");
            request.a("Description", package.w());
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
        /// Package 0 with an a() of 4 gets a delivery confirmation number, and any other value gets
        /// a signature confirmation number. The result is read back through package.aa() after the
        /// request, and there is no check that a package exists.
        /// </summary>
        public string j()
        {
            string str = "";
            telronex40de package = (telronex40de)base.e.d(0);
            if (package.a() == 4){
                getDeliveryConfirmationNumber();
            } else {
                getSignatureConfirmationNumber();
            }
            str = package.aa();
            return str;
        }

        /// <summary>
        /// Cancels a pickup by confirmation number. When au is 1, the whole call goes to h(str)
        /// instead. Otherwise the request lists the sender's address fields and its reply runs
        /// through parsePickupResponse before the status is read.
        /// </summary>
        public string e(string str)
        {
            string str2 = "";
            if (au == 1){
                return h(str);
            }
            string str3 = "CarrierPickupCancel";
            telronex40eu request = new telronex40eu();
            request.a(false);
            telronex40be element = new telronex40be();
            element.k(str3);
            element.k("Request");
            request.k("<");
            request.k(element.a());
            request.k(" USERID=\"");
            request.k(((telronex40b6)this).ay.b());
            request.k("\" PASSWORD=\"");
            request.k(((telronex40b6)this).ay.e());
            request.k("\">");
            request.a("FirmName", ayp.i(), true);
            request.a("SuiteOrApt", ayo.h(), true);
            request.a("Address2", ayo.g(), true);
            request.a("Urbanization", "", true);
            request.a("City", ayo.c(), true);
            request.a("State", ayo.j(), true);
            request.a("ZIP5", ayo.i(), true);
            request.a("ZIP4", ayo.k(), true);
            request.a("ConfirmationNumber", str, true);
            request.c(element.a());
            c(request.a(), str3);
            parsePickupResponse();
            aw.o("/");
            element.m("/");
            element.k(aw.r());
            // element is rebuilt into a prefix just above, but the status is read with an empty
            // prefix.
            str2 = this.b("", "/Status");
            return str2;
        }

        /// <summary>
        /// Cancel request used when au is 1. The parameter is sent as ConfirmationNumber. The
        /// request is sent through a with the two Response/Error paths, and the status is read from
        /// Response/Status without running parsePickupResponse, so sender fields and counts stay as
        /// they were.
        /// </summary>
        public string h(string xml)
        {
            string result = "";
            var req = new telronex40eu();
            req.a(false);
            req.k("<?xml version=\"1.0\" encoding=\"utf-8\"?>\r\n");
            req.k("<CarrierPickupCancel>\r\n");
            req.a("AccountID", ((telronex40b6)this).ay.b(), true);
            req.a("PassPhrase", ((telronex40b6)this).ay.e(), true);
            // aq selects Y or N for the Test element in all three requests built in this style: h,
            // i and v.
            req.a("Test", aq ? "Y" : "N");
            req.a("CompanyName", ayp.i(), true);
            req.a("SuiteOrApt", ayo.h(), true);
            req.a("Address", ayo.g(), true);
            req.a("City", ayo.c(), true);
            req.a("State", ayo.j(), true);
            req.a("ZIP5", ayo.i(), true);
            req.a("ZIP4", ayo.k(), true);
            req.a("ConfirmationNumber", xml, true);
            req.k("</CarrierPickupCancel>\r\n");
            a("XMLInput", req.a(), "CarrierPickupCancel", true, "/Response/Error/Number", "/Response/Error/Description");
            aw.o("/");
            result = this.b("", "/Response/Status");
            return result;
        }

        /// <summary>
        /// Changes a scheduled pickup. When au is 1, it hands over to i(str). Otherwise it sends
        /// the full sender block, the four package counts, the estimated weight, the location text,
        /// the instructions and the confirmation number, then reloads fields from the reply through
        /// parsePickupResponse.
        /// </summary>
        public string g(string str)
        {
            string str2 = "";
            if (au == 1){
                return i(str);
            }
            string str3 = "CarrierPickupChange";
            telronex40eu request = new telronex40eu();
            request.a(false);
            telronex40be element = new telronex40be();
            element.k(str3);
            element.k("Request");
            request.k("<");
            request.k(element.a());
            request.k(" USERID=\"");
            request.k(((telronex40b6)this).ay.b());
            request.k("\" PASSWORD=\"");
            request.k(((telronex40b6)this).ay.e());
            request.k("\">");
            request.a("FirstName", ayp.g(), true);
            request.a("LastName", ayp.f(), true);
            request.a("FirmName", ayp.i(), true);
            request.a("SuiteOrApt", ayo.h(), true);
            request.a("Address2", ayo.g(), true);
            request.a("Urbanization", "", true);
            request.a("City", ayo.c(), true);
            request.a("State", ayo.j(), true);
            request.a("ZIP5", ayo.i(), true);
            request.a("ZIP4", ayo.k(), true);
            request.a("Phone", ayp.a(), true);
            request.a("Extension", senderPhoneExt.a(), true);
            // Each count is written inside its own Package entry with a fixed ServiceType name.
            // parsePickupResponse reads the counts back by matching these same four names.
            request.k("<Package><ServiceType>ExpressMail</ServiceType><Count>");
            request.f(expressMailCount);
            request.k("</Count></Package>");
            request.k("<Package><ServiceType>International</ServiceType><Count>");
            request.f(internationalCount);
            request.k("</Count></Package>");
            request.k("<Package><ServiceType>OtherPackages</ServiceType><Count>");
            request.f(otherPackagesCount);
            request.k("</Count></Package>");
            request.k("<Package><ServiceType>PriorityMail</ServiceType><Count>");
            request.f(priorityMailCount);
            request.k("</Count></Package>");
            request.a("EstimatedWeight", estimatedWeight, true);
            request.a("PackageLocation", getPackageLocationName(packageLocation), true);
            request.a("SpecialInstructions", specialInstructions.a(), true);
            request.a("ConfirmationNumber", str, true);
            request.c(element.a());
            c(request.a(), str3);
            parsePickupResponse();
            aw.o("/");
            element.m("/");
            element.k(aw.r());
            str2 = this.b("", "/Status");
            return str2;
        }

        /// <summary>
        /// Change request used when au is 1. Unlike g(string), it sends no package counts or
        /// EstimatedWeight. From the reply it stores the carrier route and date, then returns
        /// Response/Status.
        /// </summary>
        public string i(string str)
        {
            string str2 = "";
            telronex40eu request = new telronex40eu();
            request.a(false);
            request.k("<?xml version=\"1.0\" encoding=\"utf-8\"?>\r\n");
            request.k("<CarrierPickupChange>\r\n");
            request.a("AccountID", ((telronex40b6)this).ay.b(), true);
            request.a("PassPhrase", ((telronex40b6)this).ay.e(), true);
            request.a("Test", aq ? "Y" : "N");
            request.a("FirstName", ayp.g(), true);
            request.a("LastName", ayp.f(), true);
            request.a("CompanyName", ayp.i(), true);
            request.a("SuiteOrApt", ayo.h(), true);
            request.a("Address", ayo.g(), true);
            request.a("City", ayo.c(), true);
            request.a("State", ayo.j(), true);
            request.a("ZIP5", ayo.i(), true);
            request.a("ZIP4", ayo.k(), true);
            request.a("Phone", ayp.a(), true);
            request.a("Extension", senderPhoneExt.a(), true);
            request.a("PackageLocation", getPackageLocationName(packageLocation), true);
            request.a("SpecialInstructions", specialInstructions.a());
            request.a("ConfirmationNumber", str, true);
            request.k("</CarrierPickupChange>\r\n");
            a("XMLInput", request.a(), "CarrierPickupChange", true, "/Response/Error/Number", "/Response/Error/Description");
            aw.o("/");
            carrierRoute.m(this.b("", "/Response/CarrierRoute"));
            base.o.m(this.b("", "/Response/Date"));
            str2 = this.b("", "/Response/Status");
            return str2;
        }

        /// <summary>
        /// Queries pickup availability for the sender address. It returns nothing, so callers get
        /// the result only through the fields that parsePickupResponse fills.
        /// </summary>
        public void ac()
        {
            string str = "CarrierPickupAvailability";
            telronex40eu request = new telronex40eu();
            request.a(false);
            telronex40be element = new telronex40be();
            element.k(str);
            element.k("Request");
            request.k("<");
            request.k(element.a());
            request.k(" USERID=\"");
            request.k(((telronex40b6)this).ay.b());
            request.k("\" PASSWORD=\"");
            request.k(((telronex40b6)this).ay.e());
            request.k("\">");
            request.a("FirmName", ayp.i(), true);
            request.a("SuiteOrApt", ayo.h(), true);
            request.a("Address2", ayo.g(), true);
            request.a("Urbanization", "", true);
            request.a("City", ayo.c(), true);
            request.a("State", ayo.j(), true);
            request.a("ZIP5", ayo.i(), true);
            request.a("ZIP4", ayo.k(), true);
            request.c(element.a());
            c(request.a(), str);
            parsePickupResponse();
        }

        /// <summary>
        /// Looks up a pickup by confirmation number and, like ac(), passes the reply to
        /// parsePickupResponse, which refills the sender, counts and location fields.
        /// </summary>
        public void f(string str)
        {
            string str2 = "CarrierPickupInquiry";
            telronex40eu request = new telronex40eu();
            request.a(false);
            telronex40be element = new telronex40be();
            element.k(str2);
            element.k("Request");
            request.k("<");
            request.k(element.a());
            request.k(" USERID=\"");
            request.k(((telronex40b6)this).ay.b());
            request.k("\" PASSWORD=\"");
            request.k(((telronex40b6)this).ay.e());
            request.k("\">");
            request.a("FirmName", ayp.i(), true);
            request.a("SuiteOrApt", ayo.h(), true);
            request.a("Address2", ayo.g(), true);
            request.a("Urbanization", "", true);
            request.a("City", ayo.c(), true);
            request.a("State", ayo.j(), true);
            request.a("ZIP5", ayo.i(), true);
            request.a("ZIP4", ayo.k(), true);
            request.a("ConfirmationNumber", str, true);
            request.c(element.a());
            c(request.a(), str2);
            parsePickupResponse();
        }

        /// <summary>
        /// Schedules a pickup. When au is 1, it hands over to v(). Otherwise it sends the same body
        /// as g(string) without a confirmation number, parses the reply into fields, and returns
        /// the ConfirmationNumber found under the element-based prefix.
        /// </summary>
        public string w()
        {
            string str = "";
            if (au == 1){
                return v();
            }
            string str2 = "CarrierPickupSchedule";
            telronex40eu request = new telronex40eu();
            request.a(false);
            telronex40be element = new telronex40be();
            element.k(str2);
            element.k("Request");
            request.k("<");
            request.k(element.a());
            request.k(" USERID=\"");
            request.k(((telronex40b6)this).ay.b());
            request.k("\" PASSWORD=\"");
            request.k(((telronex40b6)this).ay.e());
            request.k("\">");
            request.a("FirstName", ayp.g(), true);
            request.a("LastName", ayp.f(), true);
            request.a("FirmName", ayp.i(), true);
            request.a("SuiteOrApt", ayo.h(), true);
            request.a("Address2", ayo.g(), true);
            request.a("Urbanization", "", true);
            request.a("City", ayo.c(), true);
            request.a("State", ayo.j(), true);
            request.a("ZIP5", ayo.i(), true);
            request.a("ZIP4", ayo.k(), true);
            request.a("Phone", ayp.a(), true);
            request.a("Extension", senderPhoneExt.a(), true);
            request.k("<Package><ServiceType>ExpressMail</ServiceType><Count>");
            request.f(expressMailCount);
            request.k("</Count></Package>");
            request.k("<Package><ServiceType>International</ServiceType><Count>");
            request.f(internationalCount);
            request.k("</Count></Package>");
            request.k("<Package><ServiceType>OtherPackages</ServiceType><Count>");
            request.f(otherPackagesCount);
            request.k("</Count></Package>");
            request.k("<Package><ServiceType>PriorityMail</ServiceType><Count>");
            request.f(priorityMailCount);
            request.k("</Count></Package>");
            request.a("EstimatedWeight", estimatedWeight, true);
            request.a("PackageLocation", getPackageLocationName(packageLocation), true);
            request.a("SpecialInstructions", specialInstructions.a(), true);
            request.c(element.a());
            c(request.a(), str2);
            parsePickupResponse();
            aw.o("/");
            element.m("/");
            element.k(aw.r());
            str = this.b(element.a(), "/ConfirmationNumber");
            return str;
        }

        /// <summary>
        /// Schedule request used when au is 1. It stores the carrier route and date from the reply
        /// and returns Response/ConfirmationNumber. Like i(string), it sends no package counts or
        /// estimated weight.
        /// </summary>
        public string v()
        {
            string str = "";
            telronex40eu request = new telronex40eu();
            request.a(false);
            request.k("<?xml version=\"1.0\" encoding=\"utf-8\"?>\r\n");
            request.k("<CarrierPickupRequest>\r\n");
            request.a("AccountID", ((telronex40b6)this).ay.b(), true);
            request.a("PassPhrase", ((telronex40b6)this).ay.e(), true);
            request.a("Test", aq ? "Y" : "N");
            request.a("FirstName", ayp.g(), true);
            request.a("LastName", ayp.f(), true);
            request.a("CompanyName", ayp.i(), true);
            request.a("SuiteOrApt", ayo.h(), true);
            request.a("Address", ayo.g(), true);
            request.a("City", ayo.c(), true);
            request.a("State", ayo.j(), true);
            request.a("ZIP5", ayo.i(), true);
            request.a("ZIP4", ayo.k(), true);
            request.a("Phone", ayp.a(), true);
            request.a("Extension", senderPhoneExt.a(), true);
            request.a("PackageLocation", getPackageLocationName(packageLocation), true);
            request.a("SpecialInstructions", specialInstructions.a());
            request.k("</CarrierPickupRequest>\r\n");
            a("XMLInput", request.a(), "CarrierPickupRequest", true, "/Response/Error/Number", "/Response/Error/Description");
            aw.o("/");
            carrierRoute.m(this.b("", "/Response/CarrierRoute"));
            base.o.m(this.b("", "/Response/Date"));
            str = this.b("", "/Response/ConfirmationNumber");
            return str;
        }

        public override void dt()
        {
            // base.dt() runs first, and the lines after it then set values such as au, av, ayx,
            // ayv, ays and ayt, so this class's defaults apply last.
            base.dt();
            standardizeAddress = rmaBarcode = addressServiceRequested = false;
            // With ayx and allowBadAddress true, a fresh instance sends Machinable TRUE,
            // NonMachinable FALSE and AllowNonCleansedDestAddr Y.
            ayx = allowBadAddress = true;
            automationRate = false;
            carrierRoute.g();
            priorityMailCount = otherPackagesCount = internationalCount = expressMailCount = 0;
            bac.g();
            endiciaLabelType = 0;
            insuranceCost.g();
            base.k.g();
            ayv = 0;
            ays = 0;
            ayt = 0;
            packageLocation = 0;
            permitIssuingAddress.a();
            permitNumber.g();
            zone.g();
            pduAddress.a();
            // With au at 0 and av at 0, label calls go to getUspsLabel, then to the express or
            // confirmation builders rather than g(), and the pickup calls use their own requests
            // instead of h, i and v.
            au = 0;
            endiciaPoZipCode.g();
            rma.g();
            estimatedWeight = 0;
            av = 0L;
            senderPhoneExt.g();
            // 72 passes the check in o(int) and maps to "Priority" in getServiceTypeName for
            // either value of au.
            serviceType = 72;
            sortType.g();
            specialInstructions.g();
        }

        public override void du()
        {
            base.du();
        }

        /// <summary>
        /// Copies a pickup reply back into this object. Sender name, firm and address parts, phone,
        /// extension, instructions, route, date, estimated weight and location are read under "/"
        /// plus aw.r(). The four counts are reset and then taken from a second parser filled only
        /// with the reply's Package entries.
        /// </summary>
        private void parsePickupResponse()
        {
            telronex40be root = new telronex40be();
            telronex40be text = new telronex40be();
            // A separate telronex40k holds the extracted Package entries, so the lookups through
            // aw are not moved away from the main reply.
            telronex40k packagesXml = new telronex40k(null, new object());
            aw.o("/");
            root.k("/");
            root.k(aw.r());
            ayp.a(this.b(root.a(), "/FirstName"));
            ayp.c(this.b(root.a(), "/LastName"));
            ayp.e(this.b(root.a(), "/FirmName"));
            ayo.f(this.b(root.a(), "/SuiteOrApt"));
            ayo.d(this.b(root.a(), "/Address2"));
            ayo.b(this.b(root.a(), "/City"));
            ayo.c(this.b(root.a(), "/State"));
            // ZIP5 and ZIP4 are joined with a hyphen when bd of the ZIP4 value is above 0. For
            // example, "12345" and "6789" give "12345-6789", while an empty ZIP4 gives just
            // "12345".
            text.m(this.b(root.a(), "/ZIP5"));
            string zip4 = this.b(root.a(), "/ZIP4");
            if (bd(zip4) > 0){
                text.k("-");
                text.k(zip4);
            }
            ayo.e(text.a());
            ayp.f(this.b(root.a(), "/Phone"));
            senderPhoneExt.m(this.b(root.a(), "/Extension"));
            specialInstructions.m(this.b(root.a(), "/SpecialInstructions"));
            carrierRoute.m(this.b(root.a(), "/CarrierRoute"));
            base.o.m(this.b(root.a(), "/Date"));
            text.m(this.b(root.a(), "/EstimatedWeight"));
            estimatedWeight = text.b();
            // getPackageLocation only returns 0 to 9, so the range check in m(int) cannot throw
            // here. An unrecognized location text becomes 0.
            m(getPackageLocation(this.b(root.a(), "/PackageLocation")));
            // All four counts go to 0 first. A reply without Package entries, which hits the early
            // return below, therefore leaves them at zero rather than at the values sent.
            k(0);
            j(0);
            l(0);
            i(0);
            telronex40be packages = new telronex40be();
            packages.k("<Packages>");
            telronex40be response = new telronex40be();
            // The search for Package tags runs on the text of @as, not on the path-based reply
            // used above.
            response.a(@as);
            int start = response.g("<Package>");
            int end = response.j("</Package>");
            if (start == -1 || end == -1){
                return;
            }
            // The 10 added to end equals the length of "</Package>". When end marks where that
            // closing tag begins, the kept span runs from the first opening tag through the end of
            // the closing tag, and it is then wrapped in Packages tags below.
            response.a(start, end + 10);
            packages.k(response.a());
            packages.k("</Packages>");
            packagesXml.t();
            packagesXml.f(true);
            packagesXml.r(packages.a());
            packagesXml.o("/Packages");
            telronex40be xpath = new telronex40be();
            telronex40be packageServiceType = new telronex40be();
            int count = packagesXml.o();
            // Lookups use 1-based positions. For example, index 0 reads
            // "/Packages/[1]/ServiceType" and "/Packages/[1]/Count".
            for (int index = 0; index < count; index++) {
                xpath.m("/Packages/[");
                xpath.f(index + 1);
                xpath.k("]/ServiceType");
                packagesXml.o(xpath.a());
                packageServiceType.m(packagesXml.u());
                xpath.m("/Packages/[");
                xpath.f(index + 1);
                xpath.k("]/Count");
                packagesXml.o(xpath.a());
                // A service name matching none of the four known names is skipped. A repeated name
                // overwrites the count from an earlier entry. A Count that is not an integer makes
                // int.Parse throw FormatException out of this method.
                if (packageServiceType.n("ExpressMail")){
                    k(int.Parse(packagesXml.u()));
                } else {
                    if (packageServiceType.n("PriorityMail")){
                        j(int.Parse(packagesXml.u()));
                    } else {
                        if (packageServiceType.n("International")){
                            i(int.Parse(packagesXml.u()));
                        } else {
                            if (packageServiceType.n("OtherPackages")){
                                l(int.Parse(packagesXml.u()));
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Turns a service type code into the name sent as ServiceType or MailClass. When au is 1,
        /// names are one word without spaces, and otherwise they are spaced. For example, 73 gives
        /// "ParcelPost" or "Parcel Post". Codes 70, 79, 80 and 81 give an empty string unless au is
        /// 1, and unknown codes always give an empty string.
        /// </summary>
        private string getServiceTypeName(int i)
        {
            switch (i) {
                case 70: {
                        return au == 1 ? "Express" : "";
                    }

                case 72: {
                        return "Priority";
                    }

                case 71: {
                        return au == 1 ? "First" : "First Class";
                    }

                case 73: {
                        return au == 1 ? "ParcelPost" : "Parcel Post";
                    }

                case 74: {
                        return au == 1 ? "BoundPrintedMatter" : "Bound Printed Matter";
                    }

                case 75: {
                        return au == 1 ? "MediaMail" : "Media Mail";
                    }

                case 76: {
                        return au == 1 ? "LibraryMail" : "Library Mail";
                    }

                case 79: {
                        return au == 1 ? "ParcelSelect" : "";
                    }

                case 80: {
                        return au == 1 ? "CriticalMail" : "";
                    }

                case 81: {
                        return au == 1 ? "StandardMail" : "";
                    }

                default: {
                        return "";
                    }
            }
        }

        /// <summary>
        /// au of 1 gives two-letter codes, otherwise the full text that getPackageLocation parses
        /// back. Code 0 and out-of-range codes give telronex40i0.io.
        /// </summary>
        private string getPackageLocationName(int i)
        {
            switch (i) {
                case 0: {
                        return telronex40i0.io;
                    }

                case 1: {
                        return au == 1 ? "fd" : "Front Door";
                    }

                case 2: {
                        return au == 1 ? "bd" : "Back Door";
                    }

                case 3: {
                        return au == 1 ? "sd" : "Side Door";
                    }

                case 4: {
                        return au == 1 ? "kd" : "Knock on Door/Ring Bell";
                    }

                case 5: {
                        return au == 1 ? "mr" : "Mail Room";
                    }

                case 6: {
                        return au == 1 ? "of" : "Office";
                    }

                case 7: {
                        return au == 1 ? "rc" : "Reception";
                    }

                case 8: {
                        return au == 1 ? "im" : "In/At Mailbox";
                    }

                case 9: {
                        return au == 1 ? "ot" : "Other";
                    }

                default: {
                        return telronex40i0.io;
                    }
            }
        }

        /// <summary>
        /// Checks the texts in order and returns the first code whose text gives g(str, text) == 0,
        /// else 0. The texts are the ones getPackageLocationName returns when au is not 1, so codes
        /// 1 to 9 round-trip through those names.
        /// </summary>
        private int getPackageLocation(string str)
        {
            if (g(str, "Front Door") == 0){
                return 1;
            }
            if (g(str, "Back Door") == 0){
                return 2;
            }
            if (g(str, "Side Door") == 0){
                return 3;
            }
            if (g(str, "Knock on Door/Ring Bell") == 0){
                return 4;
            }
            if (g(str, "Mail Room") == 0){
                return 5;
            }
            if (g(str, "Office") == 0){
                return 6;
            }
            if (g(str, "Reception") == 0){
                return 7;
            }
            if (g(str, "In/At Mailbox") == 0){
                return 8;
            }
            if (g(str, "Other") == 0){
                return 9;
            }
            return 0;
        }

        /// <summary>
        /// Handles the class-specific settings. When setting.b() is true the value is returned.
        /// Otherwise the setting is written and telronex40i0.io is returned. Names not listed here go to
        /// the base class.
        /// </summary>
        protected internal override string dv(telronex40aa setting)
        {
            // Each branch matches one setting name. Reads return the current value at once. Writes
            // use setting.c() for the two EMCA values, setting.h() for AllowBadAddress,
            // setting.g() for EndiciaLabelType and setting.f() for the rest, then fall through to
            // return telronex40i0.io.
            if (setting.a("EMCAAccount")){
                if (setting.b()){
                    return d();
                }
                j(setting.c());
            } else {
                if (setting.a("EMCAPassword")){
                    if (setting.b()){
                        return o();
                    }
                    c(setting.c());
                } else {
                    // Postnet has no write branch. A write to it changes nothing and just returns
                    // telronex40i0.io.
                    if (setting.a("Postnet")){
                        if (setting.b()){
                            return ab();
                        }
                    } else {
                        if (setting.a("AllowBadAddress")){
                            if (setting.b()){
                                return allowBadAddress ? "True" : "False";
                            }
                            allowBadAddress = setting.h();
                        } else {
                            if (setting.a("CarrierRoute")){
                                if (setting.b()){
                                    return carrierRoute.a();
                                }
                                carrierRoute.m(setting.f());
                            } else {
                                if (setting.a("SpecialInstructions")){
                                    if (setting.b()){
                                        return specialInstructions.a();
                                    }
                                    specialInstructions.m(setting.f());
                                } else {
                                    if (setting.a("SenderPhoneExt")){
                                        if (setting.b()){
                                            return senderPhoneExt.a();
                                        }
                                        senderPhoneExt.m(setting.f());
                                    } else {
                                        if (setting.a("EndiciaLabelType")){
                                            if (setting.b()){
                                                return "" + endiciaLabelType;
                                            }
                                            // Any integer is stored here. getEndiciaLabel writes a
                                            // LabelType word only for 0, 1 and 2.
                                            endiciaLabelType = setting.g();
                                        } else {
                                            if (setting.a("FacilityId")){
                                                if (setting.b()){
                                                    return bac.a();
                                                }
                                                bac.m(setting.f());
                                            } else {
                                                return base.dv(setting);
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

	#pragma warning restore 1591
}
