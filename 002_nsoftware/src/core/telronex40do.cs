/*
 * Builds a freight shipment request as a SOAP envelope, hands it off, and reads the reply back
 * into fields that callers and the setting handler expose. The public method e drives the flow. It
 * writes the Shipment section through the private write helpers and inherited builders in a fixed
 * element order, then calls t and v. Next, parseResponse walks alerts, rates, totals, identifiers
 * and returned document images. The references (ask) and documents (asl) lists are filled
 * elsewhere and read here, and cw clears them together with the instruction fields. The second
 * class, telronex40dj, holds static tables that turn integer option values into the codes and
 * descriptions the request and reply use.
 */
using nsoftware.core;

namespace nsoftware.core
{
    
    /// <summary>
    /// Freight shipping component on top of telronex40af, adding bill-of-lading, pickup-request,
    /// instruction and document handling to the shared shipment state of its base class.
    /// </summary>
    internal class telronex40do : telronex40af
    {
        /// <summary>
        /// When true, writeReferences adds an empty BarCodeIndicator element to the first reference
        /// only. Set and read through the BarCodeReference setting, and reset to false by cw.
        /// </summary>
        private bool barCodeReference = false;
        
        /// <summary>
        /// Assigned in the constructor only when owner is a telronex40f1; for any other owner it
        /// stays null.
        /// </summary>
        internal telronex40f1 m;
        
        /// <summary>
        /// Read by writeExistingShipmentId before a call and overwritten with the BOLID value by
        /// parseResponse after it, so the same field carries both input and result.
        /// </summary>
        private telronex40be bolId = new telronex40be();
        
        /// <summary>
        /// Same dual role as bolId: sent as ExistingShipmentID/ShipmentNumber when non-empty, then
        /// replaced with the ShipmentNumber from the reply.
        /// </summary>
        private telronex40be shipmentNumber = new telronex40be();
        
        /// <summary>
        /// Its i() value gates the whole PickupRequest element: when that is empty,
        /// writePickupRequest writes nothing.
        /// </summary>
        private telronex40hp pickupRequester = new telronex40hp();
        
        /// <summary>
        /// The four instruction fields are set only through dv, written by writeInstructions when
        /// non-empty, and emptied by cw.
        /// </summary>
        private telronex40be handlingInstructions = new telronex40be();
        
        private telronex40be deliveryInstructions = new telronex40be();
        
        private telronex40be pickupInstructions = new telronex40be();
        
        /// <summary>
        /// Besides writeInstructions, also written inside the packing list HandlingUnit when a type
        /// 4 document is requested.
        /// </summary>
        private telronex40be specialInstructions = new telronex40be();
        
        /// <summary>
        /// Filled only by parseResponse; the matching setting is read-only, so a write to it is
        /// accepted and ignored.
        /// </summary>
        private telronex40be pickupConfirmationNumber = new telronex40be();
        
        /// <summary>
        /// The two pickup time fields are written only when non-empty. Unlike the instruction
        /// fields, cw leaves them in place, so they carry over between calls.
        /// </summary>
        private telronex40be pickupEarliestTime = new telronex40be();
        
        private telronex40be pickupLatestTime = new telronex40be();
        
        /// <summary>
        /// Keeps a typed reference to the owner when possible and resets state through cw.
        /// </summary>
        public telronex40do(object owner, object context) : 
                base(owner, context)
        {
            if ((owner is telronex40f1))
            {
                this.m = ((telronex40f1)(owner));
            }
            // A telronex40eh thrown while resetting is swallowed, so construction does not fail
            // because of it.
            try
            {
                this.cw();
            }
            catch (telronex40eh)
            {
            }
        }
        
        /// <summary>
        /// Returns the BOLID text; it is empty until a reply sets it or if the reply lacked it.
        /// </summary>
        public string d()
        {
            return this.bolId.a();
        }
        
        /// <summary>
        /// Returns the current requester object itself, so a caller may change it in place.
        /// </summary>
        public telronex40hp b()
        {
            return this.pickupRequester;
        }
        
        /// <summary>
        /// Replaces the requester used by writePickupRequest.
        /// </summary>
        public void a(telronex40hp contact)
        {
            this.pickupRequester = contact;
        }
        
        /// <summary>
        /// Stores the service selector, which e turns into the Service Code through telronex40dj.g.
        /// Only 0 and 1 give a non-empty code.
        /// </summary>
        public void b(int value)
        {
            this.ary = value;
        }
        
        public string c()
        {
            return this.shipmentNumber.a();
        }
        
        /// <summary>
        /// Resets the reference and document lists, the identifiers, the instruction fields and the
        /// bar code flag, then lets the base class reset its own state. Pickup times and the
        /// confirmation number are not touched here.
        /// </summary>
        public override void cw()
        {
            this.ask.Clear();
            this.asl.Clear();
            this.bolId.m("");
            this.shipmentNumber.m("");
            this.handlingInstructions.m("");
            this.deliveryInstructions.m("");
            this.pickupInstructions.m("");
            this.specialInstructions.m("");
            this.barCodeReference = false;
            base.cw();
        }
        
