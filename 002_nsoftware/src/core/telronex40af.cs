/*
 * Holds the shipment settings shared by freight requests and writes the common parts of a SOAP
 * request through a telronex40eu writer: the security header, party blocks with address and phone,
 * payment information, commodities, handling units and the optional ShipmentServiceOptions block.
 * Settings without their own accessors are read and stored by name through dv, and cw resets this
 * class's fields before running the base reset. A subclass calls the writers in request order.
 * a(writer, rawValues) must run before i(writer) because it sets hasDangerousGoods, which decides
 * whether DangerousGoods is written. Once a response has arrived, v turns a SOAP fault into a
 * telronex40eh with code 527.
 */
namespace nsoftware.core
{
    using nsoftware.core.j2cs;
    using nsoftware.InShip;
    using System;

    internal class telronex40af : telronex40c5
    {
        /// <summary>
        /// Bit flags from the PickupOptions setting: 1 holiday, 2 inside, 4 lift gate, 8
        /// residential and 0x10 weekend. For example, 10 (8 | 2) writes InsidePickupIndicator and
        /// ResidentialPickupIndicator.
        /// </summary>
        private int pickupOptions;
        /// <summary>
        /// Bit flags from DeliveryOptions. They use the same low bits as pickupOptions plus 0x20
        /// for call before delivery, so 0x21 writes CallBeforeDeliveryIndicator and then
        /// HolidayDeliveryIndicator.
        /// </summary>
        private int deliveryOptions;
        /// <summary>
        /// Index that telronex40dj.d turns into the CODBillingOption code when a COD block is
        /// written.
        /// </summary>
        private int codBillingOption;
        /// <summary>
        /// Set while commodities are written, whenever a commodity's o() is true. Only cw clears
        /// it, so it stays set until a reset. It makes i write ShipmentServiceOptions, and it makes
        /// writeDangerousGoods require the hazmat contact name and phone.
        /// </summary>
        private bool hasDangerousGoods;
        /// <summary>
        /// Rate results: telronex40gy.c fills this list with one telronex40g4 per Rate found in the
        /// response.
        /// </summary>
        protected internal nsoftware.core.j2cs.telronex40j asi = new nsoftware.core.j2cs.telronex40j();
        /// <summary>
        /// Commodity list; a(writer, rawValues) casts each entry to telronex40b7.
        /// </summary>
        protected internal nsoftware.core.j2cs.telronex40j asj = new nsoftware.core.j2cs.telronex40j();
        protected internal nsoftware.core.j2cs.telronex40j ask = new nsoftware.core.j2cs.telronex40j();
        protected internal nsoftware.core.j2cs.telronex40j asl = new nsoftware.core.j2cs.telronex40j();
        /// <summary>
        /// Email notification entries, cast to telronex40dk by writeEmailNotifications; any entry
        /// makes i write ShipmentServiceOptions.
        /// </summary>
        protected internal nsoftware.core.j2cs.telronex40j asm = new nsoftware.core.j2cs.telronex40j();
        /// <summary>
        /// Extra address and town text, set only through dv by name; the party writer adds each one
        /// only when it has a value.
        /// </summary>
        private telronex40be senderTown = new telronex40be();
        private telronex40be recipientTown = new telronex40be();
        private telronex40be senderAddress3 = new telronex40be();
        private telronex40be recipientAddress3 = new telronex40be();
        private telronex40be payorAddress3 = new telronex40be();
        private telronex40be payorTown = new telronex40be();
        /// <summary>
        /// PiecesToSort and HandlingCharge text; each one that is set adds its own block under
        /// ShipmentServiceOptions.
        /// </summary>
        private telronex40be piecesToSort = new telronex40be();
        private telronex40be handlingCharge = new telronex40be();
        /// <summary>
        /// Written as UndeliverableEMailAddress inside every generated EMailInformation block, and
        /// never on its own.
        /// </summary>
        private telronex40be undeliverableEmail = new telronex40be();
        private telronex40be codRemitToTown = new telronex40be();
        /// <summary>
        /// Ship date text; when it is empty, w() fills it with the current local date as eight
        /// digits in yyyyMMdd form.
        /// </summary>
        private telronex40be shipDate = new telronex40be();
        /// <summary>
        /// Both are required once hasDangerousGoods is set, and writeDangerousGoods throws 528 if
        /// either is empty.
        /// </summary>
        private telronex40be hazMatContactName = new telronex40be();
        private telronex40be hazMatContactPhone = new telronex40be();
        /// <summary>
        /// OverSeasLeg is written only when c() on this object returns false.
        /// </summary>
        private telronex40bf overseasLeg = new telronex40bf();
        private telronex40hp senderContact = new telronex40hp();
        private telronex40hp recipientContact = new telronex40hp();
        private telronex40at codRemitToAddress = new telronex40at();
        private telronex40hp codRemitToContact = new telronex40hp();
        private telronex40ax payor = new telronex40ax();
        /// <summary>
        /// Response totals stored by telronex40gy.c: ati holds the billable weight, atj the total
        /// shipment charge and atk the dimensional weight. g(), am() and j() return them.
        /// </summary>
        protected internal telronex40be ati = new telronex40be();
        protected internal telronex40be atj = new telronex40be();
        protected internal telronex40be atk = new telronex40be();
        /// <summary>
        /// Raw RequestOption text as stored by dv; ah() decides what is actually sent.
        /// </summary>
        protected internal telronex40be atl = new telronex40be();
        /// <summary>
        /// Handling units as text separated by semicolons, each split at ':' into a type code and a
        /// quantity, such as "X:2;Y:3". k writes at most the first two units.
        /// </summary>
        private telronex40be handlingUnits = new telronex40be();
        private telronex40be codRemitToAddress3 = new telronex40be();

