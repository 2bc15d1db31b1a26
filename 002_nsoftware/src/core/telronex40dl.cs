/*
 * Builds the markup for a shipping carrier's shipment, accept and void exchanges, and keeps the
 * settings and results those exchanges share. Each helper that takes a telronex40eu adds one
 * section to a shared request: payment, contact, address, package, return service, pickup, label
 * or notification. ah first lets the overridable af fill the confirm request and hands it to t. It
 * then keeps the confirm digest in auk and points arm at the ShipAccept address. It builds and
 * hands over the accept request, and puts the saved address back in a finally block. After that it
 * copies per-package results into the items of aut and stores the request and response texts,
 * which dv exposes by name. cw resets the state so the object can serve another shipment.
 */
using nsoftware.core.j2cs;
using System;

namespace nsoftware.core
{
    /// <summary>
    /// Keeps string settings in telronex40be fields, contacts in telronex40hp fields, the payor in
    /// aur, and packages and notifications in the telronex40j lists aut and auu. The request
    /// builders below read these fields, and ah and the void methods write their results back into
    /// them.
    /// </summary>
    internal class telronex40dl:telronex40c5 {
        /// <summary>
        /// Read through ag and the BarCodeReference setting. When true, a BarCodeIndicator tag goes
        /// into the first ReferenceNumber produced by a(request, references), but not into the
        /// second.
        /// </summary>
        public  bool auv;	
        /// <summary>
        /// auw, aux and auy come from ReturnPrintAndMail, ReturnServiceFirstAttempt and
        /// ReturnServiceThirdAttempt. Any of them being true suppresses LabelSpecification in s and
        /// adds a package Description in r. n turns them into return codes 2, 3 and 5.
        /// </summary>
        public  bool auw;	
        public  bool aux;	
        public  bool auy;	
        /// <summary>
        /// Only reached through the AccountAddress3 setting in dv.
        /// </summary>
        protected internal  telronex40be aua = new telronex40be ();	
        /// <summary>
        /// Set through CertifyDirectory. When aub.e() is above zero, ah saves the four request and
        /// response texts and HighValueReport.html under it, and StorePackageResults builds label
        /// file names under it.
        /// </summary>
        protected internal  telronex40be aub = new telronex40be ();	
        /// <summary>
        /// Holds the value j is given in ah from the ControlLogReceipt image. It is read through z
        /// and HighValueReport and passed to d with the report path.
        /// </summary>
        protected internal  telronex40be auc = new telronex40be ();	
        /// <summary>
        /// Set and read through HighValueReportFileName. ah uses it as the report path only when
        /// CertifyDirectory is not in use.
        /// </summary>
        protected internal  telronex40be aud = new telronex40be ();	
        /// <summary>
        /// Label print method index, limited to 0 through 4 by k(int). A value of 0 produces an
        /// HTTPUserAgent and a GIF LabelImageFormat in s. Any other value produces a 4 by 6
        /// LabelStockSize instead.
        /// </summary>
        public  int auz;	
        /// <summary>
        /// Shipment identification number. The void methods set it from their argument through p,
        /// and ah sets it from the accept response. ah also puts it into the certify file names.
        /// </summary>
        protected internal  telronex40be e = new telronex40be ();	
        /// <summary>
        /// f and g hold PickupEarliestTime and PickupLatestTime, which q uses as EarliestTimeReady
        /// and LatestTimeReady.
        /// </summary>
        protected internal  telronex40be f = new telronex40be ();	
        protected internal  telronex40be g = new telronex40be ();	
        /// <summary>
        /// Scratch value StorePackageResults fills from each package's anc before passing it to d
        /// with the receipt path.
        /// </summary>
        protected internal  telronex40be h = new telronex40be ();	
        /// <summary>
        /// i and aue hold RecipientAddress3 and SenderAddress3, which can be given as the separate
        /// addressLine3 argument of the address builders.
        /// </summary>
        protected internal  telronex40be i = new telronex40be ();	
        protected internal  telronex40be aue = new telronex40be ();	
        /// <summary>
        /// ShipDate. ab fills it with the local date when it is empty, so OnCallAir never goes out
        /// without a PickupDate.
        /// </summary>
        protected internal  telronex40be auf = new telronex40be ();	
        /// <summary>
        /// aug and auh keep the accept request and response text, and aui and auj keep the confirm
        /// pair. ah fills all four from base.j and base.k, and dv exposes them under the matching
        /// setting names.
        /// </summary>
        protected internal  telronex40be aug = new telronex40be ();	
        protected internal  telronex40be auh = new telronex40be ();	
        protected internal  telronex40be aui = new telronex40be ();	
        protected internal  telronex40be auj = new telronex40be ();	
        /// <summary>
        /// Shipment digest, given through o from the confirm response. It is sent back as
        /// ShipmentDigest in the accept request.
        /// </summary>
        protected internal  telronex40be auk = new telronex40be ();	
        /// <summary>
        /// ShippingLabelHTMLDirectory. StorePackageResults uses it only when CertifyDirectory is
        /// not set.
        /// </summary>
        protected internal  telronex40be aul = new telronex40be ();	
        protected internal  telronex40be aum = new telronex40be ();	
        /// <summary>
        /// Status description from the last void call, read through ak.
        /// </summary>
        protected internal  telronex40be aun = new telronex40be ();	
        /// <summary>
        /// auo, aup and auq are three contacts with getter and setter pairs. cw resets each with
        /// h().
        /// </summary>
        protected internal telronex40hp auo = new telronex40hp ();	
        protected internal telronex40hp aup = new telronex40hp ();	
        protected internal telronex40hp auq = new telronex40hp ();	
        /// <summary>
        /// Payor whose g() value chooses the branch in m(request).
        /// </summary>
        protected internal telronex40ax aur = new telronex40ax ();	
        protected internal j2cs.telronex40j aus = new j2cs.telronex40j ();	
        /// <summary>
        /// Packages as telronex40de items. r, a(request, int) and StorePackageResults walk them by
        /// index, and StorePackageResults reads the n-th PackageResults for the n-th item.
        /// </summary>
        protected internal j2cs.telronex40j aut = new j2cs.telronex40j ();	
        /// <summary>
        /// Notifications as telronex40dk items, turned into markup by p(request).
        /// </summary>
        protected internal j2cs.telronex40j auu = new j2cs.telronex40j ();	
        public telronex40dl(Object owner, Object context):base(owner, context)
        {}


