// Stands in for the carrier's XML web services that 002_nsoftware's FedEx engines post to
// (core/telronex40gk.cs ab(): a bare request document, no SOAP envelope, POSTed to
// FedExAccount.Server). One URL takes every request kind and the request's root element picks the
// answer: address validation and drop-off locations (Fedexaddress), subscription and CSP user
// registration (Fedexmgr), rates (Fedexrates), shipments (the Ezship FedEx path, telronex40id),
// tracking, signature proof of delivery as letter or fax and e-mail notification (Fedextrack).
// Every answer is computed from the request and from the shipments this process booked; a request
// it cannot satisfy gets the carrier's error notification (HighestSeverity ERROR with the code and
// message), address validation and unknown request kinds a SOAP fault.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Net;
using System.Security;
using System.Text;
using System.Threading;
using System.Xml;

namespace FedEx
{
    public class FedExService : Stubs.HttpStandIn
    {
        class Refusal : Exception
        {
            public readonly int Code;
            public Refusal(int code, string message) : base(message) { Code = code; }
        }

        class Shipment
        {
            public string TrackingNumber, Account, Service, Packaging, Units, Weight, Recipient;
            public XmlElement From, To;
            public DateTime Shipped, Due;
        }

        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        readonly Dictionary<string, Shipment> booked = new Dictionary<string, Shipment>();

        public FedExService(int port) : base(port)
        {
        }

        public string Url { get { return "http://127.0.0.1:" + port + "/web-services"; } }

        protected override void Handle(HttpListenerContext ctx)
        {
            string reply;
            try
            {
                string body = new StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd();
                XmlDocument doc = new XmlDocument();
                doc.LoadXml(body);
                reply = Answer(doc.DocumentElement);
            }
            catch (XmlException ex)
            {
                reply = Fault(400, "Request is not well-formed XML: " + ex.Message);
            }
            byte[] bytes = Encoding.UTF8.GetBytes(reply);
            ctx.Response.ContentType = "text/xml; charset=utf-8";
            ctx.Response.ContentLength64 = bytes.Length;
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }

        string Answer(XmlElement request)
        {
            string kind = request.LocalName;
            string name = kind.Replace("Request", "Reply");
            string ns = request.NamespaceURI;
            try
            {
                // A user credential, or the CSP credential alone when a CSP user registers.
                string credential = Child(request, "WebAuthenticationDetail/UserCredential") != null ? "UserCredential" : "CspCredential";
                // Only checks that a key, a password and an account number are present, so any
                // non-empty values pass; the carrier's service checks the credential against its
                // own records and refuses one it did not issue.
                if (T(request, "WebAuthenticationDetail/" + credential + "/Key") == "" || T(request, "WebAuthenticationDetail/" + credential + "/Password") == "" || T(request, "ClientDetail/AccountNumber") == "")
                {
                    throw new Refusal(1000, "Authentication Failed");
                }
                switch (kind)
                {
                    case "AddressValidationRequest": return ValidateAddress(request);
                    case "FedExLocatorRequest": return Reply(name, ns, Locations(request));
                    case "SubscriptionRequest": return Reply(name, ns, Subscribe(request));
                    case "RegisterWebCspUserRequest": return Reply(name, ns, Register(request));
                    case "RateRequest": return Reply(name, ns, Rates(request));
                    case "ProcessShipmentRequest": return Reply(name, ns, Ship(request));
                    case "TrackRequest": return Reply(name, ns, Track(request));
                    case "SignatureProofOfDeliveryLetterRequest": return Reply(name, ns, Letter(request));
                    case "SignatureProofOfDeliveryFaxRequest": return Reply(name, ns, Fax(request));
                    case "TrackNotificationRequest": return Reply(name, ns, Notify(request));
                    default: return Fault(404, kind + " is not served here.");
                }
            }
            catch (Refusal r)
            {
                if (kind == "AddressValidationRequest") return Fault(r.Code, r.Message);
                return "<" + name + " xmlns=\"" + ns + "\"><HighestSeverity>ERROR</HighestSeverity><Notifications><Severity>ERROR</Severity><Code>" + r.Code + "</Code><Message>" + SecurityElement.Escape(r.Message) + "</Message></Notifications></" + name + ">";
            }
        }

        static string Reply(string name, string ns, string content)
        {
            return "<" + name + " xmlns=\"" + ns + "\"><HighestSeverity>SUCCESS</HighestSeverity><Notifications><Severity>SUCCESS</Severity><Code>0</Code><Message>Request was successfully processed.</Message></Notifications>" + content + "</" + name + ">";
        }

