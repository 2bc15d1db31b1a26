// Stands in for the postal service's Web Tools (form fields API=<name> and XML=<request>, POSTed to
// USPSAccount.Server, e.g. http://127.0.0.1:8093/ShippingAPI.dll) and for the Endicia label server
// (one XML form field POSTed to Server/<method>, or XMLInput to Server?method=<name>) that
// 002_nsoftware's USPS engines use: address validation (Uspsaddress), rates and transit times
// (Uspsrates), labels, tracking numbers and carrier pickups (Uspsship), international labels and
// customs forms (Uspsshipintl), tracking (Uspstrack) and the Endicia account calls (Uspsmgr).
// Every answer is computed from the request and from what this process labelled, scheduled and
// booked: zones from the ZIP codes, rates from weight, zone and mail class, label images drawn
// with the addresses, track events of its labels, pickups it keeps, an account whose balance
// follows recredits, postage and refunds. A request it cannot satisfy gets the service's error
// form: <Error><Number/><Description/></Error> for Web Tools, Status/ErrorMessage for Endicia.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.Net;
using System.Security;
using System.Text;
using System.Threading;
using System.Xml;

namespace Usps
{
    public class UspsService : Stubs.HttpStandIn
    {
        class Refusal : Exception
        {
            public readonly string Code;
            public Refusal(string code, string message) : base(message) { Code = code; }
        }

        class Label
        {
            public string Number, FromCity, FromState, FromZip, ToName, ToCity, ToState, ToZip, Account;
            public DateTime Date;
            public int Days;
            public decimal Postage;
            public bool Refunded;
        }

        class Account
        {
            public string PassPhrase;
            public decimal Balance;
        }

        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        static readonly string[] Classes = { "First-Class Mail", "Priority Mail", "", "Express Mail", "Parcel Post", "", "Media Mail", "Library Mail" };
        readonly Dictionary<string, Label> labels = new Dictionary<string, Label>();
        readonly Dictionary<string, XmlElement> pickups = new Dictionary<string, XmlElement>();
        readonly Dictionary<string, Account> accounts = new Dictionary<string, Account>();
        int sequence;

        public UspsService(int port) : base(port)
        {
        }

        public string Url { get { return "http://127.0.0.1:" + port + "/ShippingAPI.dll"; } }

        protected override void Handle(HttpListenerContext ctx)
        {
            string reply;
            try
            {
                string body;
                using (var reader = new StreamReader(ctx.Request.InputStream, Encoding.UTF8)) body = reader.ReadToEnd();
                var form = new Dictionary<string, string>();
                foreach (string pair in body.Split('&'))
                {
                    int eq = pair.IndexOf('=');
                    if (eq > 0) form[Unescape(pair.Substring(0, eq))] = Unescape(pair.Substring(eq + 1));
                }
                // Web Tools also takes API and XML in the query string of a GET.
                if (form.Count == 0) foreach (string key in ctx.Request.QueryString.AllKeys) if (key != null) form[key] = ctx.Request.QueryString[key];
                string method = ctx.Request.QueryString["method"] ?? ctx.Request.Url.AbsolutePath.TrimEnd('/').Substring(ctx.Request.Url.AbsolutePath.TrimEnd('/').LastIndexOf('/') + 1);
                lock (labels) reply = Answer(form, method);
            }
            catch (Exception ex)
            {
                reply = "<Error><Number>-2147219099</Number><Description>" + SecurityElement.Escape(ex.Message) + "</Description></Error>";
            }
            byte[] bytes = Encoding.UTF8.GetBytes(reply);
            ctx.Response.ContentType = "text/xml";
            ctx.Response.ContentLength64 = bytes.Length;
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }

        static string Unescape(string text)
        {
            return Uri.UnescapeDataString(text.Replace('+', ' '));
        }

        static XmlElement Parse(string xml)
        {
            var doc = new XmlDocument();
            doc.LoadXml(xml);
            return doc.DocumentElement;
        }

        static string T(XmlNode node, string path)
        {
            XmlNode found = node == null ? null : node.SelectSingleNode(path);
            return found == null ? "" : found.InnerText.Trim();
        }

        static string E(string name, object value)
        {
            return "<" + name + ">" + SecurityElement.Escape(Convert.ToString(value, Inv)) + "</" + name + ">";
        }

        static string Money(decimal value)
        {
            return value.ToString("0.00", Inv);
        }

        string Answer(Dictionary<string, string> form, string method)
        {
            if (form.ContainsKey("API"))
            {
                try { return WebTools(form["API"], Parse(form["XML"])); }
                catch (Refusal r) { return "<Error><Number>" + r.Code + "</Number><Description>" + SecurityElement.Escape(r.Message) + "</Description></Error>"; }
            }
            if (form.ContainsKey("XMLInput"))
            {
                try { return "<Response>" + XmlInput(method, Parse(form["XMLInput"])) + "</Response>"; }
                catch (Refusal r) { return "<Response><Status>1</Status><Error><Number>" + r.Code + "</Number><Description>" + SecurityElement.Escape(r.Message) + "</Description></Error></Response>"; }
            }
            foreach (string field in form.Keys)
            {
                XmlElement request = Parse(form[field]);
                string root = request.Name == "LabelRequest" ? "LabelRequestResponse" : request.Name.Replace("Request", "Response");
                try { return "<" + root + "><Status>0</Status>" + Endicia(method, request) + "</" + root + ">"; }
                catch (Refusal r) { return "<" + root + "><Status>" + r.Code + "</Status><ErrorMessage>" + SecurityElement.Escape(r.Message) + "</ErrorMessage></" + root + ">"; }
            }
            return "<Error><Number>80040B19</Number><Description>No API or request given.</Description></Error>";
        }