        public  j2cs.telronex40j v()
        {
            return auu;
        }

        public  j2cs.telronex40j t()
        {
            return aut;
        }

        public  telronex40hp y()
        {
            return auo;
        }

        public  void d(telronex40hp contact)
        {
            auo = contact;
        }

        public  telronex40hp an()
        {
            return aup;
        }

        public  void c(telronex40hp contact)
        {
            aup = contact;
        }

        public  telronex40hp ae()
        {
            return auq;
        }

        public  void b(telronex40hp contact)
        {
            auq = contact;
        }

        public  telronex40ax am()
        {
            return aur;
        }

        public  void b(telronex40ax payor)
        {
            aur = payor;
        }

        public bool ag()
        {
            return auv;
        }

        public string z()
        {
            return auc.a();
        }

        public string ac()
        {
            return aud.a();
        }

        public int af()
        {
            return auz;
        }

        public string al()
        {
            return f.a();
        }

        public string aa()
        {
            return g.a();
        }

        public string w()
        {
            return auf.a();
        }


        public  void j(string value)
        {
            auc.m(value);
            auc.f();
        }

        public  void k(string value)
        {
            aud.m(value);
        }

        /// <summary>
        /// Accepts 0 through 4 only. Passing 5 or -1 raises error 528 and leaves auz as it was.
        /// </summary>
        public  void k(int value)
        {
            if (!(value >= 0 && value < 5))
            {
                throw new telronex40eh(528, "Label Image Format type is invalid.");
            }

            auz = value;
        }

        public  void p(string value)
        {
            e.m(value);
        }

        public  void r(string value)
        {
            f.m(value);
        }

        public  void n(string value)
        {
            g.m(value);
        }

        public  void q(string value)
        {
            auf.m(value);
        }

        public  void o(string value)
        {
            auk.m(value);
        }

        /// <summary>
        /// Passes a tail path to m, which puts the fixed ShipmentResults prefix in front of it. The
        /// charge getters x, ai and aj use the same pattern.
        /// </summary>
        public  string ad()
        {
            return m("/NegotiatedRates/NetSummaryCharges/GrandTotal/MonetaryValue");
        }

        /// <summary>
        /// Passes the /ShipmentAcceptResponse/ShipmentResults prefix and the given tail to b as two
        /// arguments. This lets callers name only the part below ShipmentResults, for example
        /// "/ShipmentIdentificationNumber" in ah.
        /// </summary>
        public  string m(string value)
        {
            return b("/ShipmentAcceptResponse/ShipmentResults", value);
        }

        public  string u()
        {
            return e.a();
        }

        public  string ak()
        {
            return aun.a();
        }

        public  string x()
        {
            return m("/ShipmentCharges/TransportationCharges/MonetaryValue");
        }

        public  string ai()
        {
            return m("/ShipmentCharges/TotalCharges/MonetaryValue");
        }

        public  string aj()
        {
            return m("/ShipmentCharges/ServiceOptionsCharges/MonetaryValue");
        }

        /// <summary>
        /// Writes the ReturnService element. The flag bit telronex40h.ab takes precedence over the three
        /// return booleans, and among those the first one set wins in the order auw, aux, auy. If
        /// none applies, an empty ReturnService element is still written.
        /// </summary>
        protected internal void n(telronex40eu request)
        {
            request.k("<ReturnService>\r\n");
            if ((arz & telronex40h.ab) != 0)
            {
                request.a("Code", "9");
            }
            else if (auw)
            {
                request.a("Code", "2");
            }
            else if (aux)
            {
                request.a("Code", "3");
            }
            else if (auy)
            {
                request.a("Code", "5");
            }

            request.k("</ReturnService>\r\n");
        }

        /// <summary>
        /// Only fills ShipDate when bd(w()) is zero, so a date set through ShipDate wins. The value
        /// is eight digits: year, then month, then day, taken from the local clock.
        /// </summary>
        protected internal void ab()
        {
            if (bd(w()) == 0)
            {
                q(DateTime.Now.ToString("yyyyMMdd"));
            }
        }