        /// <summary>
        /// Builds the full request, hands it off and parses the reply. Any exception from the
        /// checks, the write helpers, t, v or parsing propagates to the caller.
        /// </summary>
        public void e()
        {
            telronex40eu request = new telronex40eu();
            // An account number for which bd reports 0 stops the call with error 528 before any
            // XML is produced. The same value later becomes ShipperNumber.
            if ((this.bd(this.arm.d()) == 0))
            {
                throw new telronex40eh(528, "The Account Number is required.");
            }
            // The envelope start tag and its namespace declarations are appended as raw text, as
            // are the matching closing tags at the end.
            request.k("<soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\" xmlns:xsi=\"http://ww" +
                    "w.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">");
            // l writes into the envelope before soap:Body is opened.
            this.l(request);
            request.b("soap:Body");
            request.k("<FreightShipRequest xmlns=\"http://www.ups.com/XMLSchema/XOLTWS/FreightShip/v1.0\">");
            // The Request element uses its own namespace, separate from the FreightShipRequest
            // namespace.
            request.k("<Request xmlns=\"http://www.ups.com/XMLSchema/XOLTWS/Common/v1.0\">");
            request.a("RequestOption", this.ah());
            request.k("</Request>");
            // The calls below fix the order of elements inside Shipment: parties, j output,
            // Service, k output, existing ids, instructions, base output, references, i output,
            // pickup request, documents.
            request.b("Shipment");
            this.writeShipFromTo(request);
            this.j(request);
            request.b("Service");
            // The Code is the telronex40dj.g mapping of ary; a selector outside 0 and 1 still
            // writes the element, with an empty value.
            request.a("Code", telronex40dj.g(this.ary));
            request.c("Service");
            this.k(request);
            this.writeExistingShipmentId(request);
            this.writeInstructions(request);
            // The same inherited writer is called with true inside the packing list; here it gets
            // false.
            base.a(request, false);
            this.writeReferences(request);
            this.i(request);
            this.writePickupRequest(request);
            this.writeDocuments(request);
            request.c("Shipment");
            request.k("</FreightShipRequest>");
            request.c("soap:Body");
            request.k("</soap:Envelope>");
            // The finished XML text is passed to t, then v is called, and parseResponse reads the
            // reply through ap.
            this.t(request.a());
            this.v();
            this.parseResponse();
        }
        
        /// <summary>
        /// Clears the previous rates, totals and identifiers, then reads the reply by XPath. Each
        /// repeating group is walked with a 1-based XPath index. A probe through ap.o that throws
        /// telronex40eh marks the end of that group, and the values are read with a 0-based index
        /// through a(prefix, index, suffix).
        /// </summary>
        private void parseResponse()
        {
            this.asi.Clear();
            this.atj.g();
            this.ati.g();
            this.atk.g();
            this.bolId.g();
            this.shipmentNumber.g();
            int alertIndex = 1;
            telronex40be path = new telronex40be();
            // Alert loop: probes Alert[n] and, when it exists, appends its code and description to
            // arr.
            while (true)
            {
                path.m("/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/common:Response/commo" +
                        "n:Alert[");
                path.f(alertIndex);
                path.k("]");
                try
                {
                    ((telronex40h)this).ap.o(path.a());
                }
                catch (telronex40eh)
                {
                    break;
                }
                // alertIndex starts at 1 and only grows, so a line break is appended before every
                // alert, the first included.
                if ((alertIndex > 0))
                {
                    this.arr.k("\r\n");
                }
                // Each alert adds text shaped like Code: [x] Description: [y].
                this.arr.k("Code: [");
                // The 0-based index is alertIndex - 1: the probe for Alert[1] reads the values at
                // index 0.
                this.arr.k(this.a("/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/comm" +
                        "on:Response/common:Alert", (alertIndex - 1), "/common:Code"));
                this.arr.k("]");
                this.arr.k(" Description: [");
                this.arr.k(this.a("/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/comm" +
                        "on:Response/common:Alert", (alertIndex - 1), "/common:Description"));
                this.arr.k("]");
                alertIndex = (alertIndex + 1);
            }
            int rateIndex = 1;
            // Rate loop: one telronex40g4 per Rate element, added to asi in reply order.
            while (true)
            {
                path.m("/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/freightShip:Shipment" +
                        "Results/freightShip:Rate[");
                path.f(rateIndex);
                path.k("]");
                try
                {
                    ((telronex40h)this).ap.o(path.a());
                }
                catch (telronex40eh)
                {
                    break;
                }
                string rateCode = this.a("/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/freigh" +
                        "tShip:ShipmentResults/freightShip:Rate", (rateIndex - 1), "/freightShip:Type/freightS" +
                        "hip:Code");
                // The rate code is looked up in the telronex40dj.a code list. When it is found,
                // the fixed description from telronex40dj.c is used; otherwise the description in
                // the reply is used.
                int chargeIndex = telronex40dj.a(rateCode);
                telronex40g4 rate = new telronex40g4();
                rate.a(rateCode);
                if ((chargeIndex > -1))
                {
                    // The lists behind a and c are aligned by position: LIFTGATE is the 18th code
                    // added, at position 17, and c(17) gives Liftgate Fee.
                    rate.c(telronex40dj.c(chargeIndex));
                }
                else
                {
                    rate.c(this.a("/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/freigh" +
                            "tShip:ShipmentResults/freightShip:Rate", (rateIndex - 1), "/freightShip:Type/freight" +
                            "Ship:Description"));
                }
                // The rate's value comes from Factor/Value in the reply.
                rate.b(this.a("/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/freigh" +
                        "tShip:ShipmentResults/freightShip:Rate", (rateIndex - 1), "/freightShip:Factor/freigh" +
                        "tShip:Value"));
                this.asi.Add(rate);
                rateIndex = (rateIndex + 1);
            }
            string totalChargePath = "/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/freightShip:Sh" +
                "ipmentResults/freightShip:TotalShipmentCharge/freightShip:MonetaryValue";
            string billableWeightPath = "/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/freightShip:Sh" +
                "ipmentResults/freightShip:BillableShipmentWeight/freightShip:Value";
            string dimensionalWeightPath = "/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/freightShip:Sh" +
                "ipmentResults/freightShip:DimensionalWeight/freightShip:Value";
            string bolIdPath = "/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/freightShip:Sh" +
                "ipmentResults/freightShip:BOLID";
            string shipmentNumberPath = "/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/freightShip:Sh" +
                "ipmentResults/freightShip:ShipmentNumber";
            string pickupConfirmationPath = "/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/freightShip:Sh" +
                "ipmentResults/freightShip:PickupRequestConfirmationNumber";
            // Single-value results are read with aq from the fixed paths above, one each for the
            // total charge, billable and dimensional weights, BOLID, shipment number and pickup
            // confirmation number.
            this.atj.m(this.aq(totalChargePath));
            this.ati.m(this.aq(billableWeightPath));
            this.atk.m(this.aq(dimensionalWeightPath));
            this.bolId.m(this.aq(bolIdPath));
            this.shipmentNumber.m(this.aq(shipmentNumberPath));
            this.pickupConfirmationNumber.m(this.aq(pickupConfirmationPath));
            string documentsPath = "/soapenv:Envelope/soapenv:Body/freightShip:FreightShipResponse/freightShip:Sh" +
                "ipmentResults/freightShip:Documents";
            // One buffer is reused for every image and form. Each iteration loads it afresh with m
            // before use.
            telronex40be imageData = new telronex40be();
            int imageIndex = 1;
            // Image loop: each returned Image is matched to a requested document by its type code;
            // images with no matching document are skipped.
            while (true)
            {
                path.m(documentsPath);
                path.k("/Image[");
                path.f(imageIndex);
                path.k("]");
                try
                {
                    ((telronex40h)this).ap.o(path.a());
                }
                catch (telronex40eh)
                {
                    break;
                }
                telronex40be codePath = new telronex40be();
                telronex40be typeCode = new telronex40be();
                // The code path is copied from path before path gets /GraphicImage appended. path
                // is rebuilt from documentsPath at the start of every iteration.
                codePath.m(path.a());
                codePath.k("/Type/Code");
                typeCode.m(this.aq(codePath.a()));
                path.k("/GraphicImage");
                imageData.m(this.aq(path.a()));
                int documentIndex = this.findDocumentByCode(typeCode.a());
                if ((documentIndex >= 0))
                {
                    telronex40hj document = ((telronex40hj)(this.asl.d(documentIndex)));
                    // f is applied to the buffer before its c() value is stored on the document.
                    // When the document's a() value is non-empty, that value and the buffer are
                    // also passed to d.
                    imageData.f();
                    document.a(imageData.c());
                    if ((this.bd(document.a()) > 0))
                    {
                        this.d(document.a(), imageData);
                    }
                }
                imageIndex = (imageIndex + 1);
            }
            int formIndex = 1;
            // Form loop: leaving it through the probe failure also ends the method, since it is
            // the last step.
            while (true)
            {
                path.m(documentsPath);
                path.k("/Forms[");
                path.f(formIndex);
                path.k("]");
                try
                {
                    ((telronex40h)this).ap.o(path.a());
                }
                catch (telronex40eh)
                {
                    return;
                }
                telronex40be formPath = new telronex40be();
                formPath.m(path.a());
                formPath.k("/Type/Code");
                string formCode = this.aq(formPath.a());
                formPath.m(path.a());
                formPath.k("/GraphicImage");
                imageData.m(this.aq(formPath.a()));
                // Only forms whose type code compares equal to 02 are kept. They go to the first
                // requested document of type 4, the same type that triggers the packing list.
                if ((this.f(formCode, "02") == 0))
                {
                    int documentIndex = this.findDocumentByType(4);
                    if ((documentIndex >= 0))
                    {
                        telronex40hj document = ((telronex40hj)(this.asl.d(documentIndex)));
                        imageData.f();
                        document.a(imageData.c());
                        if ((this.bd(document.a()) > 0))
                        {
                            this.d(document.a(), imageData);
                        }
                    }
                }
                formIndex = (formIndex + 1);
            }
        }
        
        /// <summary>
        /// Writes the PickupRequest element only when the requester's i() value is non-empty.
        /// Requester details come first, then the date and the optional time window.
        /// </summary>
        private void writePickupRequest(telronex40eu request)
        {
            if ((this.bd(this.pickupRequester.i()) > 0))
            {
                request.b("PickupRequest");
                request.b("Requester");
                // AttentionName is the g() and f() values of the requester joined with no
                // separator.
                request.k("<AttentionName>");
                request.k(this.pickupRequester.g());
                request.k(this.pickupRequester.f());
                request.k("</AttentionName>");
                request.a("EMailAddress", this.pickupRequester.e());
                request.a("Name", this.pickupRequester.i());
                // b writes the requester's a() value inside Requester.
                this.b(request, this.pickupRequester.a());
                request.c("Requester");
                // w is called before h supplies the PickupDate value.
                this.w();
                request.a("PickupDate", this.h());
                // EarliestTimeReady and LatestTimeReady are each optional and written only when
                // their field is non-empty.
                if ((this.pickupEarliestTime.e() > 0))
                {
                    request.a("EarliestTimeReady", this.pickupEarliestTime.a());
                }
                if ((this.pickupLatestTime.e() > 0))
                {
                    request.a("LatestTimeReady", this.pickupLatestTime.a());
                }
                request.c("PickupRequest");
            }
        }
        
        /// <summary>
        /// Writes one Label/Value pair. Used only by the packing list, which labels references this
        /// way rather than with the Number structure of writeReferences.
        /// </summary>
        private void writeReferenceLabel(telronex40eu request, string label, string value)
        {
            request.b("Reference");
            request.a("Label", label);
            request.a("Value", value);
            request.c("Reference");
        }
        
        /// <summary>
        /// Writes a PackingList only when some document has type 4. It repeats ShipFrom and ShipTo,
        /// labels at most the first two references, and sums pieces and weight over all packages.
        /// </summary>
        private void writePackingList(telronex40eu request)
        {
            int index;
            telronex40er reference;
            int totalPieces;
            int totalWeight;
            telronex40b7 package;
            index = this.findDocumentByType(4);
            if ((index >= 0))
            {
                request.b("PackingList");
                this.a(request, "ShipFrom", this.p(), this.arp.g(), this.arp.h(), this.n(), this.arp.c(), this.arp.j(), this.z(), this.arp.d(), this.arp.e(), this.q(), this.x());
                this.a(request, "ShipTo", this.al(), this.aro.g(), this.aro.h(), this.ag(), this.aro.c(), this.aro.j(), this.@as(), this.aro.d(), this.aro.e(), this.af(), base.m());
                // The loop stops after two references even when ask holds more.
                for (index = 0; ((index < this.ask.a()) 
                            && (index < 2)); index = (index + 1))
                {
                    reference = ((telronex40er)(this.ask.d(index)));
                    this.writeReferenceLabel(request, telronex40dj.b(reference.b()), reference.d());
                }
                request.b("HandlingUnit");
                // This inherited call gets true, unlike the false used in e.
                base.a(request, true);
                if ((this.specialInstructions.e() > 0))
                {
                    request.a("SpecialInstructions", this.specialInstructions.a());
                }
                // Totals are int sums over asj: packages with e() 2 and m() 50 and with e() 1 and
                // m() 30 give TotalNumberOfPieces 3 and TotalWeight 80.
                totalPieces = 0;
                totalWeight = 0;
                for (index = 0; (index < this.asj.a()); index = (index + 1))
                {
                    package = ((telronex40b7)(this.asj.d(index)));
                    totalPieces = (totalPieces + package.e());
                    totalWeight = (totalWeight + package.m());
                }
                request.a("TotalNumberOfPieces", totalPieces);
                request.a("TotalWeight", totalWeight);
                request.b("UnitOfMeasurement");
                request.a("Code", this.bm());
                request.c("UnitOfMeasurement");
                request.a("CurrencyCode", this.bd());
                request.c("HandlingUnit");
                request.c("PackingList");
            }
        }
        
        /// <summary>
        /// Turns a print size selector into Length and Width: 0 gives 4 by 6, 1 gives 4 by 8, 2
        /// gives 8 by 11. Any other value still writes PrintSize, with 0 for both.
        /// </summary>
        private void writePrintSize(telronex40eu request, int printSize)
        {
            int length = 0;
            int width = 0;
            if ((printSize == 0))
            {
                length = 4;
                width = 6;
            }
            else
            {
                if ((printSize == 1))
                {
                    length = 4;
                    width = 8;
                }
                else
                {
                    if ((printSize == 2))
                    {
                        length = 8;
                        width = 11;
                    }
                }
            }
            request.b("PrintSize");
            request.a("Length", length);
            request.a("Width", width);
            request.c("PrintSize");
        }

        /// <summary>
        /// Writes one Image request per document whose i() is false, in list order. The Format Code
        /// is fixed at 01. LabelsPerPage, PrintFormat and PrintSize appear only when the document's
        /// b() is true.
        /// </summary>
        private void writeImages(telronex40eu request)
        {
            telronex40hj document;
            for (int index = 0; (index < this.asl.a()); index = (index + 1))
            {
                document = ((telronex40hj)(this.asl.d(index)));
                if ((document.i() == false))
                {
                    request.b("Image");
                    request.b("Type");
                    request.a("Code", document.h());
                    request.c("Type");
                    if ((document.b() == true))
                    {
                        request.a("LabelsPerPage", document.e());
                    }
                    request.b("Format");
                    request.a("Code", "01");
                    request.c("Format");
                    if ((document.b() == true))
                    {
                        request.b("PrintFormat");
                        // telronex40dj.a maps the document's c() value: 0 gives 01, 1 gives 02,
                        // anything else an empty Code.
                        request.a("Code", telronex40dj.a(document.c()));
                        request.c("PrintFormat");
                        this.writePrintSize(request, document.d());
                    }
                    request.c("Image");
                }
            }
        }
        
        /// <summary>
        /// Writes Documents only when at least one document is listed. Image requests come before
        /// the packing list.
        /// </summary>
        private void writeDocuments(telronex40eu request)
        {
            if ((this.asl.a() > 0))
            {
                request.b("Documents");
                this.writeImages(request);
                this.writePackingList(request);
                request.c("Documents");
            }
        }
        
        private void writeShipFromTo(telronex40eu request)
        {
            // ShipperNumber sits between ShipFrom and ShipTo and reuses the account value that e
            // checked as non-empty.
            this.a(request, "ShipFrom", this.p(), this.arp.g(), this.arp.h(), this.n(), this.arp.c(), this.arp.j(), this.z(), this.arp.d(), this.arp.e(), this.q(), this.x());
            request.a("ShipperNumber", this.arm.d());
            this.a(request, "ShipTo", this.al(), this.aro.g(), this.aro.h(), this.ag(), this.aro.c(), this.aro.j(), this.@as(), this.aro.d(), this.aro.e(), this.af(), base.m());
        }
        
        /// <summary>
        /// Writes ExistingShipmentID when either identifier is set. Because parseResponse stores
        /// BOLID and ShipmentNumber, calling e again without cw sends both back in this element.
        /// </summary>
        private void writeExistingShipmentId(telronex40eu request)
        {
            if (((this.shipmentNumber.e() > 0) 
                        || (this.bolId.e() > 0)))
            {
                request.b("ExistingShipmentID");
                if ((this.shipmentNumber.e() > 0))
                {
                    request.a("ShipmentNumber", this.shipmentNumber.a());
                }
                if ((this.bolId.e() > 0))
                {
                    request.b("ConfirmationNumber");
                    request.b("Type");
                    // The BOLID goes into a ConfirmationNumber with Type Code 01.
                    request.a("Code", "01");
                    request.c("Type");
                    request.a("Value", this.bolId.a());
                    request.c("ConfirmationNumber");
                }
                request.c("ExistingShipmentID");
            }
        }
        
        /// <summary>
        /// Each instruction becomes its own element only when non-empty, always in the order
        /// handling, delivery, pickup, special.
        /// </summary>
        private void writeInstructions(telronex40eu request)
        {
            if ((this.handlingInstructions.e() > 0))
            {
                request.a("HandlingInstructions", this.handlingInstructions.a());
            }
            if ((this.deliveryInstructions.e() > 0))
            {
                request.a("DeliveryInstructions", this.deliveryInstructions.a());
            }
            if ((this.pickupInstructions.e() > 0))
            {
                request.a("PickupInstructions", this.pickupInstructions.a());
            }
            if ((this.specialInstructions.e() > 0))
            {
                request.a("SpecialInstructions", this.specialInstructions.a());
            }
        }
        
        /// <summary>
        /// Writes one Reference per entry in ask. The code comes from telronex40dj.b of the entry's
        /// b() value, the weight unit from bm(), and the weight from the entry's a() value.
        /// </summary>
        private void writeReferences(telronex40eu request)
        {
            for (int index = 0; (index < this.ask.a()); index = (index + 1))
            {
                telronex40er reference = ((telronex40er)(this.ask.d(index)));
                request.b("Reference");
                request.b("Number");
                request.a("Code", telronex40dj.b(reference.b()));
                request.a("Value", reference.d());
                request.c("Number");
                // Only index 0 can carry BarCodeIndicator, and only while barCodeReference is
                // true.
                if (((index == 0) 
                            && this.barCodeReference))
                {
                    request.d("BarCodeIndicator");
                }
                request.a("NumberOfCartons", reference.c());
                request.b("Weight");
                request.b("UnitOfMeasurement");
                request.a("Code", this.bm());
                request.c("UnitOfMeasurement");
                request.a("Value", reference.a());
                request.c("Weight");
                request.c("Reference");
            }
        }
        
        /// <summary>
        /// Linear search for the first document whose j() equals value. Returns its index, or -1
        /// when none matches or the list is empty.
        /// </summary>
        private int findDocumentByType(int value)
        {
            int index;
            for (index = 0; (index < this.asl.a()); index = (index + 1))
            {
                telronex40hj document = ((telronex40hj)(this.asl.d(index)));
                if ((document.j() == value))
                {
                    return index;
                }
            }
            return -1;
        }
        
        /// <summary>
        /// Linear search using f as the comparison, where 0 means a match. Returns the first
        /// matching index, or -1.
        /// </summary>
        private int findDocumentByCode(string value)
        {
            int index;
            for (index = 0; (index < this.asl.a()); index = (index + 1))
            {
                telronex40hj document = ((telronex40hj)(this.asl.d(index)));
                if ((this.f(document.h(), value) == 0))
                {
                    return index;
                }
            }
            return -1;
        }
        
        /// <summary>
        /// Handles the configuration settings this class adds. setting.a tests the name, and b()
        /// true means a read that returns the current value. Otherwise the new value is stored,
        /// taken from f() for text or h() for booleans, and io is returned. Names not handled here
        /// go to the base class.
        /// </summary>
        protected internal override string dv(telronex40aa setting)
        {
            if (setting.a("HandlingInstructions"))
            {
                if (setting.b())
                {
                    return this.handlingInstructions.a();
                }
                this.handlingInstructions.m(setting.f());
                return telronex40i0.io;
            }
            if (setting.a("DeliveryInstructions"))
            {
                if (setting.b())
                {
                    return this.deliveryInstructions.a();
                }
                this.deliveryInstructions.m(setting.f());
                return telronex40i0.io;
            }
            if (setting.a("PickupInstructions"))
            {
                if (setting.b())
                {
                    return this.pickupInstructions.a();
                }
                this.pickupInstructions.m(setting.f());
                return telronex40i0.io;
            }
            if (setting.a("SpecialInstructions"))
            {
                if (setting.b())
                {
                    return this.specialInstructions.a();
                }
                this.specialInstructions.m(setting.f());
                return telronex40i0.io;
            }
            if (setting.a("PickupEarliestTime"))
            {
                if (setting.b())
                {
                    return this.pickupEarliestTime.a();
                }
                this.pickupEarliestTime.m(setting.f());
                return telronex40i0.io;
            }
            if (setting.a("PickupLatestTime"))
            {
                if (setting.b())
                {
                    return this.pickupLatestTime.a();
                }
                this.pickupLatestTime.m(setting.f());
                return telronex40i0.io;
            }
            if (setting.a("BarCodeReference"))
            {
                if (setting.b())
                {
                    // The boolean is turned into text through telronex40i0.a, unlike Overwrite
                    // below, which builds True or False itself.
                    return telronex40i0.a(this.barCodeReference);
                }
                this.barCodeReference = setting.h();
                return telronex40i0.io;
            }
            if (setting.a("PickupRequestConfirmationNumber"))
            {
                if (setting.b())
                {
                    return this.pickupConfirmationNumber.a();
                }
                // A write to this name changes nothing and still returns io, since the value only
                // comes from the reply.
                return telronex40i0.io;
            }
            if (setting.a("Overwrite"))
            {
                if (setting.b())
                {
                    // Overwrite reads and writes the ar member of the telronex40h view of this
                    // object rather than a field of this class.
                    return ((telronex40h)this).ar ? "True" : "False";
                }
                ((telronex40h)this).ar = setting.h();
                return telronex40i0.io;
            }
            return base.dv(setting);
        }
    }
    