        public telronex40af(object owner, object context) : base(owner, context)
        {
        }

        public nsoftware.core.j2cs.telronex40j aq()
        {
            return this.asi;
        }

        public nsoftware.core.j2cs.telronex40j k()
        {
            return this.ask;
        }

        public nsoftware.core.j2cs.telronex40j ac()
        {
            return this.asj;
        }

        public nsoftware.core.j2cs.telronex40j at()
        {
            return this.asl;
        }

        public nsoftware.core.j2cs.telronex40j ad()
        {
            return this.asm;
        }

        public string g()
        {
            return this.ati.a();
        }

        public string am()
        {
            return this.atj.a();
        }

        public string j()
        {
            return this.atk.a();
        }

        public int f()
        {
            return this.codBillingOption;
        }

        public telronex40bf ae()
        {
            return this.overseasLeg;
        }

        public string n()
        {
            return this.senderAddress3.a();
        }

        public string z()
        {
            return this.senderTown.a();
        }

        public string ag()
        {
            return this.recipientAddress3.a();
        }

        public string @as()
        {
            return this.recipientTown.a();
        }

        public void c(int value)
        {
            this.codBillingOption = value;
        }

        public void a(telronex40bf value)
        {
            this.overseasLeg = value;
        }

        public string s()
        {
            return this.handlingUnits.a();
        }

        public void f(string value)
        {
            this.handlingUnits.m(value);
        }

        public telronex40hp ap()
        {
            return this.senderContact;
        }

        /// <summary>
        /// p() gives the sender name, q() the phone and x() the email, in the slots that j fills
        /// when the sender is the Payer.
        /// </summary>
        public string p()
        {
            return this.senderContact.i();
        }

        public string x()
        {
            return this.senderContact.e();
        }

        public string q()
        {
            return this.senderContact.a();
        }

        public void b(telronex40hp value)
        {
            this.senderContact = value;
        }

        public void d(string value)
        {
            this.senderContact.e(value);
        }

        public telronex40hp au()
        {
            return this.recipientContact;
        }

        /// <summary>
        /// al() gives the recipient name, af() the phone and m() the email, which j uses when the
        /// recipient is the Payer.
        /// </summary>
        public string al()
        {
            return this.recipientContact.i();
        }

        public string m()
        {
            return this.recipientContact.e();
        }

        public string af()
        {
            return this.recipientContact.a();
        }

        public void c(telronex40hp value)
        {
            this.recipientContact = value;
        }

        public void g(string value)
        {
            this.recipientContact.e(value);
        }

        public telronex40at ak()
        {
            return this.codRemitToAddress;
        }

        public void a(telronex40at value)
        {
            this.codRemitToAddress = value;
        }

        public telronex40hp i()
        {
            return this.codRemitToContact;
        }

        public void d(telronex40hp value)
        {
            this.codRemitToContact = value;
        }

        public telronex40ax r()
        {
            return this.payor;
        }

        /// <summary>
        /// These feed the Payer block in j when an() is 1: y() is the name, l() and aj() the two
        /// address lines, t() the city, ar() the state, ab() the postal code and ai() the country.
        /// </summary>
        public string l()
        {
            return this.payor.e();
        }

        public string aj()
        {
            return this.payor.f();
        }

        public string t()
        {
            return this.payor.b();
        }

        public string ai()
        {
            return this.payor.d();
        }

        public string ar()
        {
            return this.payor.i();
        }

        public string ab()
        {
            return this.payor.c();
        }

        public string y()
        {
            return this.payor.j();
        }

        /// <summary>
        /// Billing option read by j: 0 writes the sender as Payer, 2 the recipient and 1 the
        /// separate payor fields.
        /// </summary>
        public int an()
        {
            return this.payor.g();
        }

        public void a(telronex40ax value)
        {
            this.payor = value;
        }

        public string h()
        {
            return this.shipDate.a();
        }

        public string u()
        {
            return this.hazMatContactName.a();
        }

        public void c(string value)
        {
            this.hazMatContactName.m(value);
        }

        public string o()
        {
            return this.hazMatContactPhone.a();
        }

        public void e(string value)
        {
            this.hazMatContactPhone.m(value);
        }