        /// <summary>
        /// Each of the three arz bits is tested on its own, so SaturdayDelivery, SaturdayPickup and
        /// the OnCallAir block can all appear together. Bit ao is the only path to q from here.
        /// </summary>
        protected internal void o(telronex40eu request)
        {
            if ((arz & telronex40h.ac) != 0)
            {
                request.k("<SaturdayDelivery/>\r\n");
            }

            if ((arz & telronex40h.ad) != 0)
            {
                request.k("<SaturdayPickup/>\r\n");
            }

            if ((arz & telronex40h.ao) != 0)
            {
                q(request);
            }
        }

        /// <summary>
        /// ab runs before w() is read, so an unset ShipDate becomes today's date in PickupDate. The
        /// two time fields come from f and g through al and aa.
        /// </summary>
        public  void q(telronex40eu request)
        {
            request.k("<OnCallAir>\r\n<PickupDetails>\r\n");
            ab();
            request.a("PickupDate", w(), true);
            request.a("EarliestTimeReady", al(), true);
            request.a("LatestTimeReady", aa(), true);
            request.k("</PickupDetails>\r\n</OnCallAir>\r\n");
        }

        /// <summary>
        /// When bd(item.h()) is zero, a Notification is built from the item's code (converted by
        /// n), address and message. Otherwise the item's h() text is used as is in place of the
        /// generated block. The notifications follow the order of auu.
        /// </summary>
        protected internal void p(telronex40eu request)
        {
            for (int i = 0; i < auu.a(); i++)
            {
                telronex40dk item = (telronex40dk) auu.d(i);
                if (bd(item.h()) == 0)
                {
                    request.k("<Notification>\r\n");
                    request.a("NotificationCode", n(item.f()));
                    request.k("<EMailMessage>\r\n");
                    request.a("EMailAddress", item.k(), true);
                    request.a("EMailMessage", item.a(), true);
                    request.k("</EMailMessage>\r\n</Notification>\r\n");
                }
                else
                {
                    request.k(item.h());
                }
            }
        }

        /// <summary>
        /// Parses up to two reference numbers from a string shaped like "CC:value;CC:value". Each
        /// code is two characters, and the value starts three characters after the code's start.
        /// For "PO:123;IK:77", the first pair is PO and 123, and the second is IK and 77, read from
        /// pos + 1 onward.
        /// </summary>
        public  void a(telronex40eu request, String references)
        {
            telronex40be work = new telronex40be();
            telronex40be code = new telronex40be();
            telronex40be value = new telronex40be();
            int pos = 0;
            int end = 0;
            work.m(references);
            work.a(pos, pos + 2);
            code.m(work.a());
            work.m(references);
            // The search starts at index 3, after the two-character code and its colon. If it
            // finds nothing (pos <= 0), work.k(";") runs and the search is repeated, so a single
            // pair still gets an end position. For "PO:123" the retry stops at 6 and the value is
            // 123.
            pos = work.c(";", pos + 3);
            if (pos <= 0)
            {
                work.k(";");
                pos = 0;
                pos = work.c(";", pos + 3);
            }

            work.a(3, pos);
            value.m(work.a());
            request.k("<ReferenceNumber>\r\n");
            if (ag())
            {
                request.k("<BarCodeIndicator/>\r\n");
            }

            request.a("Code", code.a());
            request.a("Value", value.a());
            request.k("</ReferenceNumber>\r\n");
            // A second pair needs a ';' before the last character. "PO:123" has bd of 6, and 6 is
            // not below 5, so it gets one pair. "PO:123;" has pos 6 and bd of 7, and 6 is not
            // below 6, so it also gets one pair. Anything after a second ';' is not read.
            if (pos > 0 && pos < bd(references) - 1)
            {
                work.m(references);
                work.a(pos + 1, pos + 3);
                code.m(work.a());
                work.m(references);
                work.k(";");
                // The ';' added by work.k gives end a stop even when the second value runs to the
                // end of the string. For "PO:123;IK:77" the search from 10 stops at 12, so the
                // value is 77.
                end = work.c(";", pos + 4);
                work.a(pos + 4, end);
                value.m(work.a());
                request.k("<ReferenceNumber>\r\n");
                request.a("Code", code.a());
                request.a("Value", value.a());
                request.k("</ReferenceNumber>\r\n");
            }
        }