    /// <summary>
    /// Static tables that turn integer option values into wire codes, plus two string lookups. Each
    /// int-to-string switch returns a fixed default for values it does not list, mostly an empty
    /// string.
    /// </summary>
    internal class telronex40dj
    {
        
        /// <summary>
        /// Maps 0 to 6 onto fixed two-digit codes; other values give an empty string.
        /// </summary>
        public static string w(int value)
        {
            switch (value)
            {
                case 0:
                    return "01";
                case 1:
                    return "03";
                case 2:
                    return "06";
                case 3:
                    return "07";
                case 4:
                    return "11";
                case 5:
                    return "19";
                case 6:
                    return "20";
                default:
                    return "";
            }
        }
        
        /// <summary>
        /// Maps 0 to 2 onto two-digit codes; other values give an empty string.
        /// </summary>
        public static string v(int value)
        {
            switch (value)
            {
                case 0:
                    return "01";
                case 1:
                    return "03";
                case 2:
                    return "04";
                default:
                    return "";
            }
        }
        
        /// <summary>
        /// Keyed by sparse values, not a 0-based range. Unlisted values give 00 rather than an
        /// empty string.
        /// </summary>
        public static string u(int value)
        {
            switch (value)
            {
                case 2:
                    return "01";
                case 31:
                    return "02";
                case 28:
                    return "03";
                case 11:
                    return "04";
                case 12:
                    return "21";
                case 14:
                    return "24";
                case 13:
                    return "25";
                case 30:
                    return "30";
                case 15:
                    return "2a";
                case 16:
                    return "2b";
                case 17:
                    return "2c";
                default:
                    return "00";
            }
        }
        