        /// <summary>
        /// Returns the stored RequestOption only when f reports 0 against "1" or "2". Any other
        /// value, including an unset one, is sent as "1".
        /// </summary>
        public string ah()
        {
            if (!((this.f(this.atl.a(), "1") == 0) ? false : !(this.f(this.atl.a(), "2") == 0)))
            {
                return this.atl.a();
            }
            return "1";
        }

        /// <summary>
        /// Resets request state and calls base.cw() last, so a subclass override that resets its
        /// own fields first still ends with the base reset. Text holders are cleared either through
        /// g() or by storing an empty string. The option masks, the COD billing option and arw go
        /// to 0, and hasDangerousGoods goes to false.
        /// </summary>
        public override void cw()
        {
            this.asi.Clear();
            this.asj.Clear();
            this.ati.g();
            this.atj.g();
            // base.g is the value that writeCod and i test before writing COD.
            base.g.g();
            this.atk.g();
            this.handlingUnits.g();
            this.arr.g();
            this.overseasLeg.h();
            this.payor.a();
            this.senderAddress3.g();
            this.recipientAddress3.g();
            this.senderTown.g();
            this.recipientTown.g();
            this.payorAddress3.g();
            this.payorTown.g();
            this.senderContact.h();
            this.recipientContact.h();
            this.codRemitToAddress.a();
            this.codRemitToContact.h();
            this.atl.g();
            this.shipDate.g();
            this.piecesToSort.m("");
            this.undeliverableEmail.m("");
            this.codRemitToAddress3.m("");
            this.codRemitToTown.m("");
            this.handlingCharge.m("");
            this.hazMatContactName.m("");
            this.hazMatContactPhone.m("");
            this.arr.m("");
            this.pickupOptions = 0;
            this.deliveryOptions = 0;
            this.codBillingOption = 0;
            this.arw = 0;
            this.hasDangerousGoods = false;
            base.cw();
        }

        /// <summary>
        /// Handles one named setting. When setting.b() is true, the current value is returned as
        /// text; otherwise the value is stored and telronex40i0.io is returned, either directly or
        /// through the final return. Names not matched here go to base.dv, so this override only
        /// adds settings on top of the base.
        /// </summary>
        protected internal override string dv(telronex40aa setting)
        {
            // Warning can only be read. A set request stores nothing and reaches the final return.
            // arr holds the alert text that telronex40gy.c collects.
            if (setting.a("Warning"))
            {
                if (setting.b())
                {
                    return this.arr.a();
                }
            }
            else if (setting.a("SenderAddress3"))
            {
                if (setting.b())
                {
                    return this.senderAddress3.a();
                }
                this.senderAddress3.m(setting.f());
            }
            else if (setting.a("RecipientAddress3"))
            {
                if (setting.b())
                {
                    return this.recipientAddress3.a();
                }
                this.recipientAddress3.m(setting.f());
            }
            else if (setting.a("SenderTown"))
            {
                // The town and payor fields store setting.c(), while the third address lines and
                // the later text settings store setting.f().
                if (setting.b())
                {
                    return this.senderTown.a();
                }
                this.senderTown.m(setting.c());
            }
            else if (setting.a("RecipientTown"))
            {
                if (setting.b())
                {
                    return this.recipientTown.a();
                }
                this.recipientTown.m(setting.c());
            }
            else if (setting.a("PayorAddress3"))
            {
                if (setting.b())
                {
                    return this.payorAddress3.a();
                }
                this.payorAddress3.m(setting.c());
            }
            else if (setting.a("PayorTown"))
            {
                if (setting.b())
                {
                    return this.payorTown.a();
                }
                this.payorTown.m(setting.c());
            }
            else if (setting.a("PickupOptions"))
            {
                // PickupOptions and DeliveryOptions are read back as decimal text and stored from
                // setting.g(), so storing 10 sets the flags 2 and 8.
                if (setting.b())
                {
                    return "" + this.pickupOptions;
                }
                this.pickupOptions = setting.g();
            }
            else if (setting.a("DeliveryOptions"))
            {
                if (setting.b())
                {
                    return "" + this.deliveryOptions;
                }
                this.deliveryOptions = setting.g();
            }
            else if (setting.a("CurrencyCode"))
            {
                // CurrencyCode and WeightUnit are kept by the base through x() and z(). The same
                // bd() and bm() values later fill the CurrencyCode and weight Code elements.
                if (setting.b())
                {
                    return this.bd();
                }
                this.x(setting.c());
            }
            else if (setting.a("WeightUnit"))
            {
                if (setting.b())
                {
                    return this.bm();
                }
                this.z(setting.c());
            }
            else if (setting.a("PiecesToSort"))
            {
                if (setting.b())
                {
                    return this.piecesToSort.a();
                }
                this.piecesToSort.m(setting.f());
                return telronex40i0.io;
            }
            else if (setting.a("UndeliverableEmail"))
            {
                if (setting.b())
                {
                    return this.undeliverableEmail.a();
                }
                this.undeliverableEmail.m(setting.f());
                return telronex40i0.io;
            }
            else if (setting.a("CODRemitToAddress3"))
            {
                if (setting.b())
                {
                    return this.codRemitToAddress3.a();
                }
                this.codRemitToAddress3.m(setting.f());
                return telronex40i0.io;
            }
            else if (setting.a("CODRemitToTown"))
            {
                if (setting.b())
                {
                    return this.codRemitToTown.a();
                }
                this.codRemitToTown.m(setting.f());
                return telronex40i0.io;
            }
            else if (setting.a("HandlingCharge"))
            {
                if (setting.b())
                {
                    return this.handlingCharge.a();
                }
                this.handlingCharge.m(setting.f());
                return telronex40i0.io;
            }
            else if (setting.a("ShipDate"))
            {
                if (setting.b())
                {
                    return this.shipDate.a();
                }
                this.shipDate.m(setting.f());
                return telronex40i0.io;
            }
            else if (setting.a("RequestOption"))
            {
                // Reading returns ah() rather than the stored text, so an unsupported value reads
                // back as "1".
                if (setting.b())
                {
                    return this.ah();
                }
                this.atl.m(setting.f());
                return telronex40i0.io;
            }
            else
            {
                return base.dv(setting);
            }
            return telronex40i0.io;
        }

