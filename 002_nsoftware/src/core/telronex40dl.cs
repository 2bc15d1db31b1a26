using nsoftware.core.j2cs;
using System;

namespace nsoftware.core
{
    /// <summary>
    /// Builds and sends a two-step shipment booking: a confirm request whose digest is replayed in
    /// an accept request, then stores tracking numbers, labels and reports per package. Also voids
    /// whole shipments or single packages and exposes extra settings by name through dv.
    /// </summary>
    internal class telronex40dl:telronex40c5 {
        public  bool auv;	
        public  bool auw;	
        public  bool aux;	
        public  bool auy;	
        protected internal  telronex40be aua = new telronex40be ();	
        protected internal  telronex40be aub = new telronex40be ();	
        protected internal  telronex40be auc = new telronex40be ();	
        protected internal  telronex40be aud = new telronex40be ();	
        public  int auz;	
        protected internal  telronex40be e = new telronex40be ();	
        protected internal  telronex40be f = new telronex40be ();	
        protected internal  telronex40be g = new telronex40be ();	
        protected internal  telronex40be h = new telronex40be ();	
        protected internal  telronex40be i = new telronex40be ();	
        protected internal  telronex40be aue = new telronex40be ();	
        protected internal  telronex40be auf = new telronex40be ();	
        protected internal  telronex40be aug = new telronex40be ();	
        protected internal  telronex40be auh = new telronex40be ();	
        protected internal  telronex40be aui = new telronex40be ();	
        protected internal  telronex40be auj = new telronex40be ();	
        protected internal  telronex40be auk = new telronex40be ();	
        protected internal  telronex40be aul = new telronex40be ();	
        protected internal  telronex40be aum = new telronex40be ();	
        protected internal  telronex40be aun = new telronex40be ();	
        protected internal telronex40hp auo = new telronex40hp ();	
        protected internal telronex40hp aup = new telronex40hp ();	
        protected internal telronex40hp auq = new telronex40hp ();	
        protected internal telronex40ax aur = new telronex40ax ();	
        protected internal j2cs.telronex40j aus = new j2cs.telronex40j ();	
        protected internal j2cs.telronex40j aut = new j2cs.telronex40j ();	
        protected internal j2cs.telronex40j auu = new j2cs.telronex40j ();	
        public telronex40dl(Object A_0, Object A_1):base(A_0, A_1)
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

        public  void d(telronex40hp A_0)
        {
            auo = A_0;
        }

        public  telronex40hp an()
        {
            return aup;
        }

        public  void c(telronex40hp A_0)
        {
            aup = A_0;
        }

        public  telronex40hp ae()
        {
            return auq;
        }

        public  void b(telronex40hp A_0)
        {
            auq = A_0;
        }

        public  telronex40ax am()
        {
            return aur;
        }