        protected internal void r(telronex40eu request)
        {
            for (int i = 0; i < aut.a(); i++)
            {
                telronex40de item = (telronex40de) aut.d(i);
                request.k("<Package>\r\n");
                // A package Description appears only for return shipments: any of the three return
                // booleans, or flag bit ab.
                if (auw || aux || auy || (arz & telronex40h.ab) != 0)
                {
                    request.a("Description", item.w(), true);
                }

                request.k("<PackagingType>\r\n");
                request.a("Code", t(item.n()), true);
                request.a("Description", u(item.n()), true);
                request.k("</PackagingType>\r\n");

                // Dimensions always go in for packaging code 30. For code 31 they go in only when
                // arp.e() and aro.e() both match GB, or both match PL. The loop index i is passed
                // so a(request, int) can read the same item from aut.
                if (item.n() == 30 || (item.n() == 31 && ((f(arp.e(), "GB") == 0 && f(aro.e(), "GB") == 0) || 
                    (f(arp.e(), "PL") == 0 && f(aro.e(), "PL") == 0))))
                {
                    a(request, i);
                }

                // Packaging code 2 gets no PackageWeight. All other codes use the unit from bm()
                // and the weight from item.p().
                if (item.n() != 2)
                {
                    request.k("<PackageWeight>\r\n");
                    request.k("<UnitOfMeasurement>\r\n");
                    request.a("Code", bm());
                    request.k("</UnitOfMeasurement>\r\n");
                    request.a("Weight", item.p(), true);
                    request.k("</PackageWeight>\r\n");
                }

                // Bit 16 of item.h() adds LargePackageIndicator and bit 64 adds
                // AdditionalHandling. The reference numbers go between the two, so this order is
                // kept in the output.
                long options = item.h();
                if ((options & 16L) != 0)
                {
                    request.k("<LargePackageIndicator/>\r\n");
                }

                if (bd(item.d()) > 0)
                {
                    a(request, item.d());
                }

                if ((options & 64L) != 0)
                {
                    request.k("<AdditionalHandling/>\r\n");
                }

                request.k("<PackageServiceOptions>\r\n");
                // A non-zero item.a() adds DeliveryConfirmation with the type from l. A value of 1
                // also adds ShipperReleaseIndicator further down.
                if (item.a() != 0)
                {
                    request.k("<DeliveryConfirmation>\r\n");
                    request.a("DCISType", l(item.a()));
                    request.k("</DeliveryConfirmation>\r\n");
                }

                // InsuredValue is skipped when the value is empty or matches "0.00". It uses the
                // currency from bd().
                if (bd(item.j()) != 0 && f(item.j(), "0.00") != 0)
                {
                    request.k("<InsuredValue>\r\n");
                    request.a("CurrencyCode", bd());
                    request.a("MonetaryValue", item.j());
                    request.k("</InsuredValue>\r\n");
                }

                // COD follows the same empty or "0.00" rule, with CODCode fixed at 3 and the funds
                // code converted by q.
                if (bd(item.z()) != 0 && f(item.z(), "0.00") != 0)
                {
                    request.k("<COD>\r\n");
                    request.a("CODCode", "3", true);
                    request.a("CODFundsCode", q(item.q()), true);
                    request.k("<CODAmount>\r\n");
                    request.a("CurrencyCode", bd(), true);
                    request.a("MonetaryValue", item.z(), true);
                    request.k("</CODAmount>\r\n");
                    request.k("</COD>\r\n");
                }

                if (item.a() == 1)
                {
                    request.k("<ShipperReleaseIndicator/>\r\n");
                }

                request.k("</PackageServiceOptions>\r\n");
                request.k("</Package>\r\n");
            }
        }

        /// <summary>
        /// Uses the non-shipper layout: CompanyName, and no ShipperNumber.
        /// </summary>
        protected internal  void a(telronex40eu request, telronex40hp contact)
        {
            a(request, contact, false);
        }

        /// <summary>
        /// shipper selects the shipper layout, which uses Name instead of CompanyName and adds the
        /// account's ShipperNumber. FaxNumber is only written when it is non-empty.
        /// </summary>
        protected internal  void a(telronex40eu request, telronex40hp contact, bool shipper)
        {
            if (shipper)
            {
                request.a("Name", contact.i());
            }
            else
            {
                request.a("CompanyName", contact.i());
            }

            request.a("AttentionName", contact.d());
            if (shipper)
            {
                request.a("ShipperNumber", arm.d(), true);
            }

            request.a("PhoneNumber", contact.a());
            if (bd(contact.b()) > 0)
            {
                request.a("FaxNumber", contact.b());
            }

            request.a("EMailAddress", contact.e());
        }

        /// <summary>
        /// Passes residential as false, so this overload never produces ResidentialAddress.
        /// </summary>
        protected internal  void a(telronex40eu request, telronex40at address, String addressLine3)
        {
            a(request, address, false, addressLine3);
        }

        /// <summary>
        /// AddressLine3 comes from a separate argument and is omitted when empty.
        /// ResidentialAddress needs both residential and the address's own residential flag.
        /// </summary>
        protected internal  void a(telronex40eu request, telronex40at address, bool residential, String addressLine3)
        {
            request.k("<Address>\r\n");
            request.a("AddressLine1", address.g(), true);
            request.a("AddressLine2", address.h());
            if (bd(addressLine3) > 0)
            {
                request.a("AddressLine3", addressLine3);
            }

            request.a("City", address.c(), true);
            request.a("StateProvinceCode", address.j());
            request.a("PostalCode", address.d());
            request.a("CountryCode", address.e(), true);
            if (residential && address.l())
            {
                request.k("<ResidentialAddress/>\r\n");
            }

            request.k("</Address>\r\n");
        }