        /// <summary>
        /// Writes the security header with Username from bu(), Password from bh() and
        /// AccessLicenseNumber from by(). It must follow the Envelope start and come before
        /// soap:Body, which is where telronex40gy.c calls it.
        /// </summary>
        protected internal void l(telronex40eu writer)
        {
            writer.k("<soap:Header>");
            writer.k("<UPSSecurity xmlns='http://www.ups.com/XMLSchema/XOLTWS/UPSS/v1.0'>");
            writer.b("UsernameToken");
            writer.a("Username", this.bu());
            writer.a("Password", this.bh());
            writer.c("UsernameToken");
            writer.b("ServiceAccessToken");
            writer.a("AccessLicenseNumber", this.by());
            writer.c("ServiceAccessToken");
            writer.k("</UPSSecurity>");
            writer.k("</soap:Header>");
        }

        /// <summary>
        /// Writes one party under tag. Name, the first AddressLine, City and CountryCode are always
        /// written. The second and third address lines, StateProvinceCode, Town, PostalCode, Phone
        /// and EMailAddress are written only when bd of the value is above zero. Phone and
        /// EMailAddress come after Address is closed.
        /// </summary>
        protected internal void a(telronex40eu writer, string tag, string name, string address1, string address2, string address3, string city, string state, string town, string postalCode, string countryCode, string phone, string email)
        {
            writer.b(tag);
            writer.a("Name", name);
            writer.b("Address");
            writer.a("AddressLine", address1);
            if (this.bd(address2) > 0)
            {
                writer.a("AddressLine", address2);
            }
            if (this.bd(address3) > 0)
            {
                writer.a("AddressLine", address3);
            }
            writer.a("City", city);
            if (this.bd(state) > 0)
            {
                writer.a("StateProvinceCode", state);
            }
            if (this.bd(town) > 0)
            {
                writer.a("Town", town);
            }
            if (this.bd(postalCode) > 0)
            {
                writer.a("PostalCode", postalCode);
            }
            writer.a("CountryCode", countryCode);
            writer.c("Address");
            if (this.bd(phone) > 0)
            {
                // The phone goes through b, so a dash in it splits off an extension.
                this.b(writer, phone);
            }
            if (this.bd(email) > 0)
            {
                writer.a("EMailAddress", email);
            }
            writer.c(tag);
        }

        /// <summary>
        /// Writes Phone with Number and an optional Extension, split at the dash found by g("-").
        /// For example, "5550100-22" gives Number 5550100 and Extension 22, while a value without a
        /// dash is written whole as Number.
        /// </summary>
        protected internal void b(telronex40eu writer, string phone)
        {
            writer.b("Phone");
            telronex40be buffer = new telronex40be();
            buffer.m(phone);
            string number = phone;
            string extension = telronex40i0.io;
            int dashIndex = buffer.g("-");
            if (dashIndex > -1)
            {
                extension = buffer.e(dashIndex + 1);
                // The buffer is cut back to the text before the dash, and that text becomes
                // Number.
                buffer.a(0, dashIndex);
                number = buffer.a();
            }
            writer.a("Number", number);
            if (this.bd(extension) > 0)
            {
                writer.a("Extension", extension);
            }
            writer.c("Phone");
        }

