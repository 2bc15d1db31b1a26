// Stands in for the carrier's services that 002_nsoftware's UPS components post to
// (UPSAccount.Server): the XML services at /ups.app/xml/<Kind>, each taking an AccessRequest
// document followed by the request document (core/telronex40c5.cs t()), and the freight SOAP
// services at /webservices/FreightShip and /webservices/FreightRate (core/telronex40af.cs).
// Kinds: ShipConfirm, ShipAccept and Void (Upsship, Upsshipintl), Rate and TimeInTransit
// (Upsrates), Track (Upstrack), AV and XAV (Upsaddress); FreightShip (Upsfreightship) and
// FreightRate (Upsfreightrates). Every answer is computed from the request and from the shipments
// this process confirmed and booked; a request it cannot satisfy gets the carrier's error form
// (Response/Error with severity, code and description; a SOAP fault with err:Errors for freight).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Security;
using System.Text;
using System.Threading;
using System.Xml;

namespace Ups
{
    /// <summary>
    /// Confirmed and booked shipments are held only in the in-memory pending and booked
    /// dictionaries. A restart therefore forgets every shipment, and a digest or shipment number
    /// from before the restart is refused. The carrier's service keeps shipments on its side.
    /// </summary>
    public class UpsService : Stubs.HttpStandIn
    {
        class Refusal : Exception
        {
            public readonly string Code;
            public Refusal(string code, string message) : base(message) { Code = code; }
        }

        class Party
        {
            public string Name = "", Line1 = "", Line2 = "", City = "", State = "", Zip = "", Country = "";
            public string[] Lines()
            {
                return new[] { Name, Line1, Line2, (City + " " + State + " " + Zip).Trim(), Country }.Where(l => l.Length > 0).ToArray();
            }
        }

        class Parcel
        {
            public string Tracking, Reference, ReferenceCode;
            public decimal Weight;
            public int Billing;
            public decimal Transport, Options;
            public bool Voided;
            public DateTime VoidedAt;
        }

        class Shipment
        {
            public string Id, Shipper, Service, Unit, LabelCode;
            public Party From, To;
            public List<Parcel> Parcels = new List<Parcel>();
            public List<string> Products = new List<string>();
            public bool Forms, Negotiated;
            public decimal Options;
            public DateTime Booked;
        }

        // Services: code, name, base charge, charge per further pound, transit days (0: by zone),
        // guaranteed, delivery time, code in the time-in-transit reply, international.
        static readonly object[][] Services = {
            new object[] { "14", "UPS Next Day Air Early A.M.", 60m, 3.40m, 1, true, "0800", "1DM", false },
            new object[] { "01", "UPS Next Day Air", 28m, 3.20m, 1, true, "1030", "1DA", false },
            new object[] { "13", "UPS Next Day Air Saver", 25m, 2.90m, 1, true, "1500", "1DP", false },
            new object[] { "59", "UPS 2nd Day Air A.M.", 19m, 2.10m, 2, true, "1030", "2DM", false },
            new object[] { "02", "UPS 2nd Day Air", 16m, 1.90m, 2, true, "2300", "2DA", false },
            new object[] { "12", "UPS 3 Day Select", 12m, 1.30m, 3, true, "2300", "3DS", false },
            new object[] { "03", "UPS Ground", 8m, 0.60m, 0, false, "2300", "GND", false },
            new object[] { "54", "UPS Worldwide Express Plus", 90m, 6.00m, 1, true, "0900", "21", true },
            new object[] { "07", "UPS Worldwide Express", 55m, 5.50m, 2, true, "1030", "01", true },
            new object[] { "65", "UPS Saver", 50m, 5.00m, 2, true, "2300", "28", true },
            new object[] { "08", "UPS Worldwide Expedited", 45m, 4.50m, 4, true, "2300", "05", true },
            new object[] { "11", "UPS Standard", 20m, 1.50m, 0, false, "2300", "03", true },
        };

        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        readonly object sync = new object();
        readonly Dictionary<string, Shipment> pending = new Dictionary<string, Shipment>();
        readonly Dictionary<string, Shipment> booked = new Dictionary<string, Shipment>();
        int serial;

        public UpsService(int port) : base(port)
        {
        }

        public string Url { get { return "http://127.0.0.1:" + port + "/"; } }

        protected override void Handle(HttpListenerContext ctx)
        {
            string path = ctx.Request.Url.AbsolutePath.TrimEnd('/');
            string body = new StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd();
            string reply;
            int status = 200;
            lock (sync)
            {
                if (path.StartsWith("/ups.app/xml/")) reply = Xml(path.Substring(13), body);
                else if (path == "/webservices/FreightShip" || path == "/webservices/FreightRate") reply = Freight(path.Substring(13), body);
                else { status = 404; reply = "No service at " + path; }
            }
            byte[] bytes = Encoding.UTF8.GetBytes(reply);
            ctx.Response.StatusCode = status;
            ctx.Response.ContentType = "text/xml; charset=utf-8";
            ctx.Response.ContentLength64 = bytes.Length;
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }

        // ---------------------------------------------------------------- XML services

        static readonly Dictionary<string, string> Roots = new Dictionary<string, string> {
            { "ShipConfirm", "ShipmentConfirmRequest" }, { "ShipAccept", "ShipmentAcceptRequest" },
            { "Void", "VoidShipmentRequest" }, { "Rate", "RatingServiceSelectionRequest" },
            { "TimeInTransit", "TimeInTransitRequest" }, { "Track", "TrackRequest" },
            { "AV", "AddressValidationRequest" }, { "XAV", "AddressValidationRequest" } };