        /// <summary>
        /// Uses the same keys as u and gives a readable name, so u(31) is 02 and t(31) is Customer
        /// Supplied Package. Unlisted values give UNKNOWN.
        /// </summary>
        public static string t(int value)
        {
            switch (value)
            {
                case 2:
                    return "UPS Letter";
                case 28:
                    return "Tube";
                case 11:
                    return "Pak";
                case 12:
                    return "Express Box";
                case 14:
                    return "25KG Box";
                case 13:
                    return "10KG Box";
                case 30:
                    return "Pallet";
                case 15:
                    return "Small Express Box";
                case 16:
                    return "Medium Express Box";
                case 17:
                    return "Large Express Box";
                case 31:
                    return "Customer Supplied Package";
                default:
                    return "UNKNOWN";
            }
        }
        
        /// <summary>
        /// Only inputs 4, 2 and 1 are listed, mapped to 1, 2 and 3 in that order.
        /// </summary>
        public static string s(int value)
        {
            switch (value)
            {
                case 4:
                    return "1";
                case 2:
                    return "2";
                case 1:
                    return "3";
                default:
                    return "";
            }
        }
        
        public static string r(int value)
        {
            switch (value)
            {
                case 0:
                    return "1";
                case 1:
                    return "9";
                default:
                    return "";
            }
        }
        