        /// <summary>
        /// Splits text at each separator into items. It is used with ';' between handling units and
        /// ':' inside one unit. Empty pieces between separators are skipped, so "a;;b;" gives two
        /// items, and current.d() runs on each piece before it is added.
        /// </summary>
        protected internal void a(telronex40jm items, string text, char separator)
        {
            items.a();
            telronex40be source = new telronex40be();
            telronex40be current = new telronex40be();
            source.m(text);
            for (int i = 0; i < source.e(); i++)
            {
                char ch = source.c(i);
                if (ch == separator)
                {
                    if (current.e() != 0)
                    {
                        current.d();
                        items.b(current.a());
                        current.g();
                    }
                }
                else
                {
                    current.c(ch);
                }
            }
            // The last piece has no separator after it, so it is added after the loop.
            if (current.e() > 0)
            {
                current.d();
                items.b(current.a());
            }
        }

        /// <summary>
        /// Dimension unit that follows the weight unit: when f reports 0 for bm() against "LBS" the
        /// result is IN, and any other weight unit, such as KGS, gives CM.
        /// </summary>
        protected internal string aa()
        {
            if (this.f(this.bm(), "LBS") == 0)
            {
                return "IN";
            }
            return "CM";
        }

        /// <summary>
        /// Checks the last response for a SOAP fault. When there is one, the fault code, fault
        /// string and each error detail are gathered into one message and thrown as telronex40eh
        /// 527.
        /// </summary>
        protected internal void v()
        {
            string faultCodePath = "/soapenv:Envelope/soapenv:Body/soapenv:Fault/faultcode";
            telronex40be message = new telronex40be();
            try
            {
                // When the fault code path cannot be located, the response is treated as having no
                // fault and v returns without throwing.
                base.ap.o(faultCodePath);
            }
            catch (telronex40eh)
            {
                return;
            }
            string faultCode = this.aq("/soapenv:Envelope/soapenv:Body/soapenv:Fault/faultcode");
            string faultString = this.aq("/soapenv:Envelope/soapenv:Body/soapenv:Fault/faultstring");
            message.k("Fault Code: ");
            message.k(faultCode);
            message.k("Fault String: ");
            message.k(faultString);
            // errorCount stays 0 when the detail Errors node is missing, so only the fault code
            // and fault string are reported.
            int errorCount = 0;
            try
            {
                base.ap.o("/soapenv:Envelope/soapenv:Body/soapenv:Fault/detail/err:Errors");
                errorCount = base.ap.o();
            }
            catch (telronex40eh)
            {
            }
            if (errorCount > 0)
            {
                message.k("\r\n\r\nError Detail:");
            }
            // The loop counts from 1 and passes i - 1 as the index to a(...), so two ErrorDetail
            // nodes are read at indexes 0 and 1.
            for (int i = 1; i <= errorCount; i++)
            {
                string severity = this.a("/soapenv:Envelope/soapenv:Body/soapenv:Fault/detail/err:Errors/err:ErrorDetail", i - 1, "/Severity");
                string errorCode = this.a("/soapenv:Envelope/soapenv:Body/soapenv:Fault/detail/err:Errors/err:ErrorDetail", i - 1, "/err:PrimaryErrorCode/err:Code");
                string description = this.a("/soapenv:Envelope/soapenv:Body/soapenv:Fault/detail/err:Errors/err:ErrorDetail", i - 1, "/err:PrimaryErrorCode/err:Description");
                message.k("\r\n\nSeverity: [");
                message.k(severity);
                message.k("] ");
                message.k("Error Code: [");
                message.k(errorCode);
                message.k("] ");
                message.k("Description: [");
                message.k(description);
                message.k("]");
            }
            // Once a fault is found, this line throws 527 with the assembled text whatever the
            // error count.
            throw new telronex40eh(527, message.a());
        }

        /// <summary>
        /// Writes PaymentInformation with the Payer chosen by an(). Payor phone and email are
        /// passed empty. A value outside 0 to 2 writes no Payer.
        /// </summary>
        protected internal void j(telronex40eu writer)
        {
            writer.b("PaymentInformation");
            int anValue = this.an();
            if (anValue == 0)
            {
                this.a(writer, "Payer", this.senderContact.i(), this.arp.g(), this.arp.h(), this.senderAddress3.a(), this.bq(), this.bc(), this.senderTown.a(), this.ax(), this.a2(), this.q(), this.x());
            }
            else if (anValue == 2)
            {
                this.a(writer, "Payer", this.recipientContact.i(), this.be(), this.av(), this.recipientAddress3.a(), this.b0(), this.br(), this.recipientTown.a(), this.bl(), this.bw(), this.af(), this.m());
            }
            else if (anValue == 1)
            {
                this.a(writer, "Payer", this.y(), this.l(), this.aj(), this.payorAddress3.a(), this.t(), this.ar(), this.payorTown.a(), this.ab(), this.ai(), "", "");
            }
            // ShipmentBillingOption is written for every an() value, with its code mapped by
            // telronex40dj.h.
            writer.b("ShipmentBillingOption");
            writer.a("Code", telronex40dj.h(anValue));
            writer.c("ShipmentBillingOption");
            writer.c("PaymentInformation");
        }