        string Xml(string kind, string body)
        {
            string root = Roots.ContainsKey(kind) ? Roots[kind] : "Unknown";
            string answer = root.Replace("Request", "Response");
            try
            {
                if (!Roots.ContainsKey(kind)) throw new Refusal("10002", "No service named " + kind + ".");
                // The body holds two documents, the AccessRequest first.
                string[] parts = body.Split(new[] { "<?xml" }, StringSplitOptions.RemoveEmptyEntries);
                List<XmlElement> docs = new List<XmlElement>();
                foreach (string part in parts)
                {
                    if (part.Trim().Length == 0) continue;
                    XmlDocument doc = new XmlDocument();
                    try { doc.LoadXml("<?xml" + part); }
                    catch (XmlException ex) { throw new Refusal("10001", "The XML document is not well formed: " + ex.Message); }
                    docs.Add(doc.DocumentElement);
                }
                if (docs.Count != 2 || docs[0].Name != "AccessRequest") throw new Refusal("10002", "An AccessRequest document followed by the request document is expected.");
                // Any non-empty license number, user id and password pass these checks. The stub
                // never compares them with real accounts, whereas the carrier refuses credentials
                // it does not recognise.
                if (T(docs[0], "AccessLicenseNumber") == "") throw new Refusal("250003", "Invalid Access License number");
                if (T(docs[0], "UserId") == "" || T(docs[0], "Password") == "") throw new Refusal("250002", "Invalid UserId/Password");
                XmlElement req = docs[1];
                if (req.Name != root) throw new Refusal("10002", req.Name + " is not served at " + kind + ".");
                string content;
                switch (kind)
                {
                    case "ShipConfirm": content = Confirm(req); break;
                    case "ShipAccept": content = Accept(req); break;
                    case "Void": content = Void(req); break;
                    case "Rate": content = Rate(req); break;
                    case "TimeInTransit": content = Transit(req); break;
                    case "Track": content = Track(req); break;
                    default: content = Validate(req, kind); break;
                }
                return "<?xml version=\"1.0\"?><" + answer + "><Response><ResponseStatusCode>1</ResponseStatusCode><ResponseStatusDescription>Success</ResponseStatusDescription></Response>" + content + "</" + answer + ">";
            }
            catch (Refusal r)
            {
                return "<?xml version=\"1.0\"?><" + answer + "><Response><ResponseStatusCode>0</ResponseStatusCode><ResponseStatusDescription>Failure</ResponseStatusDescription><Error><ErrorSeverity>Hard</ErrorSeverity><ErrorCode>" + r.Code + "</ErrorCode>" + X("ErrorDescription", r.Message.TrimEnd('.')) + "</Error></Response></" + answer + ">";
            }
        }

        string Confirm(XmlElement req)
        {
            XmlElement sh = E(req, "Shipment");
            Shipment s = new Shipment();
            s.Shipper = T(sh, "Shipper/ShipperNumber");
            if (s.Shipper == "") throw new Refusal("120100", "Missing or invalid shipper number");
            s.From = ReadParty(E(sh, "ShipFrom"), "CompanyName");
            if (s.From.Line1 == "" && s.From.Zip == "") s.From = ReadParty(E(sh, "Shipper"), "Name");
            s.To = ReadParty(E(sh, "ShipTo"), "CompanyName");
            CheckAddress(s.From, "ship from", "1202");
            CheckAddress(s.To, "ship to", "1201");
            if (T(sh, "PaymentInformation/Prepaid/BillShipper/AccountNumber") == "" && T(sh, "PaymentInformation/FreightCollect/BillReceiver/AccountNumber") == "" && T(sh, "PaymentInformation/BillThirdParty/BillThirdPartyShipper/AccountNumber") == "") throw new Refusal("120412", "A shipper, receiver or third party account must be billed.");
            s.Service = Offer(T(sh, "Service/Code"), s.From, s.To, "121210");
            s.LabelCode = T(req, "LabelSpecification/LabelPrintMethod/Code");
            if (s.LabelCode != "GIF" && s.LabelCode != "EPL" && s.LabelCode != "ZPL") throw new Refusal("120416", "Label print method " + s.LabelCode + " is not offered.");
            s.Options = ShipmentOptions(E(sh, "ShipmentServiceOptions"));
            XmlElement forms = E(sh, "ShipmentServiceOptions/InternationalForms");
            if (forms != null)
            {
                s.Forms = true;
                foreach (XmlElement p in All(forms, "Product"))
                {
                    s.Products.Add(T(p, "Description") + "  x" + T(p, "Unit/Number") + " @ " + T(p, "Unit/Value") + "  origin " + T(p, "OriginCountryCode"));
                }
            }
            s.Negotiated = E(sh, "RateInformation/NegotiatedRatesIndicator") != null;
            int zone = Zone(s.From, s.To);
            foreach (XmlElement p in All(sh, "Package"))
            {
                Parcel parcel = ReadParcel(p, s.Service, zone, "120802");
                parcel.Reference = T(p, "ReferenceNumber/Value");
                parcel.ReferenceCode = T(p, "ReferenceNumber/Code");
                s.Parcels.Add(parcel);
            }
            if (s.Parcels.Count == 0) throw new Refusal("120801", "The shipment has no package.");
            s.Unit = T(sh, "Package/PackageWeight/UnitOfMeasurement/Code");
            foreach (Parcel parcel in s.Parcels) parcel.Tracking = TrackingNumber(s.Shipper, s.Service, ++serial);
            s.Id = s.Parcels[0].Tracking;
            string digest = Convert.ToBase64String(Encoding.UTF8.GetBytes("digest " + s.Id + " " + serial));
            pending[digest] = s;
            return Charges(s) + X("ShipmentIdentificationNumber", s.Id) + X("ShipmentDigest", digest);
        }

        string Accept(XmlElement req)
        {
            string digest = T(req, "ShipmentDigest");
            Shipment s;
            if (!pending.TryGetValue(digest, out s)) throw new Refusal("120604", "The shipment digest is unknown or was accepted already.");
            pending.Remove(digest);
            s.Booked = DateTime.Now;
            booked[s.Id] = s;
            StringBuilder r = new StringBuilder("<ShipmentResults>" + Charges(s) + X("ShipmentIdentificationNumber", s.Id));
            foreach (Parcel p in s.Parcels)
            {
                string service = Service(s.Service)[1].ToString();
                string weight = p.Weight.ToString(Inv) + " " + s.Unit;
                byte[] label;
                // The GIF label carries only a bar pattern drawn from the tracking characters, and
                // the EPL and ZPL labels print text lines with no barcode at all. Neither can be
                // scanned, unlike the carrier's labels, which carry real barcodes.
                if (s.LabelCode == "GIF") label = Images.Label(service, p.Tracking, s.From.Lines(), s.To.Lines(), weight, p.Reference);
                else label = Encoding.ASCII.GetBytes(PrinterLabel(s.LabelCode, service, p.Tracking, s.From.Lines(), s.To.Lines(), weight));
                string html = "<html><body><img src=\"label" + p.Tracking + ".gif\" alt=\"" + SecurityElement.Escape(service + " " + p.Tracking) + "\"/></body></html>";
                r.Append("<PackageResults>" + X("TrackingNumber", p.Tracking) + Money("ServiceOptionsCharges", p.Options));
                r.Append("<LabelImage><LabelImageFormat><Code>" + s.LabelCode + "</Code></LabelImageFormat>" + X("GraphicImage", Convert.ToBase64String(label)));
                r.Append(X("HTMLImage", Convert.ToBase64String(Encoding.UTF8.GetBytes(html))) + "</LabelImage></PackageResults>");
            }
            if (s.Forms)
            {
                List<string> lines = new List<string> { "Shipment " + s.Id, "Exporter:" };
                lines.AddRange(s.From.Lines());
                lines.Add("Consignee:");
                lines.AddRange(s.To.Lines());
                lines.Add("Products:");
                lines.AddRange(s.Products);
                r.Append("<Form><Code>01</Code><Description>International forms</Description><Image><ImageFormat><Code>GIF</Code></ImageFormat>" + X("GraphicImage", Convert.ToBase64String(Images.Page("COMMERCIAL INVOICE", lines.ToArray()))) + "</Image></Form>");
            }
            return r.Append("</ShipmentResults>").ToString();
        }