        /// <summary>
        /// aur.g() chooses the payment form. With 0 the shipper account from arm.d() is billed, and
        /// aur.e is given that same account first. With 1 freight collect is used, adding
        /// PostalCode only when bd(aur.c()) is non-zero. With 2 a third party is billed with
        /// PostalCode and CountryCode. Any other value leaves PaymentInformation with no content.
        /// </summary>
        public  void m(telronex40eu request)
        {
            request.k("<PaymentInformation>\r\n");
            if (aur.g() == 0)
            {
                aur.e(arm.d());
                request.k("<Prepaid>\r\n<BillShipper>\r\n");
                request.a("AccountNumber", arm.d());
                request.k("</BillShipper>\r\n</Prepaid>\r\n");
            }
            else if (aur.g() == 1)
            {
                request.k("<FreightCollect>\r\n<BillReceiver>\r\n");
                request.a("AccountNumber", aur.h(), true);
                if (bd(aur.c()) != 0)
                {
                    request.k("<Address>\r\n");
                    request.a("PostalCode", aur.c());
                    request.k("</Address>\r\n");
                }

                request.k("</BillReceiver>\r\n</FreightCollect>\r\n");
            }
            else if (aur.g() == 2)
            {
                request.k("<BillThirdParty>\r\n<BillThirdPartyShipper>\r\n");
                request.a("AccountNumber", aur.h(), true);
                request.k("<ThirdParty>\r\n<Address>\r\n");
                request.a("PostalCode", aur.c());
                request.a("CountryCode", aur.d(), true);
                request.k("</Address>\r\n</ThirdParty>\r\n");
                request.k("</BillThirdPartyShipper>\r\n</BillThirdParty>\r\n");
            }

            request.k("</PaymentInformation>\r\n");
        }

        protected internal void s(telronex40eu request)
        {
            // Return shipments get no LabelSpecification at all. The auz-based choices below only
            // apply to outbound shipments.
            if (!auw && !aux && !auy)
            {
                request.k("<LabelSpecification>\r\n");
                request.k("<LabelPrintMethod>\r\n");
                request.a("Code", m(auz));
                request.k("</LabelPrintMethod>\r\n");
                if (auz == 0)
                {
                    request.k("<HTTPUserAgent>Mozilla/4.5</HTTPUserAgent>\r\n");
                }

                if (auz != 0)
                {
                    request.k("<LabelStockSize>\r\n");
                    request.a("Height", "4");
                    request.a("Width", "6");
                    request.k("</LabelStockSize>\r\n");
                }

                if (auz == 0)
                {
                    request.k("<LabelImageFormat>\r\n");
                    request.a("Code", "GIF");
                    request.k("</LabelImageFormat>\r\n");
                }

                request.k("</LabelSpecification>\r\n");
            }
        }

        /// <summary>
        /// package is an index into aut. The unit is IN when bm() matches LBS and CM for any other
        /// weight unit, such as KGS.
        /// </summary>
        public void a(telronex40eu request, int package)
        {
            request.k("<Dimensions>\r\n");
            request.k("<UnitOfMeasurement>\r\n");
            String str = "";
            if (f(bm(), "LBS") == 0)
            {
                str = "IN";
            }
            else
            {
                str = "CM";
            }

            telronex40de item = (telronex40de) aut.d(package);
            request.a("Code", str);
            request.k("</UnitOfMeasurement>\r\n");
            request.a("Length", item.x());
            request.a("Width", item.l());
            request.a("Height", item.ae());
            request.k("</Dimensions>\r\n");
        }

        private void StorePackageResults()
        {
            telronex40be gifFile = new telronex40be();
            telronex40be htmlFile = new telronex40be();
            // result starts one below the value c gives and grows by one per package. This pairs
            // each item of aut, in order, with consecutive PackageResults entries.
            int result = c("/ShipmentAcceptResponse/ShipmentResults/", "PackageResults", 1) - 1;
            ap.o("/");
            for (int i = 0; i < aut.a(); i++)
            {
                telronex40de item = (telronex40de) aut.d(i);
                item.u(a("/ShipmentAcceptResponse/ShipmentResults/", result, "/TrackingNumber"));
                item.m(a("/ShipmentAcceptResponse/ShipmentResults/", result, "/ServiceOptionsCharges/MonetaryValue"));
                item.e(a("/ShipmentAcceptResponse/ShipmentResults/", result, "/LabelImage/GraphicImage"));
                item.d(a("/ShipmentAcceptResponse/ShipmentResults/", result, "/LabelImage/HTMLImage"));
                // With CertifyDirectory set, the files are aub\label<aa>.gif and
                // aub\label<aa>.html, and the HTML path is stored back through item.b. With only
                // ShippingLabelHTMLDirectory set, they are aul\label<aa>.gif and aul\<item.i()>.
                // For aub "out" and aa "7" the GIF path is out\label7.gif.
                if (aub.e() > 0 || aul.e() > 0)
                {
                    if (aub.e() > 0)
                    {
                        gifFile.m(aub.a());
                        htmlFile.m(aub.a());
                        htmlFile.k("\\label");
                        htmlFile.k(item.aa());
                        htmlFile.k(".html");
                        item.b(htmlFile.a());
                    }
                    else
                    {
                        gifFile.m(aul.a());
                        htmlFile.m(aul.a());
                        htmlFile.k("\\");
                        htmlFile.k(item.i());
                    }

                    gifFile.k("\\label");
                    gifFile.k(item.aa());
                    gifFile.k(".gif");
                    item.l(gifFile.a());
                }
                else
                {
                    // When neither directory is set, the package's own g() and i() values are used
                    // as the paths.
                    gifFile.m(item.g());
                    htmlFile.m(item.i());
                }

                d(gifFile.a(), item.anf);
                d(htmlFile.a(), item.ang);
                // A receipt image is only stored for shipments flagged with telronex40h.ab.
                if ((arz & telronex40h.ab) != 0)
                {
                    item.a(a("/ShipmentAcceptResponse/ShipmentResults/", result, "/Receipt/Image/GraphicImage"));
                    h.a(item.anc);
                    d(item.r(), h);
                }

                result++;
            }
        }