        /// <summary>
        /// Writes one Commodity per entry in asj. With rawValues false, it writes UnitOfMeasurement
        /// and Value, CurrencyCode with MonetaryValue, and NMFC prime and sub codes. With true, it
        /// writes commodity.m() and commodity.l() as given text and a single NMFCCommodityCode.
        /// telronex40gy.c passes false.
        /// </summary>
        protected internal void a(telronex40eu writer, bool rawValues)
        {
            for (int i = 0; i < this.asj.a(); i++)
            {
                telronex40b7 commodity = (telronex40b7) this.asj.d(i);
                writer.b("Commodity");
                writer.a("Description", commodity.n());
                writer.b("Weight");
                if (!rawValues)
                {
                    writer.b("UnitOfMeasurement");
                    writer.a("Code", this.bm());
                    writer.c("UnitOfMeasurement");
                    writer.a("Value", commodity.g());
                }
                else
                {
                    writer.f(commodity.m());
                }
                writer.c("Weight");
                // NumberOfPieces is written only when the count is above zero.
                if (commodity.e() > 0)
                {
                    writer.a("NumberOfPieces", commodity.e());
                }
                writer.b("PackagingType");
                writer.a("Code", telronex40dj.f(commodity.f()));
                writer.c("PackagingType");
                if (commodity.o())
                {
                    writer.d("DangerousGoodsIndicator");
                    // Side effect that later calls depend on: the flag makes i write
                    // ShipmentServiceOptions and makes writeDangerousGoods run its checks.
                    this.hasDangerousGoods = true;
                }
                if (this.bd(commodity.l()) > 0)
                {
                    writer.b("CommodityValue");
                    if (!rawValues)
                    {
                        writer.a("CurrencyCode", this.bd());
                        writer.a("MonetaryValue", commodity.l());
                    }
                    else
                    {
                        writer.k(commodity.l());
                    }
                    writer.c("CommodityValue");
                }
                // FreightClass is written for every commodity, whatever its value.
                writer.a("FreightClass", commodity.p());
                if (!rawValues)
                {
                    writer.b("NMFCCommodity");
                    writer.a("PrimeCode", commodity.a());
                    writer.a("SubCode", commodity.d());
                    writer.c("NMFCCommodity");
                }
                else
                {
                    writer.a("NMFCCommodityCode", commodity.a());
                }
                writer.c("Commodity");
            }
        }

        /// <summary>
        /// Writes handling units from the semicolon list. Only the first two are used, so for
        /// "X:2;Y:3;Z:1" the Z:1 unit is dropped. writeHandlingUnit checks each unit and throws 528
        /// on a bad one.
        /// </summary>
        protected internal void k(telronex40eu writer)
        {
            telronex40jm units = new telronex40jm();
            this.a(units, this.handlingUnits.a(), ';');
            for (int i = 0; (i < units.b()) && (i < 2); i++)
            {
                this.writeHandlingUnit(writer, units.a(i));
            }
        }

        protected internal void i(telronex40eu writer)
        {
            // The wrapper is skipped only when every option is absent: no notifications, both
            // masks 0 or less, overseasLeg.c() true, base.g.e() 0 or less, no dangerous goods, and
            // no PiecesToSort or HandlingCharge. The undeliverable email and hazmat contact alone
            // do not cause it to be written.
            if (!((((this.asm.a() <= 0) && (this.pickupOptions <= 0)) && ((this.deliveryOptions <= 0) && this.overseasLeg.c())) && (((base.g.e() <= 0) && !this.hasDangerousGoods) && (this.piecesToSort.e() <= 0) && this.handlingCharge.e() <= 0)))
            {
                writer.b("ShipmentServiceOptions");
                this.writeEmailNotifications(writer);
                this.writePickupOptions(writer);
                this.writeDeliveryOptions(writer);
                this.writeOverseasLeg(writer);
                this.writeCod(writer);
                this.writeDangerousGoods(writer);
                this.writeSortingAndSegregating(writer);
                this.writeHandlingCharge(writer);
                writer.c("ShipmentServiceOptions");
            }
        }

        /// <summary>
        /// Fills shipDate only when bd of its text is 0, so a date that is already set is kept.
        /// </summary>
        protected internal void w()
        {
            if (this.bd(this.h()) == 0)
            {
                this.shipDate.m(DateTime.Now.ToString("yyyyMMdd"));
            }
        }

        /// <summary>
        /// Each notification can add up to four EMailInformation blocks, one for each true flag,
        /// with type codes 001 to 004 in that order. A notification whose g() and e() are true
        /// gives blocks 001 and 003.
        /// </summary>
        private void writeEmailNotifications(telronex40eu writer)
        {
            for (int i = 0; i < this.asm.a(); i++)
            {
                telronex40dk notification = (telronex40dk) this.asm.d(i);
                if (notification.g())
                {
                    this.writeEmailInformation(writer, "001", notification.h(), notification.k(), notification.a());
                }
                if (notification.d())
                {
                    this.writeEmailInformation(writer, "002", notification.h(), notification.k(), notification.a());
                }
                if (notification.e())
                {
                    this.writeEmailInformation(writer, "003", notification.h(), notification.k(), notification.a());
                }
                if (notification.l())
                {
                    this.writeEmailInformation(writer, "004", notification.h(), notification.k(), notification.a());
                }
            }
        }