        string Void(XmlElement req)
        {
            string id = T(req, "ShipmentIdentificationNumber");
            if (id == "") id = T(req, "ExpandedVoidShipment/ShipmentIdentificationNumber");
            string tracking = T(req, "ExpandedVoidShipment/TrackingNumber");
            Shipment s;
            if (!booked.TryGetValue(id, out s)) throw new Refusal("190117", "No shipment found with identification number " + id + ".");
            List<Parcel> open = s.Parcels.Where(p => !p.Voided).ToList();
            if (open.Count == 0) throw new Refusal("190102", "Shipment " + id + " has been voided already.");
            if (tracking == "")
            {
                foreach (Parcel p in open) { p.Voided = true; p.VoidedAt = DateTime.Now; }
                return "<Status><StatusType><Code>1</Code><Description>Success</Description></StatusType><StatusCode><Code>1</Code><Description>Success</Description></StatusCode></Status>";
            }
            Parcel parcel = open.FirstOrDefault(p => p.Tracking == tracking);
            if (parcel == null) throw new Refusal("190118", "Package " + tracking + " is not an open package of shipment " + id + ".");
            parcel.Voided = true;
            parcel.VoidedAt = DateTime.Now;
            string state = open.Count == 1 ? "Success" : "Partially Voided";
            return "<Status><StatusType><Code>1</Code><Description>Success</Description></StatusType><StatusCode><Code>1</Code><Description>" + state + "</Description></StatusCode></Status>"
                + "<PackageLevelResults>" + X("TrackingNumber", tracking) + "<StatusCode><Code>1</Code><Description>Voided</Description></StatusCode></PackageLevelResults>";
        }

        string Rate(XmlElement req)
        {
            XmlElement sh = E(req, "Shipment");
            Party from = ReadParty(E(sh, "ShipFrom"), "CompanyName");
            if (from.Zip == "") from = ReadParty(E(sh, "Shipper"), "Name");
            Party to = ReadParty(E(sh, "ShipTo"), "CompanyName");
            if (to.Zip == "" && to.Country == "US") throw new Refusal("111285", "The postal code of the destination is missing or invalid.");
            bool shop = T(req, "Request/RequestOption").Equals("Shop", StringComparison.OrdinalIgnoreCase);
            List<string> codes = shop ? Route(from, to).ToList() : new List<string> { Offer(T(sh, "Service/Code"), from, to, "111210") };
            decimal options = ShipmentOptions(E(sh, "ShipmentServiceOptions"));
            bool negotiated = E(sh, "RateInformation/NegotiatedRatesIndicator") != null && T(sh, "Shipper/ShipperNumber") != "";
            string unit = T(sh, "Package/PackageWeight/UnitOfMeasurement/Code");
            int zone = Zone(from, to);
            StringBuilder r = new StringBuilder();
            foreach (string code in codes)
            {
                Shipment s = new Shipment { Service = code, Options = options, Negotiated = negotiated, Unit = unit };
                foreach (XmlElement p in All(sh, "Package")) s.Parcels.Add(ReadParcel(p, code, zone, "111035"));
                if (s.Parcels.Count == 0) throw new Refusal("111030", "The shipment has no package.");
                object[] service = Service(code);
                r.Append("<RatedShipment><Service><Code>" + code + "</Code></Service>" + Charges(s));
                r.Append(X("GuaranteedDaysToDelivery", (bool)service[5] ? Days(service, zone).ToString(Inv) : ""));
                r.Append(X("ScheduledDeliveryTime", (bool)service[5] ? Clock((string)service[6]) : ""));
                foreach (Parcel p in s.Parcels)
                {
                    r.Append("<RatedPackage>" + Money("TransportationCharges", p.Transport) + Money("ServiceOptionsCharges", p.Options) + Money("TotalCharges", p.Transport + p.Options));
                    r.Append(X("Weight", p.Weight.ToString(Inv)) + "<BillingWeight><UnitOfMeasurement><Code>" + unit + "</Code></UnitOfMeasurement>" + X("Weight", p.Billing.ToString(Inv)) + "</BillingWeight></RatedPackage>");
                }
                r.Append("</RatedShipment>");
            }
            return r.ToString();
        }