        public  void b(telronex40ax A_0)
        {
            aur = A_0;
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


        public  void j(string A_0)
        {
            auc.m(A_0);
            auc.f();
        }

        public  void k(string A_0)
        {
            aud.m(A_0);
        }

        /// <summary>
        /// Only values 0 through 4 are accepted, and anything else throws error 528. Value 0
        /// selects the GIF/HTML label path in s, and every other value gets a 4 by 6 label stock
        /// size.
        /// </summary>
        public  void k(int A_0)
        {
            if (!(A_0 >= 0 && A_0 < 5))
            {
                throw new telronex40eh(528, "Label Image Format type is invalid.");
            }

            auz = A_0;
        }

        public  void p(string A_0)
        {
            e.m(A_0);
        }

        public  void r(string A_0)
        {
            f.m(A_0);
        }

        public  void n(string A_0)
        {
            g.m(A_0);
        }

        public  void q(string A_0)
        {
            auf.m(A_0);
        }

        public  void o(string A_0)
        {
            auk.m(A_0);
        }

        public  string ad()
        {
            return m("/NegotiatedRates/NetSummaryCharges/GrandTotal/MonetaryValue");
        }

        public  string m(string A_0)
        {
            return b("/ShipmentAcceptResponse/ShipmentResults", A_0);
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
        protected internal void n(telronex40eu A_0)
        {
            A_0.k("<ReturnService>\r\n");
            if ((arz & telronex40h.ab) != 0)
            {
                A_0.a("Code", "9");
            }
            else if (auw)
            {
                A_0.a("Code", "2");
            }
            else if (aux)
            {
                A_0.a("Code", "3");
            }
            else if (auy)
            {
                A_0.a("Code", "5");
            }

            A_0.k("</ReturnService>\r\n");
        }

        /// <summary>
        /// Fills in today's local date as yyyyMMdd only when no ship date was given, so an explicit
        /// ShipDate is never overwritten.
        /// </summary>
        protected internal void ab()
        {
            if (bd(w()) == 0)
            {
                q(DateTime.Now.ToString("yyyyMMdd"));
            }
        }

        protected internal void o(telronex40eu A_0)
        {
            if ((arz & telronex40h.ac) != 0)
            {
                A_0.k("<SaturdayDelivery/>\r\n");
            }

            if ((arz & telronex40h.ad) != 0)
            {
                A_0.k("<SaturdayPickup/>\r\n");
            }

            if ((arz & telronex40h.ao) != 0)
            {
                q(A_0);
            }
        }

        /// <summary>
        /// Calls ab before writing PickupDate, so the pickup block always carries a date even when
        /// ShipDate was left empty.
        /// </summary>
        public  void q(telronex40eu A_0)
        {
            A_0.k("<OnCallAir>\r\n<PickupDetails>\r\n");
            ab();
            A_0.a("PickupDate", w(), true);
            A_0.a("EarliestTimeReady", al(), true);
            A_0.a("LatestTimeReady", aa(), true);
            A_0.k("</PickupDetails>\r\n</OnCallAir>\r\n");
        }

        /// <summary>
        /// A notification whose raw text item.h() is non-empty is written through verbatim in place
        /// of the generated EMailMessage block. Only items with empty raw text are built from their
        /// code, address and message.
        /// </summary>
        protected internal void p(telronex40eu A_0)
        {
            for (int i = 0; i < auu.a(); i++)
            {
                telronex40dk item = (telronex40dk) auu.d(i);
                if (bd(item.h()) == 0)
                {
                    A_0.k("<Notification>\r\n");
                    A_0.a("NotificationCode", n(item.f()));
                    A_0.k("<EMailMessage>\r\n");
                    A_0.a("EMailAddress", item.k(), true);
                    A_0.a("EMailMessage", item.a(), true);
                    A_0.k("</EMailMessage>\r\n</Notification>\r\n");
                }
                else
                {
                    A_0.k(item.h());
                }
            }
        }

        /// <summary>
        /// Parses up to two reference numbers from a string shaped like "CC:value;CC:value". Each
        /// code is two characters, and the value starts three characters after the code's start.
        /// For "PO:123;IK:77", the first pair is PO and 123, and the second is IK and 77, read from
        /// pos + 1 onward.
        /// </summary>
        public  void a(telronex40eu A_0, String A_1)
        {
            telronex40be work = new telronex40be();
            telronex40be code = new telronex40be();
            telronex40be value = new telronex40be();
            int pos = 0;
            int end = 0;
            work.m(A_1);
            work.a(pos, pos + 2);
            code.m(work.a());
            work.m(A_1);
            // The search starts at index 3, so a separator inside the code prefix is ignored. If
            // no ';' is found, one is appended so the single value runs to the end of the string.
            // In that case pos ends up at the appended ';', and the second-pair test below fails.
            pos = work.c(";", pos + 3);
            if (pos <= 0)
            {
                work.k(";");
                pos = 0;
                pos = work.c(";", pos + 3);
            }

            work.a(3, pos);
            value.m(work.a());
            A_0.k("<ReferenceNumber>\r\n");
            // The bar code indicator is only written for the first reference number, never for the
            // second.
            if (ag())
            {
                A_0.k("<BarCodeIndicator/>\r\n");
            }

            A_0.a("Code", code.a());
            A_0.a("Value", value.a());
            A_0.k("</ReferenceNumber>\r\n");
            // A second pair is only read when the first ';' is not the last character. The
            // trailing ';' appended at 329 guarantees that the end search at 330 finds a
            // terminator.
            if (pos > 0 && pos < bd(A_1) - 1)
            {
                work.m(A_1);
                work.a(pos + 1, pos + 3);
                code.m(work.a());
                work.m(A_1);
                work.k(";");
                end = work.c(";", pos + 4);
                work.a(pos + 4, end);
                value.m(work.a());
                A_0.k("<ReferenceNumber>\r\n");
                A_0.a("Code", code.a());
                A_0.a("Value", value.a());
                A_0.k("</ReferenceNumber>\r\n");
            }
        }

        protected internal void r(telronex40eu A_0)
        {
            for (int i = 0; i < aut.a(); i++)
            {
                telronex40de item = (telronex40de) aut.d(i);
                A_0.k("<Package>\r\n");
                // A package Description is only sent for return shipments, meaning the
                // ReturnService flag bit or any of the three return options.
                if (auw || aux || auy || (arz & telronex40h.ab) != 0)
                {
                    A_0.a("Description", item.w(), true);
                }

                A_0.k("<PackagingType>\r\n");
                A_0.a("Code", t(item.n()), true);
                A_0.a("Description", u(item.n()), true);
                A_0.k("</PackagingType>\r\n");

                // Dimensions are always sent for packaging type 30. For type 31 they are sent only
                // when the shipment stays inside GB or inside PL, with both countries compared.
                if (item.n() == 30 || (item.n() == 31 && ((f(arp.e(), "GB") == 0 && f(aro.e(), "GB") == 0) || 
                    (f(arp.e(), "PL") == 0 && f(aro.e(), "PL") == 0))))
                {
                    a(A_0, i);
                }

                // Packaging type 2 is sent without a PackageWeight element.
                if (item.n() != 2)
                {
                    A_0.k("<PackageWeight>\r\n");
                    A_0.k("<UnitOfMeasurement>\r\n");
                    A_0.a("Code", bm());
                    A_0.k("</UnitOfMeasurement>\r\n");
                    A_0.a("Weight", item.p(), true);
                    A_0.k("</PackageWeight>\r\n");
                }

                long num = item.h();
                // Bit 16 of the package options adds LargePackageIndicator, and bit 64 adds
                // AdditionalHandling.
                if ((num & 16L) != 0)
                {
                    A_0.k("<LargePackageIndicator/>\r\n");
                }

                if (bd(item.d()) > 0)
                {
                    a(A_0, item.d());
                }

                if ((num & 64L) != 0)
                {
                    A_0.k("<AdditionalHandling/>\r\n");
                }

                A_0.k("<PackageServiceOptions>\r\n");
                if (item.a() != 0)
                {
                    A_0.k("<DeliveryConfirmation>\r\n");
                    A_0.a("DCISType", l(item.a()));
                    A_0.k("</DeliveryConfirmation>\r\n");
                }

                // An empty amount or exactly "0.00" omits the InsuredValue element. "0" or "0.0"
                // would still be sent, because the comparison is on the string.
                if (bd(item.j()) != 0 && f(item.j(), "0.00") != 0)
                {
                    A_0.k("<InsuredValue>\r\n");
                    A_0.a("CurrencyCode", bd());
                    A_0.a("MonetaryValue", item.j());
                    A_0.k("</InsuredValue>\r\n");
                }

                // COD uses the same empty or "0.00" rule as insured value. CODCode is always "3".
                if (bd(item.z()) != 0 && f(item.z(), "0.00") != 0)
                {
                    A_0.k("<COD>\r\n");
                    A_0.a("CODCode", "3", true);
                    A_0.a("CODFundsCode", q(item.q()), true);
                    A_0.k("<CODAmount>\r\n");
                    A_0.a("CurrencyCode", bd(), true);
                    A_0.a("MonetaryValue", item.z(), true);
                    A_0.k("</CODAmount>\r\n");
                    A_0.k("</COD>\r\n");
                }

                // Delivery confirmation type 1 also adds ShipperReleaseIndicator.
                if (item.a() == 1)
                {
                    A_0.k("<ShipperReleaseIndicator/>\r\n");
                }

                A_0.k("</PackageServiceOptions>\r\n");
                A_0.k("</Package>\r\n");
            }
        }

        protected internal  void a(telronex40eu A_0, telronex40hp A_1)
        {
            a(A_0, A_1, false);
        }

        /// <summary>
        /// A_2 selects the shipper layout, which uses Name instead of CompanyName and adds the
        /// account's ShipperNumber. FaxNumber is only written when it is non-empty.
        /// </summary>
        protected internal  void a(telronex40eu A_0, telronex40hp A_1, bool A_2)
        {
            if (A_2)
            {
                A_0.a("Name", A_1.i());
            }
            else
            {
                A_0.a("CompanyName", A_1.i());
            }

            A_0.a("AttentionName", A_1.d());
            if (A_2)
            {
                A_0.a("ShipperNumber", arm.d(), true);
            }

            A_0.a("PhoneNumber", A_1.a());
            if (bd(A_1.b()) > 0)
            {
                A_0.a("FaxNumber", A_1.b());
            }

            A_0.a("EMailAddress", A_1.e());
        }

        protected internal  void a(telronex40eu A_0, telronex40at A_1, String A_2)
        {
            a(A_0, A_1, false, A_2);
        }

        /// <summary>
        /// AddressLine3 comes from a separate argument and is omitted when empty.
        /// ResidentialAddress needs both A_2 and the address's own residential flag.
        /// </summary>
        protected internal  void a(telronex40eu A_0, telronex40at A_1, bool A_2, String A_3)
        {
            A_0.k("<Address>\r\n");
            A_0.a("AddressLine1", A_1.g(), true);
            A_0.a("AddressLine2", A_1.h());
            if (bd(A_3) > 0)
            {
                A_0.a("AddressLine3", A_3);
            }

            A_0.a("City", A_1.c(), true);
            A_0.a("StateProvinceCode", A_1.j());
            A_0.a("PostalCode", A_1.d());
            A_0.a("CountryCode", A_1.e(), true);
            if (A_2 && A_1.l())
            {
                A_0.k("<ResidentialAddress/>\r\n");
            }

            A_0.k("</Address>\r\n");
        }

        /// <summary>
        /// Payment type 0 bills the shipper and copies the account number into aur. Type 1 is
        /// freight collect, with an optional receiver postal code. Type 2 bills a third party. Any
        /// other value writes an empty PaymentInformation element.
        /// </summary>
        public  void m(telronex40eu A_0)
        {
            A_0.k("<PaymentInformation>\r\n");
            if (aur.g() == 0)
            {
                aur.e(arm.d());
                A_0.k("<Prepaid>\r\n<BillShipper>\r\n");
                A_0.a("AccountNumber", arm.d());
                A_0.k("</BillShipper>\r\n</Prepaid>\r\n");
            }
            else if (aur.g() == 1)
            {
                A_0.k("<FreightCollect>\r\n<BillReceiver>\r\n");
                A_0.a("AccountNumber", aur.h(), true);
                if (bd(aur.c()) != 0)
                {
                    A_0.k("<Address>\r\n");
                    A_0.a("PostalCode", aur.c());
                    A_0.k("</Address>\r\n");
                }

                A_0.k("</BillReceiver>\r\n</FreightCollect>\r\n");
            }
            else if (aur.g() == 2)
            {
                A_0.k("<BillThirdParty>\r\n<BillThirdPartyShipper>\r\n");
                A_0.a("AccountNumber", aur.h(), true);
                A_0.k("<ThirdParty>\r\n<Address>\r\n");
                A_0.a("PostalCode", aur.c());
                A_0.a("CountryCode", aur.d(), true);
                A_0.k("</Address>\r\n</ThirdParty>\r\n");
                A_0.k("</BillThirdPartyShipper>\r\n</BillThirdParty>\r\n");
            }

            A_0.k("</PaymentInformation>\r\n");
        }

        /// <summary>
        /// No label specification is sent for the print-and-mail or attempt-based return options.
        /// </summary>
        protected internal void s(telronex40eu A_0)
        {
            if (!auw && !aux && !auy)
            {
                A_0.k("<LabelSpecification>\r\n");
                A_0.k("<LabelPrintMethod>\r\n");
                A_0.a("Code", m(auz));
                A_0.k("</LabelPrintMethod>\r\n");
                if (auz == 0)
                {
                    A_0.k("<HTTPUserAgent>Mozilla/4.5</HTTPUserAgent>\r\n");
                }

                if (auz != 0)
                {
                    A_0.k("<LabelStockSize>\r\n");
                    A_0.a("Height", "4");
                    A_0.a("Width", "6");
                    A_0.k("</LabelStockSize>\r\n");
                }

                if (auz == 0)
                {
                    A_0.k("<LabelImageFormat>\r\n");
                    A_0.a("Code", "GIF");
                    A_0.k("</LabelImageFormat>\r\n");
                }

                A_0.k("</LabelSpecification>\r\n");
            }
        }

        /// <summary>
        /// The dimension unit follows the weight unit: LBS maps to IN, and any other unit maps to
        /// CM.
        /// </summary>
        public void a(telronex40eu A_0, int A_1)
        {
            A_0.k("<Dimensions>\r\n");
            A_0.k("<UnitOfMeasurement>\r\n");
            String str = "";
            if (f(bm(), "LBS") == 0)
            {
                str = "IN";
            }
            else
            {
                str = "CM";
            }

            telronex40de item = (telronex40de) aut.d(A_1);
            A_0.a("Code", str);
            A_0.k("</UnitOfMeasurement>\r\n");
            A_0.a("Length", item.x());
            A_0.a("Width", item.l());
            A_0.a("Height", item.ae());
            A_0.k("</Dimensions>\r\n");
        }

        /// <summary>
        /// PackageResults are matched to the local packages by position, starting at the first
        /// PackageResults index returned by c, minus one. If the response holds fewer results than
        /// there are packages, the later packages read from indices that are not present.
        /// </summary>
        private void StorePackageResults()
        {
            telronex40be expressionStringBuilder = new telronex40be();
            telronex40be expressionStringBuilder2 = new telronex40be();
            int num = c("/ShipmentAcceptResponse/ShipmentResults/", "PackageResults", 1) - 1;
            ap.o("/");
            for (int i = 0; i < aut.a(); i++)
            {
                telronex40de item = (telronex40de) aut.d(i);
                item.u(a("/ShipmentAcceptResponse/ShipmentResults/", num, "/TrackingNumber"));
                item.m(a("/ShipmentAcceptResponse/ShipmentResults/", num, "/ServiceOptionsCharges/MonetaryValue"));
                item.e(a("/ShipmentAcceptResponse/ShipmentResults/", num, "/LabelImage/GraphicImage"));
                item.d(a("/ShipmentAcceptResponse/ShipmentResults/", num, "/LabelImage/HTMLImage"));
                // When a certify directory is set, both the GIF and HTML labels are written there
                // as label<tracking>.gif and label<tracking>.html. Otherwise the HTML directory is
                // used for the GIF, and the HTML file name already set on the package is appended.
                // With neither set, the package's own file names are used.
                if (aub.e() > 0 || aul.e() > 0)
                {
                    if (aub.e() > 0)
                    {
                        expressionStringBuilder.m(aub.a());
                        expressionStringBuilder2.m(aub.a());
                        expressionStringBuilder2.k("\\label");
                        expressionStringBuilder2.k(item.aa());
                        expressionStringBuilder2.k(".html");
                        item.b(expressionStringBuilder2.a());
                    }
                    else
                    {
                        expressionStringBuilder.m(aul.a());
                        expressionStringBuilder2.m(aul.a());
                        expressionStringBuilder2.k("\\");
                        expressionStringBuilder2.k(item.i());
                    }

                    expressionStringBuilder.k("\\label");
                    expressionStringBuilder.k(item.aa());
                    expressionStringBuilder.k(".gif");
                    item.l(expressionStringBuilder.a());
                }
                else
                {
                    expressionStringBuilder.m(item.g());
                    expressionStringBuilder2.m(item.i());
                }

                d(expressionStringBuilder.a(), item.anf);
                d(expressionStringBuilder2.a(), item.ang);
                // A receipt image is only stored for shipments flagged with telronex40h.ab.
                if ((arz & telronex40h.ab) != 0)
                {
                    item.a(a("/ShipmentAcceptResponse/ShipmentResults/", num, "/Receipt/Image/GraphicImage"));
                    h.a(item.anc);
                    d(item.r(), h);
                }

                num++;
            }
        }

        /// <summary>
        /// Sends the confirm request, then the accept request. base.j and base.k are overwritten by
        /// each exchange, so both are saved and joined with a separator line. The joined log is
        /// restored after StorePackageResults and again at the end.
        /// </summary>
        public void ah()
        {
            telronex40be expressionStringBuilder = new telronex40be();
            telronex40be expressionStringBuilder2 = new telronex40be();
            telronex40eu request = new telronex40eu();
            af(request);
            t(request.a());
            s("/ShipmentConfirmResponse/Response/");
            aui.m(base.j.a());
            expressionStringBuilder.m(base.j.a());
            expressionStringBuilder.k("\r\n\r\n===========================================================\r\n\r\n");
            auj.m(base.k.a());
            expressionStringBuilder2.m(base.k.a());
            expressionStringBuilder2.k("\r\n\r\n===========================================================\r\n\r\n");
            // The digest from the confirm response is the only link to the accept step and must be
            // stored before the request is rebuilt.
            o(aq("/ShipmentConfirmResponse/ShipmentDigest"));
            telronex40be expressionStringBuilder3 = new telronex40be();
            int num = 0;
            String confirmUrl = arm.a();
            expressionStringBuilder3.m(arm.a());
            // Replaces everything from "ShipConfirm" onward in the server URL with "ShipAccept".
            // The two known hosts are then set explicitly to the full ShipAccept path.
            num = expressionStringBuilder3.g("ShipConfirm");
            expressionStringBuilder3.a(0, num);
            expressionStringBuilder3.k("ShipAccept");
            arm.c(expressionStringBuilder3.a());
            if (f(arm.a(), "https://wwwcie.ups.com/ups.app/xml/ShipConfirm") == 0)
            {
                arm.c("https://wwwcie.ups.com/ups.app/xml/ShipAccept");
            }
            else if (f(arm.a(), "https://www.ups.com/ups.app/xml/ShipConfirm") == 0)
            {
                arm.c("https://www.ups.com/ups.app/xml/ShipAccept");
            }

            // Clears the confirm request so the accept request starts from an empty buffer.
            request.g();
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
            try
            {
                t(request.a());
            }
            finally
            {
                arm.c(confirmUrl);
            }
            expressionStringBuilder.k(base.j.a());
            expressionStringBuilder2.k(base.k.a());
            aug.m(base.j.a());
            auh.m(base.k.a());
            s("/ShipmentAcceptResponse/Response/");
            e.m(m("/ShipmentIdentificationNumber"));
            base.j.m(expressionStringBuilder.a());
            base.k.m(expressionStringBuilder2.a());
            StorePackageResults();
            j(m("/ControlLogReceipt/GraphicImage"));
            telronex40be expressionStringBuilder4 = new telronex40be();
            // In certify mode, all four request and response XML files are saved under the
            // shipment identification number, and the high value report goes to that directory.
            // Otherwise it goes to the HighValueReport file name setting.
            if (aub.e() > 0)
            {
                expressionStringBuilder3.m(aub.a());
                expressionStringBuilder3.k("\\ShipmentConfirmRequest_label");
                expressionStringBuilder3.k(e.a());
                expressionStringBuilder3.k(".xml");
                d(expressionStringBuilder3.a(), aui);
                expressionStringBuilder3.g();
                expressionStringBuilder3.m(aub.a());
                expressionStringBuilder3.k("\\ShipmentConfirmResponse_label");
                expressionStringBuilder3.k(e.a());
                expressionStringBuilder3.k(".xml");
                d(expressionStringBuilder3.a(), auj);
                expressionStringBuilder3.g();
                expressionStringBuilder3.m(aub.a());
                expressionStringBuilder3.k("\\ShipmentAcceptRequest_label");
                expressionStringBuilder3.k(e.a());
                expressionStringBuilder3.k(".xml");
                d(expressionStringBuilder3.a(), aug);
                expressionStringBuilder3.g();
                expressionStringBuilder3.m(aub.a());
                expressionStringBuilder3.k("\\ShipmentAcceptResponse_label");
                expressionStringBuilder3.k(e.a());
                expressionStringBuilder3.k(".xml");
                d(expressionStringBuilder3.a(), auh);
                expressionStringBuilder4.m(aub.a());
                expressionStringBuilder4.k("\\HighValueReport.html");
            }
            else
            {
                expressionStringBuilder4.m(ac());
            }

            d(expressionStringBuilder4.a(), auc);
            base.e.m(m("/CODTurnInPage/Image/GraphicImage"));
            base.e.f();
            d(base.f.a(), base.e);
            base.j.m(expressionStringBuilder.a());
            base.k.m(expressionStringBuilder2.a());
        }

        protected internal virtual void af(telronex40eu A_0)
        {}

        /// <summary>
        /// Voids single packages of the shipment identified by A_0. A_1 is converted by base.a
        /// before being sent as the TrackingNumber. A Description directly under
        /// PackageLevelResults takes precedence over the per-package status description.
        /// </summary>
        public void a(String A_0, String A_1)
        {
            telronex40eu request = new telronex40eu();
            telronex40be expressionStringBuilder = new telronex40be();
            p(A_0);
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
            base.a(expressionStringBuilder, A_1);
            request.a("TrackingNumber", expressionStringBuilder.a(), true);
            request.k("</ExpandedVoidShipment>\r\n</VoidShipmentRequest>");
            t(request.a());
            s("/VoidShipmentResponse/Response/");
            int num = c("/VoidShipmentResponse", "PackageLevelResults", 1) - 1;
            ap.o("/");
            if (ap.h("/VoidShipmentResponse/PackageLevelResults/Description"))
            {
                ap.o("/VoidShipmentResponse/PackageLevelResults/Description");
                aun.m(ap.u());
            }
            else
            {
                aun.m(a("/VoidShipmentResponse/", num, "/StatusCode/Description"));
            }
        }

        /// <summary>
        /// Voids the whole shipment. The status description is read before s checks the response.
        /// </summary>
        public void l(String A_0)
        {
            telronex40eu request = new telronex40eu();
            p(A_0);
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

        /// <summary>
        /// Restores all settings and results to defaults. This includes the flag word arz set to 0,
        /// the label format set to 0, and ary set to 40.
        /// </summary>
        public override void cw()
        {
            base.cw();
            aua.g();
            auo.h();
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
        /// Handles the extra named settings. An A_0.b() of true means a read and returns the value.
        /// Otherwise the value is set. Read-only names ignore writes, and unknown names go to the
        /// base class.
        /// </summary>
        protected internal override String dv(telronex40aa A_0)
        {
            if (A_0.a("Overwrite"))
            {
                if (!A_0.b())
                {
                    ar = A_0.h();
                }
                else
                {
                    return ar ? "True" : "False";
                }
            }
            else if (A_0.a("WeightUnit"))
            {
                if (!A_0.b())
                {
                    z(A_0.c());
                }
                else
                {
                    return bm();
                }
            }
            else if (A_0.a("BarCodeReference"))
            {
                if (!A_0.b())
                {
                    auv = A_0.h();
                }
                else
                {
                    return auv ? "True" : "False";
                }
            }
            else if (A_0.a("HighValueReport"))
            {
                if (A_0.b())
                {
                    return z();
                }
            }
            else if (A_0.a("HighValueReportFileName"))
            {
                if (!A_0.b())
                {
                    k(A_0.c());
                }
                else
                {
                    return ac();
                }
            }
            else if (A_0.a("ReturnPrintAndMail"))
            {
                if (!A_0.b())
                {
                    auw = A_0.h();
                }
                else
                {
                    return auw + "";
                }
            }
            else if (A_0.a("ReturnServiceFirstAttempt"))
            {
                if (!A_0.b())
                {
                    aux = A_0.h();
                }
                else
                {
                    return aux + "";
                }
            }
            else if (A_0.a("ReturnServiceThirdAttempt"))
            {
                if (!A_0.b())
                {
                    auy = A_0.h();
                }
                else
                {
                    return auy + "";
                }
            }
            else if (A_0.a("ShipmentConfirmRequest"))
            {
                if (A_0.b())
                {
                    return aui.a();
                }
            }
            else if (A_0.a("ShipmentConfirmResponse"))
            {
                if (A_0.b())
                {
                    return auj.a();
                }
            }
            else if (A_0.a("ShipmentAcceptRequest"))
            {
                if (A_0.b())
                {
                    return aug.a();
                }
            }
            else if (A_0.a("ShipmentAcceptResponse"))
            {
                if (A_0.b())
                {
                    return auh.a();
                }
            }
            else if (A_0.a("PackageShippingLabelHTML"))
            {
                if (A_0.b())
                {
                    // The package index comes from the setting name. No range check is made here
                    // before indexing the package list.
                    return ((telronex40de) aut.d(A_0.d())).ac();
                }
            }
            else if (A_0.a("PackageShippingLabelFileHTML"))
            {
                if (!A_0.b())
                {
                    ((telronex40de) aut.d(A_0.d())).b(A_0.c());
                }
                else
                {
                    return ((telronex40de) aut.d(A_0.d())).i();
                }
            }
            else if (A_0.a("CertifyDirectory"))
            {
                if (!A_0.b())
                {
                    aub.m(A_0.c());
                }
                else
                {
                    return aub.a();
                }
            }
            else if (A_0.a("ShippingLabelHTMLDirectory"))
            {
                if (!A_0.b())
                {
                    aul.m(A_0.c());
                }
                else
                {
                    return aul.a();
                }
            }
            else if (A_0.a("AccountTotalNetCharge"))
            {
                if (A_0.b())
                {
                    return ad();
                }
            }
            else if (A_0.a("ShipDate"))
            {
                if (!A_0.b())
                {
                    q(A_0.c());
                }
                else
                {
                    return w();
                }
            }
            else if (A_0.a("PickupEarliestTime"))
            {
                if (!A_0.b())
                {
                    r(A_0.c());
                }
                else
                {
                    return al();
                }
            }
            else if (A_0.a("PickupLatestTime"))
            {
                if (!A_0.b())
                {
                    n(A_0.c());
                }
                else
                {
                    return aa();
                }
            }
            else if (A_0.a("AccountAddress3"))
            {
                if (!A_0.b())
                {
                    aua.m(A_0.c());
                }
                else
                {
                    return aua.a();
                }
            }
            else if (A_0.a("RecipientAddress3"))
            {
                if (!A_0.b())
                {
                    i.m(A_0.c());
                }
                else
                {
                    return i.a();
                }
            }
            else if (A_0.a("SenderAddress3"))
            {
                if (!A_0.b())
                {
                    aue.m(A_0.c());
                }
                else
                {
                    return aue.a();
                }
            }
            else
            {
                return base.dv(A_0);
            }

            return telronex40i0.io;
        }
    }
}