        // ---- Web Tools ----

        string WebTools(string api, XmlElement request)
        {
            // Any non-empty USERID is accepted, whereas the real Web Tools reject a USERID that is
            // not registered with them.
            if (request.GetAttribute("USERID").Length == 0) throw new Refusal("80040B1A", "Authorization failure. A USERID is required.");
            string kind = api.Replace("Certify", "");
            switch (kind)
            {
                case "AddressValidate": return AddressValidate(request);
                case "RateV4": return RateV4(request);
                case "IntlRateV2": return IntlRate(request);
                case "PriorityMail": case "StandardB": case "ExpressMailCommitment": return Transit(kind, request);
                case "Track": return "<TrackResponse>" + Track(T(request, "TrackID"), T(request, "RequestType")) + "</TrackResponse>";
                case "CarrierPickupSchedule": case "CarrierPickupChange": case "CarrierPickupCancel": case "CarrierPickupInquiry": case "CarrierPickupAvailability":
                    return Pickup(kind.Substring("CarrierPickup".Length), request, kind + "Response");
            }
            if (kind.EndsWith("PICV3") || kind.EndsWith("PICV3".Replace("Confirmation", "Confirm"))) return DomesticLabel(api, request, false);
            if (kind.Contains("Confirm") || kind.Contains("ExpressMailLabel") || kind.Contains("HoldForPickup") || kind.Contains("MerchReturn") || kind.Contains("MerchandiseReturn"))
                return DomesticLabel(api, request, true);
            if (kind.StartsWith("Customs") || kind.EndsWith("MailIntl")) return IntlLabel(kind, request);
            throw new Refusal("80040B19", "API " + api + " is not supported.");
        }

        static string Zip5(string zip)
        {
            zip = zip ?? "";
            int dash = zip.IndexOf('-');
            return dash < 0 ? zip : zip.Substring(0, dash);
        }

        // Zone 1 to 8 from how far apart the ZIP codes' first three digits are.
        static int Zone(string from, string to)
        {
            int a, b;
            if (!int.TryParse(Zip5(from).PadRight(3, '0').Substring(0, 3), out a) || !int.TryParse(Zip5(to).PadRight(3, '0').Substring(0, 3), out b))
                throw new Refusal("-2147219498", "Please enter a valid ZIP Code.");
            // The real service reads zones from its zone charts. Here only the gap between the
            // three-digit prefixes counts: 100 and 350 give 1 + 250 / 100 = zone 3, and a gap of
            // 700 or more gives zone 8.
            return Math.Min(8, 1 + Math.Abs(a - b) / 100);
        }

        // Rate of a mail class (CLASSID) for a weight in pounds and a zone.
        static decimal Rate(int classId, decimal pounds, int zone)
        {
            // Prices grow in a straight line with rounded-up pounds and the zone, instead of
            // following the real price tables. Priority Mail (class 1) at 2.3 lb in zone 3 costs
            // 5.00 + 3 × 0.55 × 3 = 9.95, and First-Class (class 0) is priced by the ounce and
            // refused above 13 oz.
            decimal lbs = Math.Max(1, Math.Ceiling(pounds));
            switch (classId)
            {
                case 0: return pounds > 0.8125m ? -1 : 1.50m + Math.Ceiling(pounds * 16) * 0.20m;
                case 1: return 5.00m + lbs * 0.55m * zone;
                case 3: return 18.00m + lbs * 1.40m * zone;
                case 4: return 4.50m + lbs * 0.45m * zone;
                case 6: return 2.50m + lbs * 0.40m;
                case 7: return 2.40m + lbs * 0.38m;
            }
            return -1;
        }