        string Transit(XmlElement req)
        {
            Party from = ReadArtifact(E(req, "TransitFrom/AddressArtifactFormat"));
            Party to = ReadArtifact(E(req, "TransitTo/AddressArtifactFormat"));
            foreach (Party p in new[] { from, to })
            {
                if (p.Country == "") throw new Refusal("270003", "The country code is missing.");
                if (p.Country == "US" && !Digits(p.Zip, 5)) throw new Refusal("270011", "The postal code " + p.Zip + " is missing or invalid.");
            }
            DateTime pickup;
            if (!DateTime.TryParseExact(T(req, "PickupDate"), "yyyyMMdd", Inv, DateTimeStyles.None, out pickup)) throw new Refusal("270010", "The pickup date is missing or invalid.");
            int zone = Zone(from, to);
            StringBuilder r = new StringBuilder("<TransitResponse>" + X("PickupDate", pickup.ToString("yyyyMMdd", Inv)));
            r.Append("<TransitFrom>" + Artifact(from) + "</TransitFrom><TransitTo>" + Artifact(to) + "</TransitTo>");
            r.Append("<ShipmentWeight><UnitOfMeasurement><Code>" + T(req, "ShipmentWeight/UnitOfMeasurement/Code") + "</Code></UnitOfMeasurement>" + X("Weight", T(req, "ShipmentWeight/Weight")) + "</ShipmentWeight>");
            if (E(req, "MaximumListSize") != null) r.Append(X("MaximumListSize", T(req, "MaximumListSize")));
            if (from.Country != to.Country) r.Append(X("AutoDutyCode", E(req, "DocumentsOnlyIndicator") != null ? "02" : "01"));
            r.Append(X("Disclaimer", "Arrival estimates from " + from.Zip + " to " + to.Zip + " (zone " + zone + "), counting business days from the pickup date."));
            foreach (string code in Route(from, to))
            {
                object[] service = Service(code);
                int days = Days(service, zone);
                DateTime arrival = pickup;
                // Only Saturdays and Sundays are skipped when counting transit days, and
                // HolidayCount and DelayCount are always 0. The carrier's time-in-transit service
                // also counts holidays. For example, a pickup on a Friday with 2 business days
                // arrives on Tuesday: TotalTransitDays is 4 and RestDays is 2.
                for (int d = 0; d < days; ) { arrival = arrival.AddDays(1); if (arrival.DayOfWeek != DayOfWeek.Saturday && arrival.DayOfWeek != DayOfWeek.Sunday) d++; }
                int total = (int)(arrival - pickup).TotalDays;
                r.Append("<ServiceSummary><Service>" + X("Code", (string)service[7]) + X("Description", (string)service[1]) + "</Service>");
                r.Append("<Guaranteed><Code>" + ((bool)service[5] ? "Y" : "N") + "</Code></Guaranteed><EstimatedArrival>");
                r.Append(X("BusinessTransitDays", days.ToString(Inv)) + X("Time", (string)service[6] + "00") + X("PickupDate", pickup.ToString("yyyyMMdd", Inv)) + X("PickupTime", "170000"));
                r.Append(X("HolidayCount", "0") + X("DelayCount", "0") + X("Date", arrival.ToString("yyyyMMdd", Inv)) + X("DayOfWeek", arrival.ToString("ddd", Inv).ToUpperInvariant()));
                r.Append(X("TotalTransitDays", total.ToString(Inv)) + X("CustomerCenterCutoff", "180000") + X("RestDays", (total - days).ToString(Inv)) + "</EstimatedArrival></ServiceSummary>");
            }
            return r.Append("</TransitResponse>").ToString();
        }

        string Track(XmlElement req)
        {
            string tracking = T(req, "TrackingNumber"), id = T(req, "ShipmentIdentificationNumber");
            string reference = T(req, "ReferenceNumber/Value"), bookmark = T(req, "CandidateBookmark");
            string shipper = T(req, "ShipperNumber"), destination = T(req, "DestinationPostalCode");
            if (tracking == "" && id == "" && reference == "" && bookmark == "") throw new Refusal("150022", "A tracking number, shipment number, reference or bookmark is required.");
            StringBuilder r = new StringBuilder();
            // Tracking finds only shipments booked by this process. Each package shows just two
            // kinds of activity: billing information received at the shipment's Booked time, and a
            // void entry once the package is voided. There are no pickup, transit or delivery
            // scans as the carrier reports them. ScheduledDeliveryDate is worked out again from
            // the booking date on every request.
            foreach (Shipment s in booked.Values)
            {
                if (id != "" && s.Id != id || bookmark != "" && s.Id != bookmark) continue;
                if (shipper != "" && s.Shipper != shipper || destination != "" && s.To.Zip != destination) continue;
                List<Parcel> parcels = s.Parcels.Where(p => (tracking == "" || p.Tracking == tracking) && (reference == "" || p.Reference == reference)).ToList();
                if (parcels.Count == 0) continue;
                object[] service = Service(s.Service);
                r.Append("<Shipment><Shipper>" + X("ShipperNumber", s.Shipper) + Address(s.From) + "</Shipper><ShipTo>" + Address(s.To) + "</ShipTo>");
                r.Append("<ShipmentWeight><UnitOfMeasurement><Code>" + s.Unit + "</Code></UnitOfMeasurement>" + X("Weight", s.Parcels.Sum(p => p.Weight).ToString(Inv)) + "</ShipmentWeight>");
                r.Append("<Service>" + X("Code", s.Service) + X("Description", (string)service[1]) + "</Service>");
                if (s.Parcels[0].Reference != "") r.Append("<ReferenceNumber>" + X("Code", s.Parcels[0].ReferenceCode) + X("Value", s.Parcels[0].Reference) + "</ReferenceNumber>");
                r.Append(X("ShipmentIdentificationNumber", s.Id) + X("PickupDate", s.Booked.ToString("yyyyMMdd", Inv)));
                DateTime due = s.Booked.Date;
                for (int d = 0; d < Days(service, Zone(s.From, s.To)); ) { due = due.AddDays(1); if (due.DayOfWeek != DayOfWeek.Saturday && due.DayOfWeek != DayOfWeek.Sunday) d++; }
                r.Append(X("ScheduledDeliveryDate", due.ToString("yyyyMMdd", Inv)) + X("ScheduledDeliveryTime", (string)service[6]) + X("CandidateBookmark", s.Id));
                foreach (Parcel p in parcels)
                {
                    r.Append("<Package>" + X("TrackingNumber", p.Tracking));
                    if (p.Voided) r.Append("<Message><Code>03</Code>" + X("Description", "Voided by the shipper on " + p.VoidedAt.ToString("yyyy-MM-dd HH:mm", Inv) + ".") + "</Message>");
                    if (p.Voided) r.Append(Activity(s.From, "X", "SHIPMENT VOIDED BY THE SHIPPER", p.VoidedAt));
                    r.Append(Activity(s.From, "M", "BILLING INFORMATION RECEIVED", s.Booked));
                    r.Append("<PackageWeight><UnitOfMeasurement><Code>" + s.Unit + "</Code></UnitOfMeasurement>" + X("Weight", p.Weight.ToString(Inv)) + "</PackageWeight>");
                    if (p.Reference != "") r.Append("<ReferenceNumber>" + X("Code", p.ReferenceCode) + X("Value", p.Reference) + "</ReferenceNumber>");
                    r.Append("</Package>");
                }
                r.Append("</Shipment>");
            }
            if (r.Length == 0) throw new Refusal("151018", "No shipment booked here matches " + (tracking + id + reference + bookmark) + ".");
            return r.ToString();
        }