        static string Fault(int code, string reason)
        {
            return "<soapenv:Fault xmlns:soapenv=\"http://schemas.xmlsoap.org/soap/envelope/\"><faultcode>soapenv:Server</faultcode><faultstring>" + SecurityElement.Escape(reason) + "</faultstring><detail><con:fault xmlns:con=\"urn:stand-in:fault\"><con:errorCode>" + code + "</con:errorCode><con:reason>" + SecurityElement.Escape(reason) + "</con:reason></con:fault></detail></soapenv:Fault>";
        }

        #region address validation and locations

        static readonly string[,] Words = { { "STREET", "ST" }, { "AVENUE", "AVE" }, { "ROAD", "RD" }, { "BOULEVARD", "BLVD" }, { "DRIVE", "DR" }, { "LANE", "LN" }, { "COURT", "CT" }, { "PLACE", "PL" }, { "SUITE", "STE" }, { "APARTMENT", "APT" }, { "NORTH", "N" }, { "SOUTH", "S" }, { "EAST", "E" }, { "WEST", "W" } };

        /// <summary>
        /// Upper case, single spaces, no periods or commas, and the usual street words abbreviated.
        /// </summary>
        static string Normal(string text)
        {
            List<string> words = new List<string>(text.ToUpperInvariant().Replace(".", " ").Replace(",", " ").Split(new[] { ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries));
            for (int i = 0; i < words.Count; i++)
            {
                for (int w = 0; w < Words.GetLength(0); w++) if (words[i] == Words[w, 0]) words[i] = Words[w, 1];
            }
            return string.Join(" ", words);
        }

        /// <summary>
        /// One proposal per address: every field normalised, the score 100 less 10 for each field
        /// that had to change, the changes named, residential unless a company is given.
        /// </summary>
        string ValidateAddress(XmlElement request)
        {
            XmlElement address = Child(request, "AddressesToValidate/Address");
            string country = T(address, "CountryCode").ToUpperInvariant();
            if (country != "US") throw new Refusal(6040, "Address validation is not available for country '" + country + "'.");
            List<XmlElement> lines = All(address, "StreetLines");
            string zip = T(address, "PostalCode").Split('-')[0];
            if (lines.Count == 0 || lines[0].InnerText.Trim() == "") throw new Refusal(6020, "A street line is required.");
            if (zip.Length != 5 || !IsDigits(zip)) throw new Refusal(6030, "Postal code '" + T(address, "PostalCode") + "' is not a valid US postal code.");
            string company = T(request, "AddressesToValidate/CompanyName");
            List<string> changes = new List<string>();
            StringBuilder a = new StringBuilder("<v2:Address>");
            foreach (XmlElement line in lines) a.Append(Field("v2:StreetLines", line.InnerText, changes, "STREET"));
            a.Append(Field("v2:City", T(address, "City"), changes, "CITY"));
            a.Append(Field("v2:StateOrProvinceCode", T(address, "StateOrProvinceCode"), changes, "STATE"));
            a.Append(Field("v2:PostalCode", T(address, "PostalCode"), changes, "POSTAL_CODE"));
            a.Append(E("v2:CountryCode", country));
            a.Append("</v2:Address>");
            int score = Math.Max(0, 100 - 10 * changes.Count);
            if (changes.Count == 0) changes.Add("NO_CHANGES");
            StringBuilder r = new StringBuilder("<v2:AddressValidationReply xmlns:v2=\"" + request.NamespaceURI + "\"><v2:HighestSeverity>SUCCESS</v2:HighestSeverity><v2:AddressResults><v2:ProposedAddressDetails>");
            r.Append(E("v2:Score", score.ToString(Inv)));
            foreach (string change in changes) r.Append(E("v2:Changes", change));
            r.Append(E("v2:ResidentialStatus", company.Trim() == "" ? "RESIDENTIAL" : "BUSINESS"));
            r.Append(E("v2:CompanyName", Normal(company)));
            r.Append(a);
            r.Append("</v2:ProposedAddressDetails></v2:AddressResults></v2:AddressValidationReply>");
            return r.ToString();
        }

        static string Field(string name, string value, List<string> changes, string what)
        {
            string normal = Normal(value);
            if (normal != value && !changes.Contains(what + "_NORMALIZED")) changes.Add(what + "_NORMALIZED");
            return E(name, normal);
        }

        static readonly string[] Kinds = { "FedEx Office Print and Ship Center", "FedEx Drop Box", "FedEx Ship Center", "FedEx Authorized ShipCenter", "FedEx Drop Box" };

        /// <summary>
        /// Five places around the postal code, nearer first, each offering the services its kind
        /// offers; only those offering every service asked for are listed.
        /// </summary>
        string Locations(XmlElement request)
        {
            XmlElement near = Child(request, "NearToAddress");
            string zip = T(near, "PostalCode");
            if (zip.Length < 5 || !IsDigits(zip.Substring(0, 5))) throw new Refusal(1502, "A postal code is required to find drop-off locations.");
            int seed = int.Parse(zip.Substring(0, 5), Inv);
            StringBuilder r = new StringBuilder();
            for (int k = 0; k < Kinds.Length; k++)
            {
                bool staffed = k == 0 || k == 2 || k == 3, box = !staffed;
                bool ground = k != 1, dangerous = k == 2, saturday = k == 0 || k == 2;
                string[,] offers = { { "Express", "1" }, { "Ground", ground ? "1" : "0" }, { "FedExStaffed", staffed ? "1" : "0" }, { "FedExSelfService", box ? "1" : "0" }, { "FedExAuthorizedShippingCenter", k == 3 ? "1" : "0" }, { "LatestExpressDropoff", k == 1 ? "1" : "0" }, { "HoldAtLocation", staffed ? "1" : "0" }, { "DangerousGoods", dangerous ? "1" : "0" }, { "SaturdayService", saturday ? "1" : "0" }, { "PackingSupplies", staffed ? "1" : "0" }, { "PackingServices", k == 0 ? "1" : "0" }, { "ReturnSystem", staffed ? "1" : "0" } };
                bool fits = true;
                for (int o = 0; o < offers.GetLength(0); o++)
                {
                    if (T(request, "DropoffServicesDesired/" + offers[o, 0]) == "1" && offers[o, 1] == "0") fits = false;
                }
                if (!fits) continue;
                double distance = 0.3 + 1.1 * k + (seed % 7) / 10.0;
                r.Append("<DropoffLocations>");
                r.Append(E("BusinessName", Kinds[k]));
                r.Append(E("BusinessDescription", staffed ? "Staffed location" : "Self-service drop box"));
                r.Append(E("BusinessId", "FXL" + zip.Substring(0, 5) + k));
                r.Append("<BusinessAddress>" + E("StreetLines", (100 + 37 * k + seed % 50) + " " + new[] { "MAIN ST", "OAK AVE", "MARKET ST", "PARK BLVD", "LAKE RD" }[k]) + E("City", T(near, "City").ToUpperInvariant()) + E("StateOrProvinceCode", T(near, "StateOrProvinceCode").ToUpperInvariant()) + E("PostalCode", zip.Substring(0, 5)) + E("CountryCode", T(near, "CountryCode")) + "</BusinessAddress>");
                r.Append("<Distance>" + E("Value", distance.ToString("0.0", Inv)) + E("Units", "MI") + "</Distance>");
                r.Append("<ServiceProfile>");
                r.Append(E("ExpressService", "true") + E("GroundService", ground ? "true" : "false"));
                r.Append(E("HoursWeekdays", staffed ? "08:00-20:00" : "00:00-24:00") + E("HoursSaturdays", saturday ? "09:00-17:00" : ""));
                r.Append(E("LastExpressDropoffTimeWeekdays", staffed ? "18:00" : "17:00") + E("LastExpressDropoffTimeSaturdays", saturday ? "15:00" : ""));
                r.Append(E("LastGroundDropoffTimeWeekdays", ground ? "17:30" : "") + E("LastGroundDropoffTimeSaturdays", ground && saturday ? "14:00" : ""));
                r.Append(E("HoldAtLocation", staffed ? "true" : "false") + E("DangerousGoods", dangerous ? "true" : "false"));
                r.Append(E("PackagingSupplies", staffed ? "true" : "false") + E("PackingServices", k == 0 ? "true" : "false") + E("ReturnSystem", staffed ? "true" : "false"));
                r.Append("</ServiceProfile></DropoffLocations>");
            }
            return r.ToString();
        }

        #endregion

        #region account registration

        /// <summary>
        /// The meter number this stand-in issues to an account: nine digits from the account
        /// number.
        /// </summary>
        static string Meter(string account)
        {
            // Computed from a hash of the account number, so every subscription for the same
            // account yields the same nine digits and nothing is stored; the carrier assigns and
            // records meter numbers itself.
            return (100000000 + Hash(account) % 900000000).ToString(Inv);
        }

        string Subscribe(XmlElement request)
        {
            string account = T(request, "Subscriber/AccountNumber");
            if (account == "") throw new Refusal(2010, "Subscriber account number is required.");
            if (T(request, "Subscriber/Contact/PersonName") == "" && T(request, "Subscriber/Contact/CompanyName") == "") throw new Refusal(2020, "Subscriber contact name is required.");
            if (T(request, "Subscriber/Address/PostalCode") == "") throw new Refusal(2030, "Subscriber address is required.");
            bool domestic = T(request, "Subscriber/Address/CountryCode") == "US";
            return E("MeterNumber", Meter(account)) + E("RegisteredServices", domestic ? "EXPRESS_AND_GROUND" : "EXPRESS") + (domestic ? E("RegisteredServices", "SMART_POST") : "");
        }

        /// <summary>
        /// A CSP user gets a key and password derived from the contact; the meter number sent must
        /// be the one this stand-in issued to the account.
        /// </summary>
        string Register(XmlElement request)
        {
            string account = T(request, "ClientDetail/AccountNumber");
            if (T(request, "ClientDetail/MeterNumber") != Meter(account)) throw new Refusal(2040, "Meter number " + T(request, "ClientDetail/MeterNumber") + " is not registered for account " + account + ".");
            string email = T(request, "UserContactAndAddress/Contact/EMailAddress");
            string last = T(request, "UserContactAndAddress/Contact/PersonName/LastName");
            if (email == "" || last == "") throw new Refusal(2050, "The user's last name and e-mail address are required.");
            // The key and password are computed from the last name, the e-mail address and the
            // account, so registering the same user twice returns the same credential. They are
            // never recorded, and later requests pass authentication whatever key they carry as
            // long as it is not empty.
            string key = (last.ToUpperInvariant() + "XXXX").Substring(0, 4) + Hash(email + account).ToString("X8", Inv);
            return "<Credential>" + E("Key", key) + E("Password", "P" + Hash(key).ToString(Inv)) + "</Credential>";
        }

        #endregion

        #region rates and shipments

        static readonly string[] Domestic = { "PRIORITY_OVERNIGHT", "STANDARD_OVERNIGHT", "FIRST_OVERNIGHT", "FEDEX_2_DAY", "FEDEX_EXPRESS_SAVER", "FEDEX_GROUND", "GROUND_HOME_DELIVERY" };
        static readonly double[] Base = { 24.00, 21.50, 55.00, 13.75, 11.40, 7.10, 7.60 };
        static readonly double[] PerPound = { 3.10, 2.85, 4.20, 1.90, 1.55, 0.62, 0.66 };
        static readonly int[] Days = { 1, 1, 1, 2, 3, 0, 0 };

        /// <summary>
        /// Zone 2 to 8 from how far apart the first three digits of the postal codes are.
        /// </summary>
        static int Zone(string from, string to)
        {
            if (from.Length < 3 || to.Length < 3 || !IsDigits(from.Substring(0, 3)) || !IsDigits(to.Substring(0, 3))) throw new Refusal(521, "Shipper and recipient postal codes are required.");
            return 2 + Math.Min(6, Math.Abs(int.Parse(from.Substring(0, 3), Inv) - int.Parse(to.Substring(0, 3), Inv)) / 100);
        }

        static double Pounds(string value, string units)
        {
            double weight;
            if (!double.TryParse(value, NumberStyles.Float, Inv, out weight) || weight <= 0) throw new Refusal(868, "A package weight above zero is required.");
            return units == "KG" ? weight * 2.20462 : weight;
        }

        /// <summary>
        /// base charge, surcharges, discount and net: base plus a price per started pound that
        /// grows 15% a zone, a fuel surcharge of 8% and 3.50 for a residence, the account 12% off
        /// the base.
        /// </summary>
        static double[] Charge(int service, double pounds, int zone, bool residential, bool account)
        {
            // A fixed formula stands in for the carrier's rate tables, and its fuel surcharge is
            // always 8%. For example, FEDEX_2_DAY at 2.3 lb in zone 2 gives a base of 13.75 + 1.90
            // × 3 = 19.45, surcharges of 1.56, an account discount of 2.33 and a net charge of
            // 18.68.
            double charge = Math.Round((Base[service] + PerPound[service] * Math.Ceiling(pounds)) * (1 + 0.15 * (zone - 2)), 2);
            double surcharges = Math.Round(charge * 0.08 + (residential ? 3.50 : 0), 2);
            double discount = account ? Math.Round(charge * 0.12, 2) : 0;
            return new[] { charge, surcharges, discount, charge + surcharges - discount };
        }

        static int Transit(int service, int zone)
        {
            return Days[service] > 0 ? Days[service] : Math.Max(1, zone - 1);
        }

        static DateTime ShipTime(XmlElement shipment)
        {
            // A timestamp must carry its time of day, as an xs:dateTime does; none at all means now.
            string stamp = T(shipment, "ShipTimestamp");
            DateTimeOffset when;
            if (stamp == "") return DateTime.Now;
            if (!stamp.Contains("T") || !DateTimeOffset.TryParse(stamp, Inv, DateTimeStyles.None, out when)) throw new Refusal(1011, "ShipTimestamp '" + stamp + "' is not a valid date and time.");
            return when.DateTime;
        }

        static string Stamp(DateTime time)
        {
            // Every timestamp carries a fixed -04:00 offset, whatever the local time zone or the
            // location of the event; the carrier reports each time with the offset of the place
            // where it happened.
            return time.ToString("yyyy-MM-dd'T'HH:mm:ss", Inv) + "-04:00";
        }

        static string RateDetail(string type, double[] c, int zone)
        {
            return "<RatedShipmentDetails>" + (type.StartsWith("PAYOR_ACCOUNT") ? "<EffectiveNetDiscount>" + Money(c[2]) + "</EffectiveNetDiscount>" : "")
                + "<ShipmentRateDetail>" + E("RateType", type) + E("RateScale", "R" + zone + "0") + E("RateZone", zone.ToString(Inv))
                + "<TotalBaseCharge>" + Money(c[0]) + "</TotalBaseCharge><TotalFreightDiscounts>" + Money(c[2]) + "</TotalFreightDiscounts>"
                + "<TotalNetCharge>" + Money(c[3]) + "</TotalNetCharge><TotalSurcharges>" + Money(c[1]) + "</TotalSurcharges></ShipmentRateDetail></RatedShipmentDetails>";
        }

        /// <summary>
        /// One RateReplyDetails per service asked for (every domestic service when none is),
        /// with account and list charges that follow weight, service and zone, and the delivery
        /// date the service's transit time gives.
        /// </summary>
        string Rates(XmlElement request)
        {
            XmlElement shipment = Child(request, "RequestedShipment");
            string asked = T(shipment, "ServiceType");
            int zone = Zone(T(shipment, "Shipper/Address/PostalCode"), T(shipment, "Recipient/Address/PostalCode"));
            bool residential = T(shipment, "Recipient/Address/Residential") == "true";
            double pounds = 0;
            foreach (XmlElement item in All(shipment, "RequestedPackageLineItems")) pounds += Pounds(T(item, "Weight/Value"), T(item, "Weight/Units"));
            if (pounds == 0) pounds = Pounds(T(shipment, "TotalWeight/Value"), T(shipment, "TotalWeight/Units"));
            StringBuilder r = new StringBuilder();
            for (int s = 0; s < Domestic.Length; s++)
            {
                // Asked for one service: that one. Else all but first overnight, with ground for a
                // business and home delivery for a residence.
                bool offered = asked != "" ? asked == Domestic[s] : s != 2 && (s < 5 || (s == 6) == residential);
                if (!offered) continue;
                if (s >= 5 && pounds > 150) continue;
                // The delivery date only adds transit days and never skips weekends or holidays.
                // Ground services are due at 20:00 in a rate reply but at 16:00 once booked, so a
                // quoted time and a tracked time differ for the same service.
                DateTime due = ShipTime(shipment).Date.AddDays(Transit(s, zone)).AddHours(s >= 5 ? 20 : 10.5);
                r.Append("<RateReplyDetails>" + E("ServiceType", Domestic[s]) + E("PackagingType", T(shipment, "PackagingType")) + E("DeliveryDayOfWeek", due.DayOfWeek.ToString().Substring(0, 3).ToUpperInvariant()) + E("DeliveryTimestamp", Stamp(due)) + E("SignatureOption", "SERVICE_DEFAULT"));
                r.Append(RateDetail("PAYOR_ACCOUNT_PACKAGE", Charge(s, pounds, zone, residential, true), zone));
                r.Append(RateDetail("PAYOR_LIST_PACKAGE", Charge(s, pounds, zone, residential, false), zone));
                r.Append("</RateReplyDetails>");
            }
            if (r.Length == 0) throw new Refusal(556, "There are no valid services available for " + (asked == "" ? "this shipment" : asked) + ".");
            return r.ToString();
        }

        /// <summary>
        /// Books one package: a tracking number from the request and the shipments booked before,
        /// the package's charges and a label image that shows the addresses.
        /// </summary>
        string Ship(XmlElement request)
        {
            XmlElement shipment = Child(request, "RequestedShipment");
            int service = Array.IndexOf(Domestic, T(shipment, "ServiceType"));
            if (service < 0) throw new Refusal(556, "Service type '" + T(shipment, "ServiceType") + "' is not available here.");
            int zone = Zone(T(shipment, "Shipper/Address/PostalCode"), T(shipment, "Recipient/Address/PostalCode"));
            XmlElement item = Child(shipment, "RequestedPackageLineItems");
            string units = T(item, "Weight/Units"), weight = T(item, "Weight/Value");
            double pounds = Pounds(weight, units);
            if (T(shipment, "Recipient/Contact/PersonName") == "" && T(shipment, "Recipient/Contact/CompanyName") == "") throw new Refusal(3010, "Recipient contact name is required.");
            Shipment booking = new Shipment { Account = T(request, "ClientDetail/AccountNumber"), Service = Domestic[service], Packaging = T(shipment, "PackagingType"), Units = units, Weight = weight, From = Child(shipment, "Shipper"), To = Child(shipment, "Recipient"), Shipped = ShipTime(shipment) };
            booking.Recipient = T(shipment, "Recipient/Contact/PersonName") != "" ? T(shipment, "Recipient/Contact/PersonName") : T(shipment, "Recipient/Contact/CompanyName");
            booking.Due = booking.Shipped.Date.AddDays(Transit(service, zone)).AddHours(service >= 5 ? 16 : 10);
            string master = T(shipment, "MasterTrackingId/TrackingNumber");
            lock (booked)
            {
                // Tracking numbers live only in this process's memory, in the booked dictionary.
                // After a restart, tracking, proof of delivery and notification requests for
                // earlier numbers get refusal 9040. The count of earlier bookings is added to the
                // hash so that a repeated request gets a new number.
                long number = (Hash(booking.Account + T(shipment, "Recipient/Address/PostalCode") + booking.Shipped.ToString("s", Inv) + T(item, "SequenceNumber")) + 7919L * booked.Count) % 1000000000000L;
                booking.TrackingNumber = (service >= 5 ? 600000000000L + number % 100000000000L : number).ToString("000000000000", Inv);
                booked[booking.TrackingNumber] = booking;
            }
            double[] c = Charge(service, pounds, zone, T(shipment, "Recipient/Address/Residential") == "true", true);
            string rating = "<PackageRateDetails>" + E("RateType", "PAYOR_ACCOUNT_PACKAGE") + "<BaseCharge>" + Money(c[0]) + "</BaseCharge><TotalFreightDiscounts>" + Money(c[2]) + "</TotalFreightDiscounts><TotalSurcharges>" + Money(c[1]) + "</TotalSurcharges><NetCharge>" + Money(c[3]) + "</NetCharge></PackageRateDetails>";
            string label = Convert.ToBase64String(Documents.Label(booking.Service, booking.TrackingNumber, Lines(booking.From), Lines(booking.To), weight + " " + units));
            return "<CompletedShipmentDetail>" + E("CarrierCode", service >= 5 ? "FDXG" : "FDXE")
                + (T(shipment, "PackageCount") != "1" ? "<MasterTrackingId>" + E("FormId", "0430") + E("TrackingNumber", master != "" ? master : booking.TrackingNumber) + "</MasterTrackingId>" : "")
                + "<ServiceTypeDescription>" + booking.Service.Replace('_', ' ') + "</ServiceTypeDescription>"
                + "<CompletedPackageDetails>" + E("SequenceNumber", T(item, "SequenceNumber")) + "<TrackingIds>" + E("TrackingIdType", service >= 5 ? "GROUND" : "EXPRESS") + E("TrackingNumber", booking.TrackingNumber) + "</TrackingIds>"
                + "<PackageRating>" + E("ActualRateType", "PAYOR_ACCOUNT_PACKAGE") + rating + "</PackageRating>" + E("SignatureOption", "SERVICE_DEFAULT")
                + "<Label>" + E("Type", "OUTBOUND_LABEL") + E("ImageType", "PNG") + "<Parts>" + E("DocumentPartSequenceNumber", "1") + E("Image", label) + "</Parts></Label></CompletedPackageDetails></CompletedShipmentDetail>";
        }

        static string[] Lines(XmlElement party)
        {
            List<string> lines = new List<string>();
            foreach (string name in new[] { "Contact/PersonName", "Contact/CompanyName" }) if (T(party, name) != "") lines.Add(T(party, name));
            foreach (XmlElement street in All(Child(party, "Address"), "StreetLines")) lines.Add(street.InnerText);
            lines.Add((T(party, "Address/City") + " " + T(party, "Address/StateOrProvinceCode") + " " + T(party, "Address/PostalCode")).Trim());
            return lines.ToArray();
        }

        #endregion

        #region tracking

        Shipment Booked(string trackingNumber)
        {
            lock (booked)
            {
                Shipment found;
                if (booked.TryGetValue(trackingNumber ?? "", out found)) return found;
            }
            throw new Refusal(9040, "This tracking number cannot be found. Please check the number or contact the sender.");
        }

        /// <summary>
        /// The scans of a booked package up to now: label, pick-up and departure at the origin,
        /// out for delivery and delivered at the destination when their time has come.
        /// </summary>
        static List<KeyValuePair<DateTime, string[]>> Scans(Shipment s)
        {
            List<KeyValuePair<DateTime, string[]>> all = new List<KeyValuePair<DateTime, string[]>>();
            all.Add(new KeyValuePair<DateTime, string[]>(s.Shipped, new[] { "OC", "Shipment information sent to FedEx", "From" }));
            all.Add(new KeyValuePair<DateTime, string[]>(s.Shipped.AddHours(3), new[] { "PU", "Picked up", "From" }));
            all.Add(new KeyValuePair<DateTime, string[]>(s.Shipped.AddHours(8), new[] { "DP", "Departed FedEx location", "From" }));
            all.Add(new KeyValuePair<DateTime, string[]>(s.Due.AddHours(-4), new[] { "OD", "On FedEx vehicle for delivery", "To" }));
            all.Add(new KeyValuePair<DateTime, string[]>(s.Due, new[] { "DL", "Delivered", "To" }));
            // Scans are not recorded from any package movement. They are generated from the ship
            // and due times and shown once the clock passes them, so a package always reads as
            // delivered at its due time. The OC scan is always kept so that Track always has a
            // last scan, even when the ship timestamp lies in the future.
            return all.FindAll(scan => scan.Key <= DateTime.Now || scan.Value[0] == "OC");
        }

        static bool Delivered(Shipment s)
        {
            return s.Due <= DateTime.Now;
        }

        static string Place(XmlElement party, string name, bool full)
        {
            return "<" + name + ">" + (full ? E("StreetLines", T(party, "Address/StreetLines")) : "") + E("City", T(party, "Address/City")) + E("StateOrProvinceCode", T(party, "Address/StateOrProvinceCode")) + E("PostalCode", T(party, "Address/PostalCode")) + E("CountryCode", T(party, "Address/CountryCode")) + E("Residential", T(party, "Address/Residential") == "true" ? "true" : "false") + "</" + name + ">";
        }

        string Track(XmlElement request)
        {
            Shipment s = Booked(T(request, "PackageIdentifier/Value"));
            List<KeyValuePair<DateTime, string[]>> scans = Scans(s);
            StringBuilder r = new StringBuilder("<TrackDetails>");
            r.Append(E("TrackingNumber", s.TrackingNumber) + E("StatusCode", scans[scans.Count - 1].Value[0]) + E("StatusDescription", scans[scans.Count - 1].Value[1]));
            r.Append(E("CarrierCode", s.Service.Contains("GROUND") ? "FDXG" : "FDXE") + E("ServiceInfo", s.Service.Replace('_', ' ')) + E("Packaging", s.Packaging.Replace('_', ' ')));
            r.Append("<PackageWeight>" + E("Units", s.Units) + E("Value", s.Weight) + "</PackageWeight><ShipmentWeight>" + E("Units", s.Units) + E("Value", s.Weight) + "</ShipmentWeight>");
            r.Append(E("PackageCount", "1") + E("ShipTimestamp", Stamp(s.Shipped)) + E("EstimatedPickupTimestamp", Stamp(s.Shipped.AddHours(3))));
            r.Append(Place(s.From, "OriginLocationAddress", true) + Place(s.To, "DestinationAddress", true));
            if (Delivered(s))
            {
                r.Append(E("ActualDeliveryTimestamp", Stamp(s.Due)) + E("DeliveryLocationDescription", T(s.To, "Address/Residential") == "true" ? "RESIDENCE" : "RECEPTIONIST/FRONT DESK") + E("DeliverySignatureName", Signer(s)));
            }
            else
            {
                r.Append(E("EstimatedDeliveryTimestamp", Stamp(s.Due)));
            }
            for (int i = scans.Count - 1; i >= 0; i--)
            {
                XmlElement party = scans[i].Value[2] == "From" ? s.From : s.To;
                r.Append("<Events>" + E("Timestamp", Stamp(scans[i].Key)) + E("EventType", scans[i].Value[0]) + E("EventDescription", scans[i].Value[1]) + Place(party, "Address", false) + "</Events>");
            }
            r.Append("</TrackDetails>");
            return r.ToString();
        }

        /// <summary>
        /// Who signed: the recipient's initial and last name, upper case.
        /// </summary>
        static string Signer(Shipment s)
        {
            string[] words = s.Recipient.ToUpperInvariant().Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
            // The signer is made up from the recipient's contact name, not captured at delivery.
            // For example, "Jane Q Doe" becomes "J.DOE", and a one-word name is returned whole in
            // upper case.
            return words.Length > 1 ? words[0][0] + "." + words[words.Length - 1] : string.Join("", words);
        }

        Shipment Proof(XmlElement request)
        {
            Shipment s = Booked(T(request, "QualifiedTrackingNumber/TrackingNumber"));
            string account = T(request, "QualifiedTrackingNumber/AccountNumber");
            if (account != "" && account != s.Account) throw new Refusal(9050, "Shipper account number does not match this shipment.");
            if (!Delivered(s)) throw new Refusal(9060, "Signature proof of delivery is not available: the package is not delivered yet.");
            return s;
        }

        string Letter(XmlElement request)
        {
            Shipment s = Proof(request);
            // The letter holds only text lines, with no signature image, and it is available as
            // soon as the due time passes.
            byte[] pdf = Documents.Pdf(new[] { "Signature Proof of Delivery", "", "Tracking number: " + s.TrackingNumber, "Service: " + s.Service.Replace('_', ' '), "Weight: " + s.Weight + " " + s.Units, "Ship date: " + s.Shipped.ToString("yyyy-MM-dd", Inv), "Delivered: " + s.Due.ToString("yyyy-MM-dd HH:mm", Inv), "Signed for by: " + Signer(s), "Delivered to: " + string.Join(", ", Lines(s.To)) });
            return E("Letter", Convert.ToBase64String(pdf));
        }

        string Fax(XmlElement request)
        {
            Shipment s = Proof(request);
            string fax = T(request, "FaxRecipient/Contact/FaxNumber");
            if (fax == "") throw new Refusal(9070, "A fax number is required.");
            // No fax is sent. The confirmation number is a hash of the tracking number and the fax
            // number, so the same request always gets the same number.
            return E("FaxConfirmationNumber", "F" + (Hash(s.TrackingNumber + fax) % 100000000).ToString("00000000", Inv));
        }

        string Notify(XmlElement request)
        {
            Shipment s = Booked(T(request, "TrackingNumber"));
            List<XmlElement> recipients = All(Child(request, "NotificationDetail"), "Recipients");
            if (recipients.Count == 0) throw new Refusal(9080, "At least one notification recipient is required.");
            StringBuilder details = new StringBuilder();
            foreach (XmlElement recipient in recipients)
            {
                string email = T(recipient, "EMailAddress");
                if (email.IndexOf('@') <= 0) throw new Refusal(9090, "E-mail address '" + email + "' is not valid.");
                details.Append("<RecipientDetails>" + E("EMailAddress", email));
                // No e-mail is ever sent. The reply only echoes each recipient and the events it
                // asked for, and the only check on an address is that an '@' appears after its
                // first character.
                foreach (string when in new[] { "Shipment", "Exception", "Delivery" }) if (T(recipient, "NotifyOn" + when) == "true") details.Append(E("NotificationEventsAvailable", "ON_" + when.ToUpperInvariant()));
                details.Append("</RecipientDetails>");
            }
            return "<Packages>" + E("TrackingNumber", s.TrackingNumber) + E("CarrierCode", s.Service.Contains("GROUND") ? "FDXG" : "FDXE") + E("ShipDate", s.Shipped.ToString("yyyy-MM-dd", Inv)) + Place(s.To, "Destination", true) + details + "</Packages>";
        }

        #endregion

        #region helpers

        /// <summary>
        /// The element at the path of local names, null when there is none.
        /// </summary>
        static XmlElement Child(XmlNode node, string path)
        {
            foreach (string step in path.Split('/'))
            {
                if (node == null) return null;
                XmlNode found = null;
                foreach (XmlNode child in node.ChildNodes) if (child is XmlElement && child.LocalName == step) { found = child; break; }
                node = found;
            }
            return node as XmlElement;
        }

        static string T(XmlNode node, string path)
        {
            XmlElement e = Child(node, path);
            return e == null ? "" : e.InnerText.Trim();
        }

        static List<XmlElement> All(XmlNode node, string name)
        {
            List<XmlElement> all = new List<XmlElement>();
            if (node != null) foreach (XmlNode child in node.ChildNodes) if (child is XmlElement && child.LocalName == name) all.Add((XmlElement)child);
            return all;
        }

        static string E(string name, string value)
        {
            return value == "" ? "" : "<" + name + ">" + SecurityElement.Escape(value) + "</" + name + ">";
        }

        static string Money(double amount)
        {
            return E("Currency", "USD") + E("Amount", amount.ToString("0.00", Inv));
        }

        static bool IsDigits(string text)
        {
            foreach (char c in text) if (c < '0' || c > '9') return false;
            return text.Length > 0;
        }

        /// <summary>
        /// A stable hash of the text (the framework's string hash differs between runs).
        /// </summary>
        static long Hash(string text)
        {
            long h = 1125899906842597L;
            foreach (char c in text) h = (31 * h + c) & 0x7FFFFFFFFFFFL;
            return h;
        }

        #endregion
    }
}