        string AddressValidate(XmlElement request)
        {
            var reply = new StringBuilder("<AddressValidateResponse>");
            foreach (XmlElement address in request.SelectNodes("Address"))
            {
                string street = T(address, "Address2").ToUpperInvariant();
                string city = T(address, "City").ToUpperInvariant(), state = T(address, "State").ToUpperInvariant(), zip = T(address, "Zip5");
                reply.Append("<Address ID=\"" + address.GetAttribute("ID") + "\">");
                // An address needs a house number and either a ZIP or a city and state to be found.
                if (street.Length == 0 || !char.IsDigit(street[0]) || (zip.Length != 5 && (city.Length == 0 || state.Length != 2)))
                {
                    reply.Append("<Error><Number>-2147219401</Number><Description>Address Not Found.</Description></Error></Address>");
                    continue;
                }
                foreach (var pair in new[] { new[] { " STREET", " ST" }, new[] { " AVENUE", " AVE" }, new[] { " ROAD", " RD" }, new[] { " DRIVE", " DR" }, new[] { " BOULEVARD", " BLVD" }, new[] { " LANE", " LN" }, new[] { ".", "" }, new[] { ",", "" } })
                    street = (street + " ").Replace(pair[0] + " ", pair[1] + " ").Trim();
                // Unlike the real service, which looks addresses up, a missing ZIP is made from a
                // hash of city and state, and the ZIP+4 below from a hash of the street. The
                // digits therefore belong to no real delivery point, and since string hash codes
                // are not fixed across runtimes, they need not repeat from one runtime to another.
                if (zip.Length != 5) zip = (Math.Abs((city + state).GetHashCode()) % 90000 + 10000).ToString(Inv);
                // A missing city is filled with "CITY" and the first three ZIP digits, not with
                // the real city name.
                if (city.Length == 0) city = "CITY " + zip.Substring(0, 3);
                string zip4 = (Math.Abs(street.GetHashCode()) % 9000 + 1000).ToString(Inv);
                reply.Append(E("FirmName", T(address, "FirmName").ToUpperInvariant()) + E("Address1", T(address, "Address1").ToUpperInvariant()) + E("Address2", street)
                    + E("City", city) + E("State", state) + E("Zip5", zip) + E("Zip4", zip4));
                // The default-address note depends only on the street having more than three words
                // and no APT, not on which buildings really have units.
                if (T(address, "Address1").Length == 0 && street.Contains(" APT") == false && street.Split(' ').Length > 3)
                    reply.Append(E("ReturnText", "Default address: The address you entered was found but more information is needed (such as an apartment, suite, or box number) to match to a specific address."));
                reply.Append("</Address>");
            }
            return reply.Append("</AddressValidateResponse>").ToString();
        }

        string RateV4(XmlElement request)
        {
            var reply = new StringBuilder("<RateV4Response>");
            foreach (XmlElement package in request.SelectNodes("Package"))
            {
                reply.Append("<Package ID=\"" + package.GetAttribute("ID") + "\">");
                string service = T(package, "Service").ToUpperInvariant();
                int zone = Zone(T(package, "ZipOrigination"), T(package, "ZipDestination"));
                decimal pounds = decimal.Parse("0" + T(package, "Pounds"), Inv) + decimal.Parse("0" + T(package, "Ounces"), Inv) / 16;
                if (pounds > 70) { reply.Append("<Error><Number>-2147218040</Number><Description>Please enter a package weight of 70 pounds or less.</Description></Error></Package>"); continue; }
                foreach (string name in new[] { "ZipOrigination", "ZipDestination", "Pounds", "Ounces", "Container", "Size", "Width", "Length", "Height", "Girth", "Machinable", "FirstClassMailType" })
                    if (package.SelectSingleNode(name) != null) reply.Append(E(name, T(package, name)));
                reply.Append(E("Zone", zone));
                bool commercial = service.Contains("COMMERCIAL");
                bool any = false;
                for (int id = 0; id < Classes.Length; id++)
                {
                    if (Classes[id].Length == 0) continue;
                    string word = Classes[id].Split(' ', '-')[0].ToUpperInvariant();
                    if (!(service == "ALL" || service == "ONLINE" || service.StartsWith(word) || (word == "PARCEL" && service == "PARCEL"))) continue;
                    decimal rate = Rate(id, pounds, zone);
                    if (rate < 0) continue;
                    any = true;
                    reply.Append("<Postage CLASSID=\"" + id + "\">" + E("MailService", Classes[id]) + E("Rate", Money(rate))
                        + (commercial ? E("CommercialRate", Money(Math.Round(rate * 0.95m, 2))) : "") + "</Postage>");
                }
                if (!any) reply.Append("<Error><Number>-2147218043</Number><Description>Invalid service " + SecurityElement.Escape(service) + " for this weight.</Description></Error>");
                reply.Append("</Package>");
            }
            return reply.Append("</RateV4Response>").ToString();
        }

        // Country group 1 to 5 from the country's name, as zones are for ZIP codes.
        static int Group(string country)
        {
            // Real international prices are set per country. Here the group is one plus the sum of
            // the upper-case character codes modulo 5, so CANADA sums to 408 and falls in group 4.
            int sum = 0;
            foreach (char c in country.ToUpperInvariant()) sum += c;
            return 1 + sum % 5;
        }