        public static string q(int value)
        {
            switch (value)
            {
                case 0:
                    return "0";
                case 1:
                    return "8";
                default:
                    return "";
            }
        }
        
        /// <summary>
        /// Treats value as bit flags tested from bit 1 upward, and the first set bit decides the
        /// result: 6 (bits 2 and 4) gives 7, and 0 or any value without these bits gives an empty
        /// string.
        /// </summary>
        public static string p(int value)
        {
            if (((value & 1) 
                        != 0))
            {
                return "6";
            }
            if (((value & 2) 
                        != 0))
            {
                return "7";
            }
            if (((value & 4) 
                        != 0))
            {
                return "8";
            }
            if (((value & 8) 
                        != 0))
            {
                return "2";
            }
            return "";
        }
        
        /// <summary>
        /// Keys are not consecutive: 2, 3 and 6 are not listed and give an empty string.
        /// </summary>
        public static string o(int value)
        {
            switch (value)
            {
                case 0:
                    return "SALE";
                case 1:
                    return "GIFT";
                case 7:
                    return "SAMPLE";
                case 5:
                    return "RETURN ";
                case 4:
                    return "REPAIR";
                case 8:
                    return "INTERCOMPANYDATA";
                default:
                    return "";
            }
        }
        
        public static string n(int value)
        {
            switch (value)
            {
                case 0:
                    return "Yes";
                case 1:
                    return "No[1]";
                case 2:
                    return "No[2]";
                case 3:
                    return "No[3]";
                default:
                    return "";
            }
        }
        