        private void writePickupOptions(telronex40eu writer)
        {
            // Nothing is written when the mask is 0, and bits above 0x10 add no indicator.
            if (this.pickupOptions != 0)
            {
                writer.b("PickupOptions");
                if ((this.pickupOptions & 1) != 0)
                {
                    writer.d("HolidayPickupIndicator");
                }
                if ((this.pickupOptions & 2) != 0)
                {
                    writer.d("InsidePickupIndicator");
                }
                if ((this.pickupOptions & 4) != 0)
                {
                    writer.d("LiftGateRequiredIndicator");
                }
                if ((this.pickupOptions & 8) != 0)
                {
                    writer.d("ResidentialPickupIndicator");
                }
                if ((this.pickupOptions & 0x10) != 0)
                {
                    writer.d("WeekendPickupIndicator");
                }
                writer.c("PickupOptions");
            }
        }

        private void writeDeliveryOptions(telronex40eu writer)
        {
            if (this.deliveryOptions != 0)
            {
                writer.b("DeliveryOptions");
                // 0x20 is tested first, so CallBeforeDeliveryIndicator comes before the other
                // delivery indicators.
                if ((this.deliveryOptions & 0x20) != 0)
                {
                    writer.d("CallBeforeDeliveryIndicator");
                }
                if ((this.deliveryOptions & 1) != 0)
                {
                    writer.d("HolidayDeliveryIndicator");
                }
                if ((this.deliveryOptions & 2) != 0)
                {
                    writer.d("InsideDeliveryIndicator");
                }
                if ((this.deliveryOptions & 4) != 0)
                {
                    writer.d("LiftGateRequiredIndicator");
                }
                if ((this.deliveryOptions & 8) != 0)
                {
                    writer.d("ResidentialDeliveryIndicator");
                }
                if ((this.deliveryOptions & 0x10) != 0)
                {
                    writer.d("WeekendDeliveryIndicator");
                }
                writer.c("DeliveryOptions");
            }
        }

        /// <summary>
        /// Volume replaces Height, Length and Width when overseasLeg.b() has a value. The unit code
        /// comes from aa(), so LBS shipments use IN. Cube and CWT are each optional, and Value is
        /// written even when both are left out.
        /// </summary>
        private void writeOverseasLeg(telronex40eu writer)
        {
            if (!this.overseasLeg.c())
            {
                writer.b("OverSeasLeg");
                writer.b("Dimensions");
                if (this.bd(this.overseasLeg.b()) != 0)
                {
                    writer.a("Volume", this.overseasLeg.b());
                }
                else
                {
                    writer.a("Height", this.overseasLeg.d());
                    writer.a("Length", this.overseasLeg.g());
                    writer.a("Width", this.overseasLeg.i());
                }
                writer.b("UnitOfMeasurement");
                writer.a("Code", this.aa());
                writer.c("UnitOfMeasurement");
                writer.c("Dimensions");
                writer.b("Value");
                if (this.bd(this.overseasLeg.e()) != 0)
                {
                    writer.b("Cube");
                    writer.a("CurrencyCode", this.bd());
                    writer.a("MonetaryValue", this.overseasLeg.e());
                    writer.c("Cube");
                }
                if (this.bd(this.overseasLeg.a()) != 0)
                {
                    writer.b("CWT");
                    writer.a("CurrencyCode", this.bd());
                    writer.a("MonetaryValue", this.overseasLeg.a());
                    writer.c("CWT");
                }
                writer.c("Value");
                writer.c("OverSeasLeg");
            }
        }

        /// <summary>
        /// Runs only when base.g.e() is above zero. The payment method code comes from arw and the
        /// billing option code from codBillingOption, both mapped through telronex40dj.
        /// </summary>
        private void writeCod(telronex40eu writer)
        {
            if (base.g.e() > 0)
            {
                writer.b("COD");
                writer.b("CODValue");
                writer.a("CurrencyCode", this.bd());
                writer.a("MonetaryValue", base.g.a());
                writer.c("CODValue");
                writer.b("CODPaymentMethod");
                writer.a("Code", telronex40dj.e(this.arw));
                writer.c("CODPaymentMethod");
                writer.b("CODBillingOption");
                writer.a("Code", telronex40dj.d(this.codBillingOption));
                writer.c("CODBillingOption");
                // When the remit-to address, city, state and postal code are all empty, the
                // sender address (arp) is written as the remit-to address for this request only.
                telronex40at remitAddress = this.codRemitToAddress;
                if (((this.bd(this.codRemitToAddress.g()) == 0) && (this.bd(this.codRemitToAddress.c()) == 0)) && ((this.bd(this.codRemitToAddress.j()) == 0) && this.bd(this.codRemitToAddress.d()) == 0))
                {
                    remitAddress = this.arp;
                }
                // When the remit-to contact has no name, the sender contact is used in the same
                // way.
                telronex40hp remitContact = this.codRemitToContact;
                if (this.bd(this.codRemitToContact.i()) == 0)
                {
                    remitContact = this.senderContact;
                }
                this.a(writer, "RemitTo", remitContact.i(), remitAddress.g(), remitAddress.h(), this.codRemitToAddress3.a(), remitAddress.c(), remitAddress.j(), this.codRemitToTown.a(), remitAddress.d(), remitAddress.e(), remitContact.a(), remitContact.e());
                writer.c("COD");
            }
        }