        string IntlRate(XmlElement request)
        {
            XmlElement package = (XmlElement)request.SelectSingleNode("Package");
            string country = T(package, "Country");
            if (country.Length == 0) throw new Refusal("-2147218029", "Country is required.");
            decimal pounds = decimal.Parse("0" + T(package, "Pounds"), Inv) + decimal.Parse("0" + T(package, "Ounces"), Inv) / 16;
            int group = Group(country);
            decimal lbs = Math.Max(1, Math.Ceiling(pounds));
            var reply = new StringBuilder("<IntlRateV2Response><Package ID=\"" + package.GetAttribute("ID") + "\">");
            // The prohibitions, restrictions and observations are fixed sentences with the country
            // name inserted, not the country's actual regulations.
            reply.Append(E("Prohibitions", "Articles prohibited in " + country + ": coins, currency.") + E("Restrictions", "Goods over " + (group * 100) + " USD need an export licence.")
                + E("Observations", "Group " + group + " country.") + E("CustomsForms", pounds < 4 ? "PS Form 2976" : "PS Form 2976-A") + E("ExpressMail", "Country code " + country.Substring(0, 1))
                + E("AreasServed", "All of " + country + "."));
            foreach (var service in new[] { new object[] { 1, "Express Mail International", 30m, 4.10m, "3 - 5 Days" }, new object[] { 2, "Priority Mail International", 24m, 3.20m, "6 - 10 Days" }, new object[] { 13, "First-Class Mail International Package", 6m, 1.60m, "Varies" } })
            {
                if ((int)service[0] == 13 && pounds > 4) continue;
                decimal postage = (decimal)service[2] + lbs * (decimal)service[3] * group;
                reply.Append("<Service ID=\"" + service[0] + "\">" + E("Pounds", T(package, "Pounds")) + E("Ounces", T(package, "Ounces")) + E("MailType", T(package, "MailType"))
                    + E("Country", country) + E("Postage", Money(postage)) + E("SvcCommitments", service[4]) + E("SvcDescription", service[1])
                    + E("MaxDimensions", "Max. length 60\"") + E("MaxWeight", (int)service[0] == 13 ? "4" : "66") + "</Service>");
            }
            return reply.Append("</Package></IntlRateV2Response>").ToString();
        }

        string Transit(string kind, XmlElement request)
        {
            bool express = kind == "ExpressMailCommitment";
            string from = T(request, express ? "OriginZIP" : "OriginZip"), to = T(request, express ? "DestinationZIP" : "DestinationZip");
            int zone = Zone(from, to);
            int days = kind == "StandardB" ? 2 + zone : kind == "PriorityMail" ? 1 + (zone + 1) / 3 : 1 + zone / 5;
            if (express)
                return "<" + kind + "Response>" + E("OriginZIP", from) + E("DestinationZIP", to) + "<Commitment>" + E("CommitmentName", days + "-Day")
                    + E("CommitmentTime", "3:00 PM") + E("CommitmentSequence", "A0" + days + "15") + "</Commitment></" + kind + "Response>";
            return "<" + kind + "Response>" + E("OriginZip", from) + E("DestinationZip", to) + E("Days", days) + "</" + kind + "Response>";
        }

        // A label's number from the sender and recipient ZIPs and the running count.
        string Number(string prefix, string from, string to, bool international)
        {
            string digits = (Zip5(from) + Zip5(to)).PadRight(10, '0') + (++sequence).ToString("D6", Inv);
            if (international) return prefix + digits.Substring(digits.Length - 9) + "US";
            return prefix + digits.PadLeft(18, '0');
        }

        /// <summary>
        /// The picture is a drawn sketch whose bars only vary in width with each character code, so
        /// a scanner cannot read it as a barcode the way it reads a real label.
        /// </summary>
        static string Png(string title, string number, string[] from, string[] to, string weight)
        {
            using (var bitmap = new Bitmap(400, 600))
            using (var g = Graphics.FromImage(bitmap))
            using (var large = new Font(FontFamily.GenericSansSerif, 14))
            using (var small = new Font(FontFamily.GenericSansSerif, 9))
            using (var png = new MemoryStream())
            {
                g.Clear(Color.White);
                g.DrawString(title, large, Brushes.Black, 12, 12);
                int y = 50;
                g.DrawString("FROM:", small, Brushes.Black, 12, y);
                foreach (string line in from) { if (line.Trim().Length > 0) { g.DrawString(line, small, Brushes.Black, 60, y); y += 14; } }
                y += 20;
                g.DrawString("SHIP TO:", large, Brushes.Black, 12, y);
                foreach (string line in to) if (line.Trim().Length > 0) g.DrawString(line, large, Brushes.Black, 40, y += 24);
                y += 40;
                g.DrawString("WEIGHT: " + weight, small, Brushes.Black, 12, y);
                for (int i = 0; i < number.Length; i++)
                    g.FillRectangle(Brushes.Black, 20 + i * 15, y + 30, 2 + number[i] % 4 * 2, 60);
                g.DrawString(number, large, Brushes.Black, 20, y + 100);
                bitmap.Save(png, ImageFormat.Png);
                return Convert.ToBase64String(png.ToArray());
            }
        }

        Label Book(string prefix, string toName, string fromZip, string toZip, string fromCity, string fromState, string toCity, string toState, decimal postage, string account, bool international)
        {
            var label = new Label
            {
                Number = Number(prefix, fromZip, toZip, international), ToName = toName, FromZip = fromZip, ToZip = toZip,
                FromCity = fromCity, FromState = fromState, ToCity = toCity, ToState = toState, Postage = postage, Account = account, Date = DateTime.Now
            };
            label.Days = international ? 6 : 1 + Zone(Zip5(fromZip).Length == 5 ? fromZip : "00000", Zip5(toZip).Length == 5 ? toZip : "99999") / 3;
            labels[label.Number] = label;
            return label;
        }