        /// <summary>
        /// Covers keys 0 to 12 in a non-numeric order, each mapped to a three-letter term.
        /// </summary>
        public static string m(int value)
        {
            switch (value)
            {
                case 3:
                    return "CFR";
                case 4:
                    return "CIF";
                case 5:
                    return "CIP";
                case 6:
                    return "CPT ";
                case 7:
                    return "DAF";
                case 8:
                    return "DDP";
                case 9:
                    return "DDU";
                case 10:
                    return "DEQ";
                case 11:
                    return "DES";
                case 12:
                    return "EXW ";
                case 2:
                    return "FAS";
                case 0:
                    return "FCA";
                case 1:
                    return "FOB";
                default:
                    return "";
            }
        }
        
        public static string l(int value)
        {
            switch (value)
            {
                case 0:
                    return "D";
                case 1:
                    return "F";
                case 2:
                    return "M";
                default:
                    return "";
            }
        }
        
        /// <summary>
        /// Maps 0 to 4 onto label format names.
        /// </summary>
        public static string k(int value)
        {
            switch (value)
            {
                case 0:
                    return "GIF";
                case 1:
                    return "EPL";
                case 2:
                    return "SPL";
                case 3:
                    return "ZPL";
                case 4:
                    return "STARPL";
                default:
                    return "";
            }
        }
        