        /// <summary>
        /// Checks both hazmat fields before anything is written, so a failure leaves no partial
        /// DangerousGoods block.
        /// </summary>
        private void writeDangerousGoods(telronex40eu writer)
        {
            if (this.hasDangerousGoods)
            {
                // The name is checked before the phone, so when both are empty the error names
                // HazMatContactName.
                if (this.hazMatContactName.e() == 0)
                {
                    throw new telronex40eh(528, "The HazMatContactName is required for the dangerous goods.");
                }
                if (this.hazMatContactPhone.e() == 0)
                {
                    throw new telronex40eh(528, "The HazMatContactPhone is required for the dangerous goods.");
                }
                writer.b("DangerousGoods");
                writer.a("Name", this.hazMatContactName.a());
                // The phone goes through b, so "5550100-22" is split into Number and Extension.
                this.b(writer, this.hazMatContactPhone.a());
                writer.c("DangerousGoods");
            }
        }

        private void writeSortingAndSegregating(telronex40eu writer)
        {
            if (this.piecesToSort.e() > 0)
            {
                writer.b("SortingAndSegregating");
                writer.a("Quantity", this.piecesToSort.a());
                writer.c("SortingAndSegregating");
            }
        }

        /// <summary>
        /// A value for which l("%") holds is sent as Percentage with its last character removed, so
        /// "10%" becomes 10. Any other value is sent as Amount with the currency from bd().
        /// </summary>
        private void writeHandlingCharge(telronex40eu writer)
        {
            if (this.handlingCharge.e() > 0)
            {
                writer.b("HandlingCharge");
                if (this.handlingCharge.l("%"))
                {
                    telronex40be percentage = new telronex40be();
                    percentage.m(this.handlingCharge.a());
                    percentage.a(0, percentage.e() - 1);
                    writer.a("Percentage", percentage.a());
                }
                else
                {
                    writer.b("Amount");
                    writer.a("CurrencyCode", this.bd());
                    writer.a("MonetaryValue", this.handlingCharge.a());
                    writer.c("Amount");
                }
                writer.c("HandlingCharge");
            }
        }

        private void writeEmailInformation(telronex40eu writer, string emailType, string customXml, string emailAddress, string emailText)
        {
            // A customXml value from the notification is written as given instead of the generated
            // block, and the type code, address and text are then unused.
            if (this.bd(customXml) > 0)
            {
                writer.k(customXml);
            }
            else
            {
                writer.b("EMailInformation");
                writer.b("EMailType");
                writer.a("Code", emailType);
                writer.c("EMailType");
                writer.b("EMail");
                writer.a("EMailAddress", emailAddress);
                writer.a("EMailText", emailText);
                // The undeliverable address is repeated in every generated block in which it is
                // set.
                if (this.undeliverableEmail.e() > 0)
                {
                    writer.a("UndeliverableEMailAddress", this.undeliverableEmail.a());
                }
                writer.c("EMail");
                writer.c("EMailInformation");
            }
        }

        /// <summary>
        /// A unit needs at least two parts and a type that telronex40dj.b maps to zero or more;
        /// otherwise error 528 is thrown. Types below 4 go in HandlingUnitOne and the rest in
        /// HandlingUnitTwo.
        /// </summary>
        private void writeHandlingUnit(telronex40eu writer, string unit)
        {
            telronex40jm parts = new telronex40jm();
            telronex40be message = new telronex40be();
            this.a(parts, unit, ':');
            int unitType = telronex40dj.b(parts.a(0));
            // Both the part count and the mapped type are checked, so a unit such as "X" with no
            // quantity, or a type that maps below zero, fails.
            if (((parts.b() >= 2) && (unitType >= 0)) == false)
            {
                message.m("Invalid HandlingUnit data [");
                message.k(unit);
                message.k("].");
                throw new telronex40eh(528, message.a());
            }
            string tag = (unitType < 4) ? "HandlingUnitOne" : "HandlingUnitTwo";
            writer.b(tag);
            // Quantity is the second part, and any parts after it are ignored, so "X:2:9" writes
            // Quantity 2.
            writer.a("Quantity", parts.a(1));
            writer.b("Type");
            writer.a("Code", parts.a(0));
            writer.c("Type");
            writer.c(tag);
        }
    }
}