        string DomesticLabel(string api, XmlElement r, bool withImage)
        {
            string root = r.Name.Replace("Request", "Response");
            string kind = api.Replace("Certify", "");
            bool express = kind.Contains("Express"), hold = kind.Contains("HoldForPickup"), merch = kind.Contains("Merch");
            string fromZip = merch ? T(r, "CustomerZip5") : T(r, "FromZip5"), toZip = merch ? T(r, "PDUZip5") : T(r, "ToZip5");
            if (fromZip.Length == 0 || (!merch && toZip.Length == 0)) throw new Refusal("-2147219097", "Sender and recipient ZIP codes are required.");
            int ounces = int.Parse("0" + T(r, "WeightInOunces"), Inv) + 16 * int.Parse("0" + T(r, "WeightInPounds"), Inv);
            int zone = Zone(fromZip, toZip.Length == 5 ? toZip : fromZip);
            decimal postage = Rate(express ? 3 : merch ? 4 : 1, ounces / 16m, zone);
            string fromName = merch ? T(r, "CustomerName") : (T(r, "FromName") + T(r, "FromFirstName") + " " + T(r, "FromLastName")).Trim();
            string toName = merch ? T(r, "RetailerName") : (T(r, "ToName") + T(r, "ToFirstName") + " " + T(r, "ToLastName")).Trim();
            string service = express ? "Express Mail" : merch ? "Merchandise Return" : T(r, "ServiceType");
            Label label = Book(express ? "EA" : kind.StartsWith("Signature") ? "9402" : "9400", toName, fromZip, toZip,
                merch ? T(r, "CustomerCity") : T(r, "FromCity"), merch ? T(r, "CustomerState") : T(r, "FromState"), merch ? T(r, "PDUCity") : T(r, "ToCity"), merch ? T(r, "PDUState") : T(r, "ToState"),
                postage, "", express);
            string prefix = express ? (hold ? "EMHFP" : "EM") : kind.StartsWith("Signature") ? "SignatureConfirmation" : "DeliveryConfirmation";
            var reply = new StringBuilder("<" + root + ">");
            reply.Append(E(express ? prefix + "ConfirmationNumber" : "DeliveryConfirmationNumber".Replace("Delivery", kind.StartsWith("Signature") ? "Signature" : "Delivery"), label.Number));
            reply.Append(E("Postage", Money(postage)) + E("Postnet", toZip + T(r, "ToZip4")) + E("Zone", zone));
            if (withImage)
            {
                string image = Png(service, label.Number, new[] { fromName, T(r, "FromAddress2") + T(r, "CustomerAddress"), T(r, "FromCity") + " " + T(r, "FromState") + " " + fromZip },
                    new[] { toName, T(r, "ToAddress2") + T(r, "RetailerAddress"), T(r, "ToCity") + " " + T(r, "ToState") + " " + toZip }, ounces + " oz");
                if (merch) reply.Append(E("MerchandiseReturnLabel", image) + E("InsuranceCost", T(r, "InsuranceValue").Length > 0 ? Money(1.75m) : "0.00"));
                else reply.Append(E(prefix + "Label", image));
                // The receipt is Base64 of a line of ASCII text, not an image as in the real
                // reply.
                if (!merch) reply.Append(E(prefix + "Receipt", Convert.ToBase64String(Encoding.ASCII.GetBytes("Receipt " + label.Number + " " + fromName + " to " + toName + " " + Money(postage)))));
            }
            return reply.Append("</" + root + ">").ToString();
        }