        /// <summary>
        /// Runs the two-step shipment. It sends the confirm request built by af, then the accept
        /// request carrying the digest from the confirm response, and then stores the shipment,
        /// package, report and COD results.
        /// </summary>
        public void ah()
        {
            telronex40be requestLog = new telronex40be();
            telronex40be responseLog = new telronex40be();
            telronex40eu request = new telronex40eu();
            // af is empty here and virtual, so the confirm markup comes from an override. Without
            // one, the confirm request handed to t has no content from this class.
            af(request);
            t(request.a());
            s("/ShipmentConfirmResponse/Response/");
            aui.m(base.j.a());
            // The confirm texts start requestLog and responseLog, each followed by a separator
            // line. The accept texts are added later, so base.j and base.k end up holding both
            // exchanges.
            requestLog.m(base.j.a());
            requestLog.k("\r\n\r\n===========================================================\r\n\r\n");
            auj.m(base.k.a());
            responseLog.m(base.k.a());
            responseLog.k("\r\n\r\n===========================================================\r\n\r\n");
            o(aq("/ShipmentConfirmResponse/ShipmentDigest"));
            telronex40be location = new telronex40be();
            int confirmAt = 0;
            String confirmUrl = arm.a();
            location.m(arm.a());
            // The address is cut where ShipConfirm starts and ShipAccept is added, so an address
            // ending in ShipConfirm becomes the same address ending in ShipAccept. Any text after
            // ShipConfirm is dropped.
            confirmAt = location.g("ShipConfirm");
            location.a(0, confirmAt);
            location.k("ShipAccept");
            arm.c(location.a());
            // The two fixed test and production confirm addresses are matched exactly and given
            // their fixed accept addresses.
            if (f(arm.a(), "https://wwwcie.ups.com/ups.app/xml/ShipConfirm") == 0)
            {
                arm.c("https://wwwcie.ups.com/ups.app/xml/ShipAccept");
            }
            else if (f(arm.a(), "https://www.ups.com/ups.app/xml/ShipConfirm") == 0)
            {
                arm.c("https://www.ups.com/ups.app/xml/ShipAccept");
            }

            request.g();
            // The access block and the ShipmentAcceptRequest each carry their own XML declaration
            // within one request text, and the credentials come from arm.
            request.k("<?xml version=\"1.0\"?>\r\n<AccessRequest xml:lang=\"en-US\">\r\n");
            request.a("AccessLicenseNumber", arm.e());
            request.a("UserId", arm.b());
            request.a("Password", arm.f());
            request.k("</AccessRequest>\r\n");
            request.k("<?xml version=\"1.0\"?>\r\n<ShipmentAcceptRequest xml:lang=\"en-US\">\r\n");
            request.k("<Request>\r\n<RequestAction>ShipAccept</RequestAction>\r\n");
            request.k("<TransactionReference>\r\n<CustomerContext>Ship Accept Request</CustomerContext>\r\n");
            request.k("<XpciVersion>1.0001</XpciVersion>\r\n</TransactionReference>\r\n</Request>\r\n");
            request.a("ShipmentDigest", auk.a());
            request.k("</ShipmentAcceptRequest>");
            // The finally block passes confirmUrl back to arm.c even when t throws, so the next ah
            // starts again from the confirm address.
            try
            {
                t(request.a());
            }
            finally
            {
                arm.c(confirmUrl);
            }
            requestLog.k(base.j.a());
            responseLog.k(base.k.a());
            aug.m(base.j.a());
            auh.m(base.k.a());
            s("/ShipmentAcceptResponse/Response/");
            // e must be set here, before the file names below, which put e.a() into every certify
            // file name.
            e.m(m("/ShipmentIdentificationNumber"));
            base.j.m(requestLog.a());
            base.k.m(responseLog.a());
            StorePackageResults();
            j(m("/ControlLogReceipt/GraphicImage"));
            telronex40be reportFile = new telronex40be();
            // With CertifyDirectory set, four XML texts are saved under aub. They use the prefixes
            // ShipmentConfirmRequest_label, ShipmentConfirmResponse_label,
            // ShipmentAcceptRequest_label and ShipmentAcceptResponse_label, followed by the
            // shipment id and .xml. The high value report goes to HighValueReport.html there.
            // Otherwise the report path comes from HighValueReportFileName.
            if (aub.e() > 0)
            {
                location.m(aub.a());
                location.k("\\ShipmentConfirmRequest_label");
                location.k(e.a());
                location.k(".xml");
                d(location.a(), aui);
                location.g();
                location.m(aub.a());
                location.k("\\ShipmentConfirmResponse_label");
                location.k(e.a());
                location.k(".xml");
                d(location.a(), auj);
                location.g();
                location.m(aub.a());
                location.k("\\ShipmentAcceptRequest_label");
                location.k(e.a());
                location.k(".xml");
                d(location.a(), aug);
                location.g();
                location.m(aub.a());
                location.k("\\ShipmentAcceptResponse_label");
                location.k(e.a());
                location.k(".xml");
                d(location.a(), auh);
                reportFile.m(aub.a());
                reportFile.k("\\HighValueReport.html");
            }
            else
            {
                reportFile.m(ac());
            }

            d(reportFile.a(), auc);
            // The COD turn-in page image is placed in base.e and passed to d with the path from
            // base.f.
            base.e.m(m("/CODTurnInPage/Image/GraphicImage"));
            base.e.f();
            d(base.f.a(), base.e);
            // base.j and base.k are set to the combined logs once more, so after ah returns they
            // hold both exchanges.
            base.j.m(requestLog.a());
            base.k.m(responseLog.a());
        }