        string Validate(XmlElement req, string kind)
        {
            string action = T(req, "Request/RequestAction");
            if (action != kind) throw new Refusal("10002", "RequestAction " + action + " is not served at " + kind + ".");
            if (kind == "AV")
            {
                // Street-level validation only checks that city, state and ZIP have the right
                // shape, with no lookup in postal data. Any city with a two-letter state and a
                // five-digit ZIP gets a rank-1 result with quality 1.0 here. The carrier checks
                // the address itself.
                Party a = new Party { City = Words(T(req, "Address/City")), State = T(req, "Address/StateProvinceCode").ToUpperInvariant(), Zip = T(req, "Address/PostalCode") };
                // An address the stand-in cannot confirm gets no result (the caller's "not validated").
                if (a.City == "" || a.State.Length != 2 || !Digits(a.Zip, 5)) return "";
                return "<AddressValidationResult><Rank>1</Rank><Quality>1.0</Quality><Address>" + X("City", a.City) + X("StateProvinceCode", a.State) + "</Address>" + X("PostalCodeLowEnd", a.Zip) + X("PostalCodeHighEnd", a.Zip) + "</AddressValidationResult>";
            }
            XmlElement key = E(req, "AddressKeyFormat");
            List<string> lines = All(key, "AddressLine").Select(l => Street(l.InnerText)).Where(l => l.Length > 0).ToList();
            string city = Words(T(key, "PoliticalDivision2")), state = T(key, "PoliticalDivision1").ToUpperInvariant();
            string zip = T(key, "PostcodePrimaryLow"), country = T(key, "CountryCode").ToUpperInvariant();
            if (zip == "") zip = T(key, "PostalCodePrimaryLow");
            string number = lines.Count > 0 ? new string(lines[0].TakeWhile(char.IsDigit).ToArray()) : "";
            // The candidate always counts as valid once it has a leading house number, a city, a
            // two-letter state and a five-digit ZIP. No postal database is consulted, unlike the
            // carrier's street-level validation, which can answer with several candidates or an
            // ambiguous indicator.
            if (number == "" || city == "" || state.Length != 2 || !Digits(zip, 5)) return "<NoCandidatesIndicator/>";
            // Commercial or residential is decided only by whether a line contains an STE or FL
            // token, which Street produces from SUITE or FLOOR. The carrier classifies from its
            // own address data.
            bool business = lines.Any(l => l.Contains(" STE ") || l.StartsWith("STE ") || l.Contains(" FL ") || l.StartsWith("FL "));
            string classification = "<AddressClassification><Code>" + (business ? "1" : "2") + "</Code><Description>" + (business ? "Commercial" : "Residential") + "</Description></AddressClassification>";
            StringBuilder r = new StringBuilder("<ValidAddressIndicator/>" + classification + "<AddressKeyFormat>" + classification);
            foreach (string line in lines) r.Append(X("AddressLine", line));
            r.Append(X("PoliticalDivision2", city) + X("PoliticalDivision1", state) + X("PostcodePrimaryLow", zip));
            // The ZIP+4 extension is made up from the last four digits of the house number, not
            // looked up. For example, house number 12345 gives 2345, and 7 gives 0007.
            r.Append(X("PostcodeExtendedLow", (int.Parse(number.Length > 4 ? number.Substring(number.Length - 4) : number, Inv) % 10000).ToString("0000", Inv)));
            return r.Append(X("CountryCode", country == "" ? "US" : country) + "</AddressKeyFormat>").ToString();
        }

        // ---------------------------------------------------------------- freight (SOAP)