        string IntlLabel(string kind, XmlElement r)
        {
            string root = r.Name.Replace("Request", "Response");
            string country = T(r, "ToCountry");
            if (country.Length == 0) throw new Refusal("-2147218029", "ToCountry is required.");
            decimal pounds = decimal.Parse("0" + T(r, "GrossPounds"), Inv) + decimal.Parse("0" + T(r, "GrossOunces"), Inv) / 16;
            decimal total = 0;
            foreach (XmlElement item in r.SelectNodes("ShippingContents/ItemDetail")) total += decimal.Parse("0" + T(item, "Value"), Inv) * Math.Max(1, int.Parse("0" + T(item, "Quantity"), Inv));
            string fromName = (T(r, "FromFirstName") + " " + T(r, "FromLastName")).Trim();
            string toName = T(r, "ToName");
            var reply = new StringBuilder("<" + root + ">");
            if (kind.StartsWith("Customs"))
            {
                Label form = Book("LZ", toName, T(r, "FromZip5"), "", T(r, "FromCity"), T(r, "FromState"), T(r, "ToCity"), country, 0, "", true);
                string image = Png(kind.Contains("CN22") ? "CN22 CUSTOMS DECLARATION" : "CP72 CUSTOMS DECLARATION", form.Number, new[] { fromName, T(r, "FromCity") }, new[] { T(r, "ToAddress1"), T(r, "ToCity"), country }, Money(total) + " USD");
                reply.Append(E("CustomsBarcodeNumber", form.Number) + E("TotalValue", Money(total)));
                // The same image fills every form page and the instructions, where the real
                // service sends a different picture for each.
                if (kind.Contains("CN22")) reply.Append(E("CN22V2FormImage", image) + E("CN22V2InstructionsImage", image));
                else for (int page = 1; page <= 3; page++) reply.Append(E("CP72V3Page" + page + "Image", image));
                if (!kind.Contains("CN22")) reply.Append(E("CP72V3InstructionsImage", image));
                return reply.Append("</" + root + ">").ToString();
            }
            int id = kind.StartsWith("Express") ? 1 : kind.StartsWith("Priority") ? 2 : 13;
            string service = id == 1 ? "Express Mail International" : id == 2 ? "Priority Mail International" : "First-Class Mail International";
            decimal postage = (id == 1 ? 30m : id == 2 ? 24m : 6m) + Math.Max(1, Math.Ceiling(pounds)) * (id == 1 ? 4.10m : id == 2 ? 3.20m : 1.60m) * Group(country);
            Label label = Book(id == 1 ? "EC" : id == 2 ? "CP" : "LC", toName, T(r, "FromZip5"), "", T(r, "FromCity"), T(r, "FromState"), T(r, "ToCity"), country, postage, "", true);
            string labelImage = Png(service, label.Number, new[] { fromName, T(r, "FromAddress2"), T(r, "FromCity") + " " + T(r, "FromState") + " " + T(r, "FromZip5") },
                new[] { toName, T(r, "ToAddress1"), T(r, "ToCity") + " " + T(r, "ToPostalCode"), country }, pounds.ToString("0.##", Inv) + " lb");
            reply.Append(E("Postage", Money(postage)) + E("TotalValue", Money(total)) + E("SDRValue", Money(Math.Round(total * 0.7m, 2))) + E("BarcodeNumber", label.Number) + E("LabelImage", labelImage)
                + E("Page2Image", labelImage) + E("Prohibitions", "Articles prohibited in " + country + ": coins, currency.") + E("Restrictions", "None.")
                + E("Observations", "Group " + Group(country) + " country.") + E("Regulations", "Customs declaration on form " + (total > 400 ? "PS 2976-A" : "PS 2976") + ".")
                + E("Notes", r.SelectNodes("ShippingContents/ItemDetail").Count + " item(s) declared.") + E("ParcelIndemnityCoverage", Money(Math.Min(total, id == 13 ? 0 : 200))));
            return reply.Append("</" + root + ">").ToString();
        }

        string Track(string number, string type)
        {
            Label label;
            // Only labels made by this process can be tracked. Any other number gets the not-found
            // error, even one the real service knows.
            if (!labels.TryGetValue(number, out label))
                return "<TrackInfo ID=\"" + SecurityElement.Escape(number) + "\"><Error><Number>-2147219283</Number><Description>The Postal Service could not locate the tracking information for your request.</Description></Error></TrackInfo>";
            // The events of a label up to now, newest first: created and accepted where it was sent
            // when it was made, through a facility on the way, delivered where it goes once its
            // transit days have passed.
            DateTime delivered = label.Date.Date.AddDays(label.Days).AddHours(16.1);
            var events = new List<string>();
            if (delivered <= DateTime.Now) events.Add(Event(delivered, "Delivered", label.ToCity, label.ToState, label.ToZip));
            if (delivered.AddHours(-8.6) <= DateTime.Now) events.Add(Event(delivered.AddHours(-8.6), "Out for Delivery", label.ToCity, label.ToState, label.ToZip));
            if (delivered.AddHours(-18.1) <= DateTime.Now) events.Add(Event(delivered.AddHours(-18.1), "Arrived at facility", label.FromCity, label.FromState, label.FromZip));
            events.Add(Event(label.Date, "Accepted", label.FromCity, label.FromState, label.FromZip));
            events.Add(Event(label.Date, "Shipping Label Created", label.FromCity, label.FromState, label.FromZip));
            var reply = new StringBuilder("<TrackInfo ID=\"" + number + "\">");
            if (delivered <= DateTime.Now) reply.Append(E("SignedBy", label.ToName.ToUpperInvariant()));
            reply.Append("<TrackSummary>" + events[0] + "</TrackSummary>");
            if (type != "Summary")
            {
                for (int i = 1; i < events.Count; i++) reply.Append("<TrackDetail>" + events[i] + "</TrackDetail>");
            }
            return reply.Append("</TrackInfo>").ToString();
        }

        static string Event(DateTime when, string text, string city, string state, string zip)
        {
            return E("Date", when.ToString("MMMM d, yyyy", Inv)) + E("Time", when.ToString("HH:mm", Inv)) + E("Event", text) + E("City", city.ToUpperInvariant()) + E("State", state) + E("ZIPCode", Zip5(zip)) + E("Country", state.Length == 2 ? "" : state);
        }