        /// <summary>
        /// Hook for the confirm request that ah hands to t. Overrides supply the shipment markup,
        /// for example through the builders above.
        /// </summary>
        protected internal virtual void af(telronex40eu request)
        {}

        /// <summary>
        /// Voids single packages of the shipment identified by shipmentId. trackingNumber is converted by base.a
        /// before being sent as the TrackingNumber. A Description directly under
        /// PackageLevelResults takes precedence over the per-package status description.
        /// </summary>
        public void a(String shipmentId, String trackingNumber)
        {
            telronex40eu request = new telronex40eu();
            telronex40be converted = new telronex40be();
            // p stores shipmentId in e, and that value is what goes out as
            // ShipmentIdentificationNumber.
            p(shipmentId);
            request.k("<?xml version=\"1.0\"?>\r\n<AccessRequest xml:lang=\"en-US\">\r\n");
            request.a("AccessLicenseNumber", arm.e());
            request.a("UserId", arm.b());
            request.a("Password", arm.f());
            request.k("</AccessRequest>\r\n");
            request.k("<?xml version=\"1.0\"?>\r\n<VoidShipmentRequest xml:lang=\"en-US\">\r\n");
            request.k("<Request>\r\n<RequestAction>1</RequestAction>\r\n<TransactionReference>\r\n");
            request.k("<CustomerContext>Void Packages Request</CustomerContext>\r\n<XpciVersion>1.0001</XpciVersion>\r\n");
            request.k("</TransactionReference>\r\n</Request>\r\n<ExpandedVoidShipment>\r\n");
            request.a("ShipmentIdentificationNumber", e.a());
            base.a(converted, trackingNumber);
            request.a("TrackingNumber", converted.a(), true);
            request.k("</ExpandedVoidShipment>\r\n</VoidShipmentRequest>");
            t(request.a());
            s("/VoidShipmentResponse/Response/");
            int result = c("/VoidShipmentResponse", "PackageLevelResults", 1) - 1;
            ap.o("/");
            if (ap.h("/VoidShipmentResponse/PackageLevelResults/Description"))
            {
                ap.o("/VoidShipmentResponse/PackageLevelResults/Description");
                // The status text kept in aun is read later through ak.
                aun.m(ap.u());
            }
            else
            {
                aun.m(a("/VoidShipmentResponse/", result, "/StatusCode/Description"));
            }
        }

        /// <summary>
        /// Voids the whole shipment given by value. Unlike the package void above, it carries no
        /// ExpandedVoidShipment or TrackingNumber and reads the status from Status/StatusCode. The
        /// description goes into aun before s and cv run.
        /// </summary>
        public void l(String value)
        {
            telronex40eu request = new telronex40eu();
            p(value);
            request.k("<?xml version=\"1.0\"?>\r\n<AccessRequest xml:lang=\"en-US\">\r\n");
            request.a("AccessLicenseNumber", arm.e());
            request.a("UserId", arm.b());
            request.a("Password", arm.f());
            request.k("</AccessRequest>\r\n");
            request.k("<?xml version=\"1.0\" encoding=\"UTF-8\" ?><VoidShipmentRequest xml:lang=\"en-US\">\r\n");
            request.k("<Request>\r\n<RequestAction>1</RequestAction>\r\n");
            request.k("<TransactionReference>\r\n<CustomerContext>Void Shipment Request</CustomerContext>\r\n");
            request.k("<XpciVersion>1.0001</XpciVersion>\r\n</TransactionReference>\r\n</Request>\r\n");
            request.a("ShipmentIdentificationNumber", e.a());
            request.k("</VoidShipmentRequest>");
            t(request.a());
            aun.m(aq("/VoidShipmentResponse/Status/StatusCode/Description"));
            s("/VoidShipmentResponse/Response/");
            cv();
        }

        public override void cw()
        {
            // base.cw runs first, and then this class's fields are reset. The package list aut and
            // notification list auu are emptied, so packages and notifications must be added again
            // after a reset.
            base.cw();
            aua.g();
            auo.h();
            // The chained assignment clears all four booleans: BarCodeReference and the three
            // return flags.
            auy = (aux = (auw = (auv = false)));
            aub.g();
            base.f.g();
            auc.g();
            aud.g();
            auz = 0;
            e.g();
            auu.Clear();
            aut.Clear();
            aur.a();
            f.g();
            g.g();
            h.g();
            i.g();
            auq.h();
            aue.g();
            aup.h();
            ary = 40;
            auf.g();
            aug.g();
            auh.g();
            aui.g();
            auj.g();
            arz = 0L;
            aun.g();
        }