        /// <summary>
        /// Keys start at 1; 0 and values above 18 give an empty string.
        /// </summary>
        public static string j(int value)
        {
            switch (value)
            {
                case 1:
                    return "NLR";
                case 2:
                    return "AGR";
                case 3:
                    return "APR";
                case 4:
                    return "AVS";
                case 5:
                    return "BAG";
                case 6:
                    return "CIV";
                case 7:
                    return "CTP";
                case 8:
                    return "ENC";
                case 9:
                    return "GBS";
                case 10:
                    return "GFT";
                case 11:
                    return "GOV";
                case 12:
                    return "KMI";
                case 13:
                    return "LVS";
                case 14:
                    return "RPL";
                case 15:
                    return "TMP";
                case 16:
                    return "TSPA";
                case 17:
                    return "TSR";
                case 18:
                    return "TSU";
                default:
                    return "";
            }
        }
        
        public static string i(int value)
        {
            switch (value)
            {
                case 0:
                    return "70";
                case 1:
                    return "36";
                case 2:
                    return "37";
                case 3:
                    return "62";
                case 4:
                    return "63";
                case 5:
                    return "67";
                case 6:
                    return "68";
                default:
                    return "";
            }
        }
        
        public static string h(int value)
        {
            switch (value)
            {
                case 0:
                    return "10";
                case 1:
                    return "30";
                case 2:
                    return "40";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Used by e for the Service Code: ary 0 and 1 are the only selectors with a code.
        /// </summary>
        public static string g(int value)
        {
            switch (value)
            {
                case 0:
                    return "308";
                case 1:
                    return "309";
                default:
                    return "";
            }
        }
        
        /// <summary>
        /// Returns what telronex40jm.a gives for value over these six codes, added in this order.
        /// These positions differ from the indexes of the same codes in f, where SKD is 29.
        /// </summary>
        public static int b(string value)
        {
            telronex40jm x = new telronex40jm();
            x.b("SKD");
            x.b("CBY");
            x.b("PLT");
            x.b("TOT");
            x.b("LOO");
            x.b("OTH");
            return x.a(value);
        }
        
        /// <summary>
        /// Maps 0 to 35 onto three-letter codes in alphabetical order.
        /// </summary>
        public static string f(int value)
        {
            switch (value)
            {
                case 0:
                    return "BAG";
                case 1:
                    return "BAL";
                case 2:
                    return "BAR";
                case 3:
                    return "BDL";
                case 4:
                    return "BIN";
                case 5:
                    return "BOX";
                case 6:
                    return "BSK";
                case 7:
                    return "BUN";
                case 8:
                    return "CAB";
                case 9:
                    return "CAN";
                case 10:
                    return "CAR";
                case 11:
                    return "CAS";
                case 12:
                    return "CBY";
                case 13:
                    return "CON";
                case 14:
                    return "CRT";
                case 15:
                    return "CSK";
                case 16:
                    return "CTN";
                case 17:
                    return "CYL";
                case 18:
                    return "DRM";
                case 19:
                    return "LOO";
                case 20:
                    return "OTH";
                case 21:
                    return "PAL";
                case 22:
                    return "PCS";
                case 23:
                    return "PKG";
                case 24:
                    return "PLN";
                case 25:
                    return "PLT";
                case 26:
                    return "RCK";
                case 27:
                    return "REL";
                case 28:
                    return "ROL";
                case 29:
                    return "SKD";
                case 30:
                    return "SPL";
                case 31:
                    return "TBE";
                case 32:
                    return "TNK";
                case 33:
                    return "UNT";
                case 34:
                    return "VPK";
                case 35:
                    return "WRP";
                default:
                    return "";
            }
        }
        
        public static string e(int value)
        {
            switch (value)
            {
                case 0:
                    return "C";
                case 1:
                    return "M";
                case 2:
                    return "R";
                default:
                    return "";
            }
        }
        
        public static string d(int value)
        {
            switch (value)
            {
                case 0:
                    return "01";
                case 1:
                    return "02";
                default:
                    return "";
            }
        }
        
        /// <summary>
        /// Code list for rate types, read by parseResponse. A negative result means not found. Its
        /// positions line up with the descriptions in c.
        /// </summary>
        public static int a(string value)
        {
            telronex40jm x = new telronex40jm();
            x.b("2");
            x.b("ADV_NOTF");
            x.b("AFTR_DSCNT");
            x.b("CA_BORDER");
            x.b("CA_CSTM_MNFST");
            x.b("COD");
            x.b("CON_ST_DEL");
            x.b("DEFICITRATE");
            x.b("");
            x.b("DFCT_AMT");
            x.b("DSCNT");
            x.b("DSCNT_RATE");
            x.b("HAZMAT");
            x.b("HICST");
            x.b("HOL_WE_PU_DEL");
            x.b("INSD_PU_DEL");
            x.b("L_UPGF_016");
            x.b("LIFTGATE");
            x.b("LND_GROSS");
            x.b("MINCHARGE");
            x.b("OFUELSURCHG");
            x.b("RESI_PU_DEL");
            x.b("RMTLOC");
            x.b("SORTSEG");
            x.b("TOTI");
            x.b("TOTO");
            return x.a(value);
        }
        
        /// <summary>
        /// Description for a position returned by a(string). Used by parseResponse in place of the
        /// reply's own description.
        /// </summary>
        public static string c(int value)
        {
            switch (value)
            {
                case 0:
                    return "Fuel Surcharge";
                case 1:
                    return "Arrival Notification";
                case 2:
                    return "Amount after Discount";
                case 3:
                    return "Border Processing Fee";
                case 4:
                    return "Custom Manifest Fee";
                case 5:
                    return "Collect on Delivery fee";
                case 6:
                    return "Construction Site Delivery";
                case 7:
                    return "Deficit Rate";
                case 8:
                    return "Deficit Weight";
                case 9:
                    return "Deficit Charge";
                case 10:
                    return "Discounted Amount";
                case 11:
                    return "Discount Rate (as a percentage)";
                case 12:
                    return "Hazardous Materials Charge";
                case 13:
                    return "High Cost Service Area Surcharge";
                case 14:
                    return "Holiday/Weekend Pickup or Delivery";
                case 15:
                    return "Inside Pickup/Delivery";
                case 16:
                    return "Custom Charge";
                case 17:
                    return "Liftgate Fee";
                case 18:
                    return "Gross Charges";
                case 19:
                    return "Minimum Charge Applies";
                case 20:
                    return "Ocean Fuel Surcharge";
                case 21:
                    return "Residential Pickup/Delivery";
                case 22:
                    return "Remote Location Fee";
                case 23:
                    return "Sorting and Segregation";
                case 24:
                    return "Total Island Charges";
                case 25:
                    return "Total Ocean Charges";
                default:
                    return "";
            }
        }
        
        /// <summary>
        /// Reference number codes written by writeReferences and writePackingList for an entry's
        /// b() value.
        /// </summary>
        public static string b(int value)
        {
            switch (value)
            {
                case 0:
                    return "57";
                case 1:
                    return "28";
                case 2:
                    return "OTHER";
                case 3:
                    return "PM";
                case 4:
                    return "PROJ";
                case 5:
                    return "QUOTE";
                case 6:
                    return "SID";
                case 7:
                    return "TASK";
                case 8:
                    return "VPRC";
                default:
                    return "";
            }
        }
        
        /// <summary>
        /// Print format code used by writeImages: only 0 and 1 give a value.
        /// </summary>
        public static string a(int value)
        {
            switch (value)
            {
                case 0:
                    return "01";
                case 1:
                    return "02";
                default:
                    return "";
            }
        }
    }
}