        // Schedule, Change, Cancel, Inquiry and Availability of a carrier pickup; the pickups are kept
        // by confirmation number.
        string Pickup(string action, XmlElement r, string root)
        {
            string zip = T(r, "ZIP5");
            if (zip.Length != 5) throw new Refusal("-2147219361", "The ZIP code of the pickup address is required.");
            string confirmation = T(r, "ConfirmationNumber");
            XmlElement kept = null;
            if (action == "Change" || action == "Cancel" || action == "Inquiry")
            {
                if (!pickups.TryGetValue(confirmation, out kept) || kept.GetAttribute("Cancelled") == "1")
                    throw new Refusal("-2147219359", "No pickup " + confirmation + " is scheduled.");
            }
            if (action == "Schedule") confirmation = "WTC" + (Zip5(zip) + (++sequence).ToString("D5", Inv));
            // The pickup date is always the next weekday, regardless of the carrier's schedule or
            // holidays. The carrier route is "C" plus the last three ZIP digits rather than the
            // address's real route.
            DateTime date = DateTime.Today.AddDays(1);
            while (date.DayOfWeek == DayOfWeek.Saturday || date.DayOfWeek == DayOfWeek.Sunday) date = date.AddDays(1);
            string route = "C" + zip.Substring(2);
            XmlElement source = action == "Schedule" || action == "Change" ? r : kept ?? r;
            var reply = new StringBuilder("<" + root + ">");
            foreach (string name in new[] { "FirstName", "LastName", "FirmName", "SuiteOrApt", "Address2", "Urbanization", "City", "State", "ZIP5", "ZIP4", "Phone", "Extension" })
                reply.Append(E(name, T(source, name)));
            if (action != "Availability")
            {
                int weight = 0;
                foreach (XmlElement package in source.SelectNodes("Package"))
                {
                    reply.Append("<Package>" + E("ServiceType", T(package, "ServiceType")) + E("Count", T(package, "Count")) + "</Package>");
                    weight += int.Parse("0" + T(package, "Count"), Inv) * (T(package, "ServiceType") == "ExpressMail" ? 2 : 3);
                }
                reply.Append(E("EstimatedWeight", int.Parse("0" + T(source, "EstimatedWeight"), Inv) > 0 ? T(source, "EstimatedWeight") : weight.ToString(Inv)));
                reply.Append(E("PackageLocation", T(source, "PackageLocation")) + E("SpecialInstructions", T(source, "SpecialInstructions")) + E("ConfirmationNumber", confirmation));
            }
            reply.Append(E("DayOfWeek", date.DayOfWeek) + E("Date", date.ToString("M/d/yyyy", Inv)) + E("CarrierRoute", route));
            if (action == "Cancel") { kept.SetAttribute("Cancelled", "1"); reply.Append(E("Status", "Your pickup request was cancelled.")); }
            if (action == "Change") { pickups[confirmation] = r; reply.Append(E("Status", "Your pickup request was changed.")); }
            if (action == "Schedule") pickups[confirmation] = r;
            return reply.Append("</" + root + ">").ToString();
        }

        // ---- Endicia ----

        Account Authorize(string accountId, string passPhrase)
        {
            if (accountId.Length == 0) throw new Refusal("1001", "An AccountID is required.");
            Account account;
            // An account is opened the first time it is used, with the pass phrase it was given.
            if (!accounts.TryGetValue(accountId, out account)) accounts[accountId] = account = new Account { PassPhrase = passPhrase };
            // The real Endicia server refuses account IDs it has not issued. Here any ID opens an
            // account with a balance of zero, so labels fail as insufficient postage until
            // RecreditXML adds funds.
            if (account.PassPhrase != passPhrase) throw new Refusal("1002", "The pass phrase does not match the account.");
            return account;
        }

        string XmlInput(string method, XmlElement r)
        {
            Authorize(T(r, "AccountID"), T(r, "PassPhrase"));
            if (method == "StatusRequest")
            {
                string info = Track(T(r, "TrackingNumber"), T(r, "RequestType"));
                if (info.Contains("<Error>")) throw new Refusal("-2147219283", "The Postal Service could not locate the tracking information for your request.");
                return "<Status>0</Status>" + info;
            }
            string action = method == "CarrierPickupRequest" ? "Schedule" : method.Replace("CarrierPickup", "");
            var doc = new XmlDocument();
            XmlElement form = doc.CreateElement("Pickup");
            foreach (XmlNode child in r.ChildNodes)
            {
                string name = child.Name == "CompanyName" ? "FirmName" : child.Name == "Address" ? "Address2" : child.Name;
                XmlElement copy = doc.CreateElement(name);
                copy.InnerText = child.InnerText;
                form.AppendChild(copy);
            }
            string reply = Pickup(action, form, "Pickup");
            var parsed = Parse(reply);
            string status = action == "Schedule" ? "Scheduled" : T(parsed, "Status");
            return "<Status>" + SecurityElement.Escape(status) + "</Status>" + E("ConfirmationNumber", T(parsed, "ConfirmationNumber")) + E("CarrierRoute", T(parsed, "CarrierRoute")) + E("Date", T(parsed, "Date"));
        }