        string Freight(string kind, string body)
        {
            string prefix = kind == "FreightShip" ? "freightShip" : "freightRate";
            try
            {
                XmlDocument doc = new XmlDocument();
                try { doc.LoadXml(body); }
                catch (XmlException ex) { throw new Refusal("9360001", "The request is not well-formed XML: " + ex.Message); }
                XmlElement envelope = doc.DocumentElement;
                XmlElement security = E(envelope, "Header/UPSSecurity");
                // Any non-empty username, password and license number are accepted, just as for
                // the XML services. Unlike the carrier, nothing is checked against accounts.
                if (T(security, "UsernameToken/Username") == "" || T(security, "UsernameToken/Password") == "") throw new Refusal("250002", "Invalid Authentication Information.");
                if (T(security, "ServiceAccessToken/AccessLicenseNumber") == "") throw new Refusal("250003", "Invalid Access License number");
                XmlElement req = E(envelope, "Body/" + kind + "Request");
                if (req == null) throw new Refusal("9360002", "A " + kind + "Request is expected at " + kind + ".");
                XmlElement sh = kind == "FreightShip" ? E(req, "Shipment") : req;
                Party from = ReadParty(E(sh, "ShipFrom"), "Name"), to = ReadParty(E(sh, "ShipTo"), "Name");
                if (!Digits(from.Zip, 5)) throw new Refusal("9360531", "The shipper's postal code " + from.Zip + " is missing or invalid.");
                if (!Digits(to.Zip, 5)) throw new Refusal("9360532", "The consignee's postal code " + to.Zip + " is missing or invalid.");
                string service = T(sh, "Service/Code");
                if (service != "308" && service != "309") throw new Refusal("9360530", "Service " + service + " is not a freight service.");
                if (kind == "FreightShip" && T(sh, "ShipperNumber") == "") throw new Refusal("9360540", "The shipper number is required.");
                List<XmlElement> commodities = All(sh, "Commodity").ToList();
                if (commodities.Count == 0) throw new Refusal("9360550", "At least one commodity is required.");
                // Charges per hundredweight follow the freight class and the distance; a 70% discount,
                // then 24% fuel, and the accessorials asked for.
                decimal zoneFactor = 1m + 0.15m * (Zone(from, to) - 2), gross = 0m, weight = 0m;
                StringBuilder alerts = new StringBuilder();
                for (int i = 0; i < commodities.Count; i++)
                {
                    XmlElement c = commodities[i];
                    decimal w = Number(T(c, "Weight/Value"), "9360560", "Commodity " + (i + 1) + " has no weight.");
                    decimal cls = Number(T(c, "FreightClass"), "9360561", "Commodity " + (i + 1) + " has no freight class.");
                    weight += w;
                    gross += Math.Ceiling(w) / 100m * 18m * cls / 100m * zoneFactor;
                    if (T(c, "NMFCCommodity/PrimeCode") == "" && T(c, "NMFCCommodityCode") == "")
                    {
                        alerts.Append("<common:Alert><common:Code>9369055</common:Code>" + X("common:Description", "Commodity " + (i + 1) + " has no NMFC code; rated by its class " + cls.ToString(Inv) + ".") + "</common:Alert>");
                    }
                }
                gross = Math.Max(Math.Round(gross, 2), 150m);
                decimal discount = Math.Round(gross * 0.70m, 2), net = gross - discount, fuel = Math.Round(net * 0.24m, 2);
                List<KeyValuePair<string, decimal>> rates = new List<KeyValuePair<string, decimal>> {
                    new KeyValuePair<string, decimal>("LND_GROSS", gross), new KeyValuePair<string, decimal>("DSCNT", discount),
                    new KeyValuePair<string, decimal>("AFTR_DSCNT", net), new KeyValuePair<string, decimal>("2", fuel) };
                if (E(sh, "ShipmentServiceOptions/PickupOptions/LiftGateRequiredIndicator") != null || E(sh, "ShipmentServiceOptions/DeliveryOptions/LiftGateRequiredIndicator") != null)
                {
                    rates.Add(new KeyValuePair<string, decimal>("LIFTGATE", 75m));
                }
                if (E(sh, "ShipmentServiceOptions/DeliveryOptions/ResidentialDeliveryIndicator") != null) rates.Add(new KeyValuePair<string, decimal>("RESI_PU_DEL", 95m));
                if (service == "309") rates.Add(new KeyValuePair<string, decimal>("L_UPGF_016", Math.Round(net * 0.25m, 2)));
                // The total leaves out the gross and discount lines because net already holds
                // gross minus discount. It adds net, fuel and any liftgate, residential or 309
                // charge.
                decimal total = rates.Where(r => r.Key != "LND_GROSS" && r.Key != "DSCNT").Sum(r => r.Value);
                string unit = T(sh, "Commodity/Weight/UnitOfMeasurement/Code");
                string billable = Math.Ceiling(weight).ToString(Inv);
                StringBuilder r2 = new StringBuilder();
                foreach (KeyValuePair<string, decimal> rate in rates)
                {
                    r2.Append("<" + prefix + ":Rate><" + prefix + ":Type>" + X(prefix + ":Code", rate.Key) + "</" + prefix + ":Type><" + prefix + ":Factor>" + X(prefix + ":Value", rate.Value.ToString("0.00", Inv)) + "</" + prefix + ":Factor></" + prefix + ":Rate>");
                }
                r2.Append("<" + prefix + ":TotalShipmentCharge>" + X(prefix + ":CurrencyCode", "USD") + X(prefix + ":MonetaryValue", total.ToString("0.00", Inv)) + "</" + prefix + ":TotalShipmentCharge>");
                r2.Append("<" + prefix + ":BillableShipmentWeight><" + prefix + ":UnitOfMeasurement>" + X(prefix + ":Code", unit) + "</" + prefix + ":UnitOfMeasurement>" + X(prefix + ":Value", billable) + "</" + prefix + ":BillableShipmentWeight>");
                r2.Append("<" + prefix + ":DimensionalWeight><" + prefix + ":UnitOfMeasurement>" + X(prefix + ":Code", unit) + "</" + prefix + ":UnitOfMeasurement>" + X(prefix + ":Value", billable) + "</" + prefix + ":DimensionalWeight>");
                string content = r2.ToString();
                if (kind == "FreightShip")
                {
                    int number = ++serial;
                    // The BOL and shipment numbers come from the shared serial counter, so
                    // confirming a parcel shipment also moves them on. They are not numbers issued
                    // by the carrier. The pickup confirmation number is just WBU followed by the
                    // BOL.
                    string bol = (40000000 + number * 7).ToString(Inv), shipment = "6" + (10000000 + number * 13).ToString(Inv);
                    List<string> lines = new List<string> { "BOL " + bol + "   Shipment " + shipment, "Shipper:" };
                    lines.AddRange(from.Lines());
                    lines.Add("Consignee:");
                    lines.AddRange(to.Lines());
                    lines.Add("Commodities:");
                    foreach (XmlElement c in commodities) lines.Add(T(c, "Description") + "  " + T(c, "NumberOfPieces") + " pcs  " + T(c, "Weight/Value") + " " + unit + "  class " + T(c, "FreightClass"));
                    lines.Add("Total charge: " + total.ToString("0.00", Inv) + " USD");
                    StringBuilder documents = new StringBuilder();
                    foreach (XmlElement image in All(E(sh, "Documents"), "Image"))
                    {
                        string code = T(image, "Type/Code");
                        documents.Append("<Image><Type>" + X("Code", code) + "</Type><Format><Code>01</Code></Format>" + X("GraphicImage", Convert.ToBase64String(Images.Page(code == "30" ? "FREIGHT LABEL" : "BILL OF LADING", lines.ToArray()))) + "</Image>");
                    }
                    if (E(sh, "Documents/PackingList") != null)
                    {
                        documents.Append("<Forms><Type><Code>02</Code></Type>" + X("GraphicImage", Convert.ToBase64String(Images.Page("PACKING LIST", lines.ToArray()))) + "</Forms>");
                    }
                    content = "<" + prefix + ":ShipmentResults>" + X(prefix + ":ShipmentNumber", shipment) + X(prefix + ":BOLID", bol)
                        + (E(sh, "PickupRequest") != null ? X(prefix + ":PickupRequestConfirmationNumber", "WBU" + bol) : "")
                        + content + (documents.Length > 0 ? "<" + prefix + ":Documents>" + documents + "</" + prefix + ":Documents>" : "") + "</" + prefix + ":ShipmentResults>";
                }
                return "<soapenv:Envelope xmlns:soapenv=\"http://schemas.xmlsoap.org/soap/envelope/\"><soapenv:Header/><soapenv:Body><" + prefix + ":" + kind + "Response xmlns:" + prefix + "=\"http://www.ups.com/XMLSchema/XOLTWS/" + kind + "/v1.0\" xmlns:common=\"http://www.ups.com/XMLSchema/XOLTWS/Common/v1.0\">"
                    + "<common:Response><common:ResponseStatus><common:Code>1</common:Code><common:Description>Success</common:Description></common:ResponseStatus>" + alerts + "</common:Response>"
                    + content + "</" + prefix + ":" + kind + "Response></soapenv:Body></soapenv:Envelope>";
            }
            catch (Refusal r)
            {
                return "<soapenv:Envelope xmlns:soapenv=\"http://schemas.xmlsoap.org/soap/envelope/\"><soapenv:Header/><soapenv:Body><soapenv:Fault><faultcode>Client</faultcode><faultstring>An exception has been raised as a result of client data.</faultstring>"
                    + "<detail><err:Errors xmlns:err=\"http://www.ups.com/XMLSchema/XOLTWS/Error/v1.1\"><err:ErrorDetail><Severity>Hard</Severity><err:PrimaryErrorCode><err:Code>" + r.Code + "</err:Code>" + X("err:Description", r.Message)
                    + "</err:PrimaryErrorCode></err:ErrorDetail></err:Errors></detail></soapenv:Fault></soapenv:Body></soapenv:Envelope>";
            }
        }

        // ---------------------------------------------------------------- shared rules

        static object[] Service(string code)
        {
            return Services.FirstOrDefault(s => (string)s[0] == code);
        }