        /// <summary>
        /// Handles the extra named settings. An setting.b() of true means a read and returns the value.
        /// Otherwise the value is set. Read-only names ignore writes, and unknown names go to the
        /// base class.
        /// </summary>
        protected internal override String dv(telronex40aa setting)
        {
            if (setting.a("Overwrite"))
            {
                if (!setting.b())
                {
                    ar = setting.h();
                }
                else
                {
                    // Reads return "True" or "False". The return-flag branches below use auw + "",
                    // which also gives True or False through bool's ToString.
                    return ar ? "True" : "False";
                }
            }
            else if (setting.a("WeightUnit"))
            {
                if (!setting.b())
                {
                    z(setting.c());
                }
                else
                {
                    return bm();
                }
            }
            else if (setting.a("BarCodeReference"))
            {
                if (!setting.b())
                {
                    auv = setting.h();
                }
                else
                {
                    return auv ? "True" : "False";
                }
            }
            else if (setting.a("HighValueReport"))
            {
                // Read-only: a write to HighValueReport falls through and returns telronex40i0.io
                // without changing auc.
                if (setting.b())
                {
                    return z();
                }
            }
            else if (setting.a("HighValueReportFileName"))
            {
                if (!setting.b())
                {
                    k(setting.c());
                }
                else
                {
                    return ac();
                }
            }
            else if (setting.a("ReturnPrintAndMail"))
            {
                if (!setting.b())
                {
                    auw = setting.h();
                }
                else
                {
                    return auw + "";
                }
            }
            else if (setting.a("ReturnServiceFirstAttempt"))
            {
                if (!setting.b())
                {
                    aux = setting.h();
                }
                else
                {
                    return aux + "";
                }
            }
            else if (setting.a("ReturnServiceThirdAttempt"))
            {
                if (!setting.b())
                {
                    auy = setting.h();
                }
                else
                {
                    return auy + "";
                }
            }
            else if (setting.a("ShipmentConfirmRequest"))
            {
                if (setting.b())
                {
                    return aui.a();
                }
            }
            else if (setting.a("ShipmentConfirmResponse"))
            {
                if (setting.b())
                {
                    return auj.a();
                }
            }
            else if (setting.a("ShipmentAcceptRequest"))
            {
                if (setting.b())
                {
                    return aug.a();
                }
            }
            else if (setting.a("ShipmentAcceptResponse"))
            {
                if (setting.b())
                {
                    return auh.a();
                }
            }
            else if (setting.a("PackageShippingLabelHTML"))
            {
                if (setting.b())
                {
                    // setting.d() is the package index in aut, used the same way by
                    // PackageShippingLabelFileHTML.
                    return ((telronex40de) aut.d(setting.d())).ac();
                }
            }
            else if (setting.a("PackageShippingLabelFileHTML"))
            {
                if (!setting.b())
                {
                    ((telronex40de) aut.d(setting.d())).b(setting.c());
                }
                else
                {
                    return ((telronex40de) aut.d(setting.d())).i();
                }
            }
            else if (setting.a("CertifyDirectory"))
            {
                // Changing CertifyDirectory changes where ah and StorePackageResults put every
                // file they produce.
                if (!setting.b())
                {
                    aub.m(setting.c());
                }
                else
                {
                    return aub.a();
                }
            }
            else if (setting.a("ShippingLabelHTMLDirectory"))
            {
                if (!setting.b())
                {
                    aul.m(setting.c());
                }
                else
                {
                    return aul.a();
                }
            }
            else if (setting.a("AccountTotalNetCharge"))
            {
                // Read-only. The value comes from the negotiated GrandTotal path under
                // ShipmentResults through ad.
                if (setting.b())
                {
                    return ad();
                }
            }
            else if (setting.a("ShipDate"))
            {
                if (!setting.b())
                {
                    // A ShipDate set here is kept by ab, which only fills the date when it is
                    // empty.
                    q(setting.c());
                }
                else
                {
                    return w();
                }
            }
            else if (setting.a("PickupEarliestTime"))
            {
                if (!setting.b())
                {
                    r(setting.c());
                }
                else
                {
                    return al();
                }
            }
            else if (setting.a("PickupLatestTime"))
            {
                if (!setting.b())
                {
                    n(setting.c());
                }
                else
                {
                    return aa();
                }
            }
            else if (setting.a("AccountAddress3"))
            {
                if (!setting.b())
                {
                    aua.m(setting.c());
                }
                else
                {
                    return aua.a();
                }
            }
            else if (setting.a("RecipientAddress3"))
            {
                if (!setting.b())
                {
                    i.m(setting.c());
                }
                else
                {
                    return i.a();
                }
            }
            else if (setting.a("SenderAddress3"))
            {
                if (!setting.b())
                {
                    aue.m(setting.c());
                }
                else
                {
                    return aue.a();
                }
            }
            else
            {
                return base.dv(setting);
            }

            // Every write, and every ignored write to a read-only name, ends here and returns
            // telronex40i0.io.
            return telronex40i0.io;
        }
    }
}