        string Endicia(string method, XmlElement r)
        {
            string requester = T(r, "RequesterID");
            if (requester.Length == 0) throw new Refusal("1000", "A RequesterID is required.");
            Account account = Authorize(T(r, "AccountID") + T(r, "CertifiedIntermediary/AccountID"), T(r, "PassPhrase") + T(r, "CertifiedIntermediary/PassPhrase"));
            string accountId = T(r, "AccountID") + T(r, "CertifiedIntermediary/AccountID");
            switch (method)
            {
                case "CalculatePostageRateXML":
                case "GetPostageLabelXML":
                {
                    // The international label sends ToCountryCode, the domestic one ToCountry.
                    string country = T(r, "ToCountryCode") + T(r, "ToCountry");
                    // Every international Endicia label is priced at zone 8, whatever the country.
                    int zone = r.Name == "LabelRequest" && country.Length > 0 && country != "US" ? 8 : Zone(T(r, "FromPostalCode"), T(r, "ToPostalCode"));
                    string mailClass = T(r, "MailClass");
                    int classId = Array.FindIndex(Classes, c => c.Replace(" ", "").Replace("-", "").StartsWith(mailClass.Replace("International", ""), StringComparison.OrdinalIgnoreCase) && c.Length > 0);
                    if (mailClass.EndsWith("International")) classId = mailClass.StartsWith("Express") ? 3 : 1;
                    if (mailClass == "First") classId = 0;
                    if (classId < 0) throw new Refusal("1101", "Mail class " + mailClass + " is not supported.");
                    decimal rate = Rate(classId, decimal.Parse("0" + T(r, "WeightOz"), Inv) / 16, zone);
                    if (rate < 0) throw new Refusal("1102", "The weight is over the limit of " + mailClass + ".");
                    if (method == "CalculatePostageRateXML")
                        return E("Zone", zone) + "<Postage>" + E("MailService", Classes[classId]) + E("Rate", Money(rate)) + "</Postage>";
                    if (account.Balance < rate) throw new Refusal("1103", "Insufficient postage: the balance is " + Money(account.Balance) + ".");
                    account.Balance -= rate;
                    Label label = Book(classId == 3 ? "EA" : "9405", T(r, "ToName"), T(r, "FromPostalCode"), T(r, "ToPostalCode"),
                        T(r, "FromCity"), T(r, "FromState"), T(r, "ToCity"), T(r, "ToState").Length > 0 ? T(r, "ToState") : T(r, "ToCountryCode"), rate, accountId, classId == 3);
                    string image = Png(Classes[classId], label.Number, new[] { T(r, "FromName"), T(r, "ReturnAddress1"), T(r, "FromCity") + " " + T(r, "FromState") + " " + T(r, "FromPostalCode") },
                        new[] { T(r, "ToName"), T(r, "ToAddress1"), T(r, "ToCity") + " " + T(r, "ToState") + " " + T(r, "ToPostalCode") }, T(r, "WeightOz") + " oz");
                    return E("Base64LabelImage", image) + "<Label><Image PartNumber=\"1\">" + image + "</Image></Label>" + E("TrackingNumber", label.Number) + E("FinalPostage", Money(rate))
                        + E("TransactionID", sequence) + E("TransactionDateTime", DateTime.Now.ToString("yyyyMMddHHmmss", Inv)) + E("PostmarkDate", DateTime.Today.ToString("yyyyMMdd", Inv))
                        + E("PostageBalance", Money(account.Balance));
                }
                case "ChangePassPhraseXML":
                    if (T(r, "NewPassPhrase").Length < 5) throw new Refusal("1201", "The new pass phrase must be at least 5 characters.");
                    account.PassPhrase = T(r, "NewPassPhrase");
                    return E("PostageBalance", Money(account.Balance));
                case "GetAccountStatusXML":
                    return "<CertifiedIntermediary>" + E("AccountID", accountId) + E("PostageBalance", Money(account.Balance)) + E("AccountStatus", "A") + "</CertifiedIntermediary>";
                case "RecreditXML":
                    decimal amount;
                    if (!decimal.TryParse(T(r, "RecreditAmount"), NumberStyles.Number, Inv, out amount) || amount <= 0) throw new Refusal("1301", "Invalid recredit amount.");
                    // The recredit is added at once with no payment taken, unlike a real account,
                    // which charges the amount to its payment method.
                    account.Balance += amount;
                    return "<CertifiedIntermediary>" + E("PostageBalance", Money(account.Balance)) + "</CertifiedIntermediary>";
                case "RefundXML":
                {
                    Label label = null;
                    string pic = T(r, "PICNumber"), transaction = T(r, "TransactionID");
                    foreach (Label l in labels.Values)
                        if (l.Account == accountId && (l.Number == pic || (transaction.Length > 0 && l.Number.EndsWith(transaction.PadLeft(6, '0') + (l.Number.EndsWith("US") ? "US" : ""))))) label = l;
                    bool approved = label != null && !label.Refunded;
                    if (approved) { label.Refunded = true; account.Balance += label.Postage; }
                    return E("IsApproved", approved ? "YES" : "NO") + E("PostageBalance", Money(account.Balance));
                }
            }
            throw new Refusal("1999", "Method " + method + " is not supported.");
        }
    }
}