        /// <summary>
        /// The services offered between two countries: the domestic ones within the US, the
        /// international ones across a border (Standard only to Canada and Mexico).
        /// </summary>
        static IEnumerable<string> Route(Party from, Party to)
        {
            bool abroad = from.Country != to.Country;
            bool neighbour = abroad && (to.Country == "CA" || to.Country == "MX" || from.Country == "CA" || from.Country == "MX");
            return Services.Where(s => (bool)s[8] == abroad && ((string)s[0] != "11" || neighbour)).Select(s => (string)s[0]);
        }

        static string Offer(string code, Party from, Party to, string errorCode)
        {
            if (!Route(from, to).Contains(code)) throw new Refusal(errorCode, "The requested service " + code + " is unavailable between " + from.Country + " " + from.Zip + " and " + to.Country + " " + to.Zip + ".");
            return code;
        }

        /// <summary>
        /// Zone 2 to 8 from the distance between the first three digits of the postal codes; 9
        /// across a border.
        /// </summary>
        static int Zone(Party from, Party to)
        {
            // Zones come from how far apart the first three ZIP digits are: 2 plus one per 100,
            // capped at 8. For example, 100 to 945 gives 2 + min(6, 845 / 100) = 2 + 6 = 8, and
            // 300 to 350 gives 2. Every international pair gets 9, and an unparsable prefix gets
            // 8. The carrier instead reads zones from origin-specific zone charts.
            if (from.Country != to.Country) return 9;
            int a, b;
            if (!int.TryParse(new string(from.Zip.Take(3).ToArray()), out a) || !int.TryParse(new string(to.Zip.Take(3).ToArray()), out b)) return 8;
            return 2 + Math.Min(6, Math.Abs(a - b) / 100);
        }

        static int Days(object[] service, int zone)
        {
            int days = (int)service[4];
            return days > 0 ? days : Math.Max(1, zone - 1);
        }

        Parcel ReadParcel(XmlElement p, string code, int zone, string errorCode)
        {
            object[] service = Service(code);
            decimal weight;
            if (!decimal.TryParse(T(p, "PackageWeight/Weight"), NumberStyles.Number, Inv, out weight) || weight <= 0) throw new Refusal(errorCode, "The package weight is missing or invalid.");
            decimal length, width, height;
            decimal.TryParse(T(p, "Dimensions/Length"), NumberStyles.Number, Inv, out length);
            decimal.TryParse(T(p, "Dimensions/Width"), NumberStyles.Number, Inv, out width);
            decimal.TryParse(T(p, "Dimensions/Height"), NumberStyles.Number, Inv, out height);
            // Billing weight: whole pounds, or the dimensional weight (volume / 139) when larger.
            int billing = (int)Math.Max(Math.Ceiling(weight), Math.Ceiling(length * width * height / 139m));
            // Transportation is the service's base charge plus its per-pound charge for each
            // billing pound beyond the first, raised 8% per zone above 2. For example, Ground at 3
            // billing pounds in zone 4 gives (8 + 0.60 × 2) × 1.16 = 10.672, rounded to 10.67.
            // This fixed table replaces the carrier's published and account rates.
            decimal transport = Math.Round(((decimal)service[2] + (decimal)service[3] * (billing - 1)) * (1m + 0.08m * (zone - 2)), 2);
            decimal options = 0m;
            // Each option adds a fixed amount here. Insurance adds 0.90 for each started 100 above
            // the first 100 of declared value, so a value of 250 adds 2 × 0.90 = 1.80.
            if (E(p, "PackageServiceOptions/COD") != null) options += 12.50m;
            if (E(p, "PackageServiceOptions/DeliveryConfirmation") != null) options += 3.20m;
            decimal insured;
            if (decimal.TryParse(T(p, "PackageServiceOptions/InsuredValue/MonetaryValue"), NumberStyles.Number, Inv, out insured) && insured > 100m) options += Math.Ceiling((insured - 100m) / 100m) * 0.90m;
            if (E(p, "AdditionalHandling") != null) options += 9.50m;
            return new Parcel { Weight = weight, Billing = billing, Transport = transport, Options = options };
        }

        static decimal ShipmentOptions(XmlElement options)
        {
            decimal charge = 0m;
            if (E(options, "SaturdayDelivery") != null) charge += 16m;
            if (E(options, "SaturdayPickup") != null) charge += 10m;
            if (E(options, "COD") != null) charge += 12.50m;
            return charge;
        }

        static string Charges(Shipment s)
        {
            decimal transport = s.Parcels.Sum(p => p.Transport), options = s.Options + s.Parcels.Sum(p => p.Options);
            string r = Money("TransportationCharges", transport) + Money("ServiceOptionsCharges", options) + Money("TotalCharges", transport + options);
            // A booking groups them as the shipment's charges; a rated shipment carries them as they are.
            if (s.Id != null) r = "<ShipmentCharges>" + r + "</ShipmentCharges>";
            // Negotiated rates are always a flat 85% of the published total. They do not come from
            // the shipper's account pricing as the carrier's do. They are shown whenever the
            // indicator is present; for Rate, a shipper number is also needed.
            if (s.Negotiated) r += "<NegotiatedRates><NetSummaryCharges>" + Money("GrandTotal", Math.Round((transport + options) * 0.85m, 2)) + "</NetSummaryCharges></NegotiatedRates>";
            return r + "<BillingWeight><UnitOfMeasurement><Code>" + s.Unit + "</Code></UnitOfMeasurement>" + X("Weight", s.Parcels.Sum(p => p.Billing).ToString(Inv)) + "</BillingWeight>";
        }

        static string Money(string name, decimal value)
        {
            return "<" + name + "><CurrencyCode>USD</CurrencyCode><MonetaryValue>" + value.ToString("0.00", Inv) + "</MonetaryValue></" + name + ">";
        }

        /// <summary>
        /// 1Z, six characters of the shipper number, the service, seven digits and the check digit
        /// (odd positions once, even positions twice, letters as (letter - 'A' + 2) mod 10).
        /// </summary>
        static string TrackingNumber(string shipper, string service, int number)
        {
            string account = new string((shipper.ToUpperInvariant() + "000000").Where(char.IsLetterOrDigit).Take(6).ToArray());
            string body = account + service + number.ToString("0000000", Inv);
            int sum = 0;
            for (int i = 0; i < body.Length; i++)
            {
                int value = char.IsDigit(body[i]) ? body[i] - '0' : (body[i] - 'A' + 2) % 10;
                sum += i % 2 == 0 ? value : 2 * value;
            }
            return "1Z" + body + ((10 - sum % 10) % 10).ToString(Inv);
        }

        static string PrinterLabel(string code, string service, string tracking, string[] from, string[] to, string weight)
        {
            List<string> lines = new List<string> { service, "FROM:" };
            lines.AddRange(from);
            lines.Add("SHIP TO:");
            lines.AddRange(to);
            lines.Add("WEIGHT " + weight);
            lines.Add("TRACKING # " + tracking);
            StringBuilder r = new StringBuilder(code == "ZPL" ? "^XA\n" : "N\n");
            for (int i = 0; i < lines.Count; i++)
            {
                r.Append(code == "ZPL" ? "^FO40," + (40 + i * 40) + "^A0N,30,30^FD" + lines[i] + "^FS\n" : "A40," + (40 + i * 40) + ",0,3,1,1,N,\"" + lines[i].Replace("\"", "'") + "\"\n");
            }
            return r.Append(code == "ZPL" ? "^XZ\n" : "P1\n").ToString();
        }

        static string Activity(Party at, string type, string description, DateTime when)
        {
            return "<Activity><ActivityLocation><Address>" + X("City", at.City) + X("StateProvinceCode", at.State) + X("PostalCode", at.Zip) + X("CountryCode", at.Country) + "</Address>" + X("Description", "Origin") + "</ActivityLocation>"
                + "<Status><StatusType>" + X("Code", type) + X("Description", description) + "</StatusType><StatusCode><Code>" + (type == "X" ? "VD" : "MP") + "</Code></StatusCode></Status>"
                + X("Date", when.ToString("yyyyMMdd", Inv)) + X("Time", when.ToString("HHmmss", Inv)) + "</Activity>";
        }

        static Party ReadParty(XmlElement e, string nameElement)
        {
            Party p = new Party();
            if (e == null) return p;
            p.Name = T(e, nameElement);
            if (p.Name == "") p.Name = T(e, "AttentionName");
            List<XmlElement> lines = All(E(e, "Address"), "AddressLine").ToList();
            p.Line1 = lines.Count > 0 ? lines[0].InnerText.Trim() : T(e, "Address/AddressLine1");
            p.Line2 = lines.Count > 1 ? lines[1].InnerText.Trim() : T(e, "Address/AddressLine2");
            p.City = T(e, "Address/City");
            p.State = T(e, "Address/StateProvinceCode");
            p.Zip = T(e, "Address/PostalCode");
            p.Country = T(e, "Address/CountryCode").ToUpperInvariant();
            return p;
        }

        static Party ReadArtifact(XmlElement e)
        {
            return new Party { City = Words(T(e, "PoliticalDivision2")), State = T(e, "PoliticalDivision1").ToUpperInvariant(), Zip = T(e, "PostcodePrimaryLow"), Country = T(e, "CountryCode").ToUpperInvariant() };
        }

        static string Artifact(Party p)
        {
            string country = p.Country == "US" ? "UNITED STATES" : p.Country == "CA" ? "CANADA" : p.Country == "MX" ? "MEXICO" : p.Country;
            return "<AddressArtifactFormat>" + X("PoliticalDivision2", p.City) + X("PoliticalDivision1", p.State) + X("Country", country) + X("CountryCode", p.Country) + X("PostcodePrimaryLow", p.Zip) + "</AddressArtifactFormat>";
        }

        static string Address(Party p)
        {
            return "<Address>" + X("AddressLine1", p.Line1) + X("AddressLine2", p.Line2) + X("City", p.City) + X("StateProvinceCode", p.State) + X("PostalCode", p.Zip) + X("CountryCode", p.Country) + "</Address>";
        }

        static void CheckAddress(Party p, string role, string code)
        {
            if (p.City == "") throw new Refusal(code + "05", "Missing or invalid " + role + " city");
            if (p.Country == "") throw new Refusal(code + "07", "Missing or invalid " + role + " country code");
            if (p.Country == "US" && (!Digits(p.Zip, 5) || p.State.Length != 2)) throw new Refusal(code + "08", "Missing or invalid " + role + " postal code or state for " + p.Zip);
        }

        static bool Digits(string text, int count)
        {
            return text.Length >= count && text.Take(count).All(char.IsDigit);
        }

        static decimal Number(string text, string code, string message)
        {
            decimal value;
            if (!decimal.TryParse(text, NumberStyles.Number, Inv, out value) || value <= 0) throw new Refusal(code, message);
            return value;
        }

        /// <summary>
        /// Upper case, one space between words.
        /// </summary>
        static string Words(string text)
        {
            return string.Join(" ", text.ToUpperInvariant().Split(new[] { ' ', '\t', ',' }, StringSplitOptions.RemoveEmptyEntries));
        }

        static readonly Dictionary<string, string> Abbreviations = new Dictionary<string, string> {
            { "STREET", "ST" }, { "AVENUE", "AVE" }, { "ROAD", "RD" }, { "BOULEVARD", "BLVD" }, { "DRIVE", "DR" }, { "LANE", "LN" },
            { "COURT", "CT" }, { "PLACE", "PL" }, { "SUITE", "STE" }, { "FLOOR", "FL" }, { "NORTH", "N" }, { "SOUTH", "S" }, { "EAST", "E" }, { "WEST", "W" } };

        /// <summary>
        /// A street line in the postal form: upper case, no punctuation, the usual abbreviations.
        /// </summary>
        static string Street(string line)
        {
            return string.Join(" ", Words(line.Replace(".", " ").Replace("#", " ")).Split(' ').Where(w => w.Length > 0).Select(w => Abbreviations.ContainsKey(w) ? Abbreviations[w] : w));
        }

        static string Clock(string hhmm)
        {
            return hhmm.Substring(0, 2) + ":" + hhmm.Substring(2);
        }

        static string X(string name, string value)
        {
            return "<" + name + ">" + SecurityElement.Escape(value ?? "") + "</" + name + ">";
        }

        /// <summary>
        /// The element at a path of local names, null when absent.
        /// </summary>
        static XmlElement E(XmlElement e, string path)
        {
            foreach (string step in path.Split('/'))
            {
                if (e == null) return null;
                e = e.ChildNodes.OfType<XmlElement>().FirstOrDefault(c => c.LocalName == step);
            }
            return e;
        }

        static IEnumerable<XmlElement> All(XmlElement e, string name)
        {
            return e == null ? Enumerable.Empty<XmlElement>() : e.ChildNodes.OfType<XmlElement>().Where(c => c.LocalName == name);
        }

        static string T(XmlElement e, string path)
        {
            XmlElement found = E(e, path);
            return found == null ? "" : found.InnerText.Trim();
        }
    }
}
