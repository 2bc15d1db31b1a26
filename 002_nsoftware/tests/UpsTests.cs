/*
 * Exercises the UPS ship, international ship, rate, track, address and freight components against
 * one local UPS service on a free loopback port. Every component is built with the shared
 * Container, so Dispose releases them all before it stops the service and deletes the temp folder
 * holding labels and forms. SignIn picks the service by path: ups.app/xml/ plus a kind such as
 * ShipConfirm, Rate, TimeInTransit, Track, AV or XAV. The freight tests overwrite Server with a
 * webservices path instead. Book ships two packages and returns the component. The void, error and
 * track tests reuse it, and the void tests point that same component at the Void path.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using nsoftware.core;
using nsoftware.InShip;
using Ups;
using Xunit;

namespace nsoftware.Tests
{
    // The UPS components as a caller sets them up, each job run through the component's engine
    // (behind the licence check) against the UPS stand-in on a free loopback port.
    public class UpsTests : IDisposable
    {
        readonly UpsService service;
        readonly string server;
        readonly string folder = Path.Combine(Path.GetTempPath(), "upstests-" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// Components are created with this container, so one Dispose of the container disposes all
        /// of them.
        /// </summary>
        readonly Container components = new Container();

        public UpsTests()
        {
            TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            service = new UpsService(port);
            service.Start();
            server = service.Url;
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            // Components are disposed first, while the service they use is still running, and the
            // folder goes last with everything written into it.
            components.Dispose();
            service.Stop();
            Directory.Delete(folder, true);
        }

        void SignIn(UPSAccount account, string kind)
        {
            // The kind becomes the last path segment, so "Track" gives server +
            // "ups.app/xml/Track"; an empty kind leaves the path ending in a slash.
            account.Server = server + "ups.app/xml/" + kind;
            account.AccessKey = "AK1234";
            account.UserId = "user";
            account.Password = "secret";
            account.AccountNumber = "A1B2C3";
        }

        static void Fill(AddressDetail address, string street, string city, string state, string zip)
        {
            address.Address1 = street;
            address.City = city;
            address.State = state;
            address.ZipCode = zip;
            address.CountryCode = "US";
        }

        /// <summary>
        /// Books two packages with Upsship as dataSync fills it and returns the component.
        /// </summary>
        Upsship Book()
        {
            Upsship ups = new Upsship(components);
            SignIn(ups.UPSAccount, "ShipConfirm");
            ups.SenderContact.Company = "Sample Outfitters";
            ups.SenderContact.Phone = "5551234567";
            Fill(ups.SenderAddress, "100 Main Street", "Albany", "NY", "12207");
            ups.RecipientContact.FirstName = "Ann";
            ups.RecipientContact.LastName = "Smith";
            ups.RecipientContact.Phone = "5557654321";
            Fill(ups.RecipientAddress, "42 Oak Avenue", "Madison", "WI", "53703");
            ups.ServiceType = ServiceTypes.stUPSGround;
            foreach (string weight in new[] { "2.5", "7" })
            {
                // Each pass builds one package. Its reference ends in the weight string's length:
                // "42-1003" for "2.5" and "42-1001" for "7". Its label goes to label2.5.gif or
                // label7.gif in the folder.
                PackageDetail package = new PackageDetail();
                package.PackagingType = TPackagingTypes.ptYourPackaging;
                package.Weight = weight;
                package.Reference = "42-100" + weight.Length;
                package.ShippingLabelFile = Path.Combine(folder, "label" + weight + ".gif");
                ups.Packages.Add(package);
            }
            ups.obj.a();
            return ups;
        }

        [Fact]
        public void UpsshipBooksEachPackageAndWritesItsLabel()
        {
            Upsship ups = Book();

            // The number begins with 1Z followed by the account number A1B2C3 that SignIn sets.
            Assert.StartsWith("1ZA1B2C303", ups.Packages[0].TrackingNumber);
            Assert.NotEqual(ups.Packages[0].TrackingNumber, ups.Packages[1].TrackingNumber);
            // The two packages get different numbers, and the master tracking number is the first
            // package's own.
            Assert.Equal(ups.Packages[0].TrackingNumber, ups.MasterTrackingNumber);
            foreach (PackageDetail package in ups.Packages)
            {
                byte[] label = File.ReadAllBytes(package.ShippingLabelFile);
                Assert.Equal("GIF8", System.Text.Encoding.ASCII.GetString(label, 0, 4));
            }
            // Ground from 122xx to 537xx is zone 6: (8.00 + 0.60 per further pound) x 1.32, for
            // 3 lb (12.14) and 7 lb (15.31).
            Assert.Equal("27.45", ups.TotalBaseCharge);

            // Booked again without a reset, the shipment is confirmed at the confirm address anew.
            string first = ups.MasterTrackingNumber;
            // Calling a again on the same component issues a new master number, so nothing from
            // the first booking is reused.
            ups.obj.a();
            Assert.NotEqual(first, ups.MasterTrackingNumber);
        }

        [Fact]
        public void UpsshipVoidsOnePackageThenTheShipment()
        {
            Upsship ups = Book();
            string master = ups.MasterTrackingNumber;
            // Only Server changes; the booked packages and the master number stay on the component
            // for the void calls.
            ups.UPSAccount.Server = server + "ups.app/xml/Void";

            // The two-argument a takes the master and the second package's number, after which the
            // status reads "Voided". Calling l with the master alone then gives "Success".
            ups.obj.a(master, ups.Packages[1].TrackingNumber);
            Assert.Equal("Voided", ups.ShipmentVoidStatus);
            ups.obj.l(master);
            Assert.Equal("Success", ups.ShipmentVoidStatus);
        }

        [Fact]
        public void AUpsErrorReplyBecomesTheComponentsError()
        {
            Upsship ups = Book();
            ups.UPSAccount.Server = server + "ups.app/xml/Void";
            ups.obj.l(ups.MasterTrackingNumber);

            // The stand-in accepts a void once; the second answers with its Response/Error.
            telronex40eh error = Assert.Throws<telronex40eh>(() => ups.obj.l(ups.MasterTrackingNumber));
            // Wrapping the caught telronex40eh in InShipUpsshipException exposes its code as Code
            // and its text as Message.
            InShipUpsshipException refused = new InShipUpsshipException(error);
            Assert.Equal(527, refused.Code);
            // The message puts "HardError:" before the bracketed UPS code and the text, which
            // names the master number.
            Assert.Equal("HardError:[190102] Shipment " + ups.MasterTrackingNumber + " has been voided already.", refused.Message);
        }

        [Fact]
        public void UpsshipintlBooksAndWritesTheInvoice()
        {
            Upsshipintl ups = new Upsshipintl(components);
            SignIn(ups.UPSAccount, "ShipConfirm");
            ups.SenderContact.Company = "Sample Outfitters";
            ups.SenderContact.Phone = "5551234567";
            Fill(ups.SenderAddress, "100 Main Street", "Albany", "NY", "12207");
            ups.RecipientContact.Company = "Maple Goods";
            ups.RecipientContact.Phone = "4165550100";
            ups.RecipientAddress.Address1 = "1 King Street West";
            ups.RecipientAddress.City = "Toronto";
            ups.RecipientAddress.State = "ON";
            ups.RecipientAddress.ZipCode = "M5H1A1";
            // A Canadian recipient makes this an international shipment, with sold-to and
            // commodity details for the invoice.
            ups.RecipientAddress.CountryCode = "CA";
            ups.ServiceType = ServiceTypes.stUPSStandard;
            ups.ShipmentDescription = "Wool socks";
            ups.FormTypes = 1;
            ups.SoldToContact.Company = "Maple Goods";
            ups.SoldToAddress.Address1 = "1 King Street West";
            ups.SoldToAddress.City = "Toronto";
            ups.SoldToAddress.ZipCode = "M5H1A1";
            ups.SoldToAddress.CountryCode = "CA";
            ups.CommercialInvoice.Number = "INV-7";
            ups.Commodities.Add(new CommodityDetail("Wool socks", "US", "6115.95", 12, "PR", "4.50"));
            PackageDetail package = new PackageDetail();
            package.PackagingType = TPackagingTypes.ptYourPackaging;
            package.Weight = "3";
            package.ShippingLabelFile = Path.Combine(folder, "intl.gif");
            ups.Packages.Add(package);
            // The forms file is separate from the label file; both are written by the call below,
            // and the forms file must start with "GIF8".
            ups.InternationalFormsFile = Path.Combine(folder, "invoice.gif");

            ups.obj.o();

            // The same 1Z and account start as the domestic booking, with "11" instead of "03"
            // after them.
            Assert.StartsWith("1ZA1B2C311", ups.Packages[0].TrackingNumber);
            Assert.True(File.Exists(ups.Packages[0].ShippingLabelFile));
            Assert.Equal("GIF8", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(ups.InternationalFormsFile), 0, 4));
        }

        [Fact]
        public void UpsratesShopsTheServicesForTheRoute()
        {
            Upsrates rates = new Upsrates(components);
            SignIn(rates.UPSAccount, "Rate");
            Fill(rates.SenderAddress, "100 Main Street", "Albany", "NY", "12207");
            Fill(rates.RecipientAddress, "42 Oak Avenue", "Madison", "WI", "53703");
            PackageDetail package = new PackageDetail();
            package.PackagingType = TPackagingTypes.ptYourPackaging;
            package.Weight = "4";
            rates.Packages.Add(package);

            rates.obj.l();

            ServiceDetail[] services = rates.Services.ToArray();
            // Seven services are quoted for this domestic route, and ground and next-day air must
            // each appear exactly once by type.
            Assert.Equal(7, services.Length);
            ServiceDetail ground = services.Single(s => s.ServiceType == ServiceTypes.stUPSGround);
            ServiceDetail nextDay = services.Single(s => s.ServiceType == ServiceTypes.stUPSNextDayAir);
            // Zone 6: (8.00 + 3 x 0.60) x 1.32 and (28.00 + 3 x 3.20) x 1.32.
            Assert.Equal("12.94", ground.ListNetCharge);
            Assert.Equal("49.63", nextDay.ListNetCharge);
            Assert.Equal("1", nextDay.TransitTime);

            // To Puerto Rico: the worldwide services keep their own types.
            rates.RecipientAddress.CountryCode = "PR";
            // The same component is rated again with only the country and ZIP changed. Services
            // then holds just the four worldwide services, in the listed order, with nothing left
            // from the first call.
            rates.RecipientAddress.ZipCode = "00901";
            rates.obj.l();
            Assert.Equal(new[] { ServiceTypes.stUPSWorldwideExpressPlus, ServiceTypes.stUPSWorldwideExpress, ServiceTypes.stUPSSaver, ServiceTypes.stUPSWorldwideExpedited },
                rates.Services.Select(s => s.ServiceType).ToArray());
        }

        [Fact]
        public void UpsratesGivesTheTimeInTransit()
        {
            Upsrates rates = new Upsrates(components);
            SignIn(rates.UPSAccount, "TimeInTransit");
            // The lower-case cities here are compared at the end against the upper-case form in
            // RecipientAddress, which is set from the reply.
            Fill(rates.SenderAddress, "100 Main Street", "albany", "NY", "12207");
            Fill(rates.RecipientAddress, "42 Oak Avenue", "madison", "WI", "53703");
            rates.TotalWeight = "4";
            // ShipDate is given as yyyyMMdd, the same form DeliveryDate comes back in.
            rates.ShipDate = "20240305";

            rates.obj.r();

            // The ground entry is picked by its description and must be the only one with it.
            ServiceDetail ground = rates.Services.Single(s => s.ServiceTypeDescription == "UPS Ground");
            Assert.Equal(5, ground.BusinessDays);
            Assert.Equal("20240312", ground.DeliveryDate);
            Assert.Equal("TUE", ground.DeliveryDay);
            Assert.Equal("MADISON", rates.RecipientAddress.City);
        }

        [Fact]
        public void UpstrackFollowsEachPackageOfAShipmentItBooked()
        {
            Upsship ups = Book();
            // Tracking uses its own component on the Track path, while ups stays the booked
            // shipment.
            Upstrack track = new Upstrack(components);
            SignIn(track.UPSAccount, "Track");

            track.IdentifierType = UpstrackIdentifierTypes.uitMasterTrackingNumber;
            // Tracking by master number returns both packages Book created.
            track.obj.f(ups.MasterTrackingNumber);

            Assert.Equal(ups.MasterTrackingNumber, track.MasterTrackingNumber);
            Assert.Equal(2, track.PackageCount);
            // PackageIndex 1 selects the second package, the 7-pound one, whose reference Book
            // ended in "1001" and whose weight reads "7".
            track.PackageIndex = 1;
            Assert.Equal("1001", track.PackageReferences);
            Assert.Equal(ups.Packages[1].TrackingNumber, track.PackageTrackingNumber);
            Assert.Equal("7", track.PackageWeight);
            Assert.Equal("Madison", track.RecipientAddress.City);
            TrackDetail booking = track.TrackEvents[0];
            Assert.Equal("BILLING INFORMATION RECEIVED", booking.Status);
            Assert.Equal("Albany", booking.City);
            // Nothing was signed for, so the configured signature is empty.
            Assert.Equal("", track.obj.be("PackageSignature"));

            // A new track of one package starts again at the first package.
            track.IdentifierType = UpstrackIdentifierTypes.uitPackageTrackingNumber;
            track.obj.f(ups.Packages[1].TrackingNumber);
            Assert.Equal(1, track.PackageCount);
            // The second track resets PackageIndex to 0, even though it was left at 1.
            Assert.Equal(0, track.PackageIndex);
            Assert.Equal(ups.Packages[1].TrackingNumber, track.PackageTrackingNumber);
        }

        [Fact]
        public void UpsaddressValidatesCityStateAndZip()
        {
            Upsaddress address = new Upsaddress(components);
            SignIn(address.UPSAccount, "AV");
            // The input has spaces and lower case; the match comes back trimmed and upper-case.
            address.Address.City = " albany ";
            address.Address.State = "ny";
            address.Address.ZipCode = "12207";

            address.obj.e();

            // Assert.Single fails if no match or more than one match comes back.
            MatchDetail match = Assert.Single(address.Matches);
            Assert.Equal("ALBANY", match.City);
            Assert.Equal("NY", match.State);
            // The ZIP comes back as a range, low and high joined by " - ", here the same ZIP
            // twice.
            Assert.Equal("12207 - 12207", match.ZipCode);
        }

        [Fact]
        public void UpsaddressValidatesAStreetAddress()
        {
            Upsaddress address = new Upsaddress(components);
            SignIn(address.UPSAccount, "XAV");
            Fill(address.Address, "1250 Oak Avenue Suite 4", "Madison", "WI", "53703");

            address.obj.e();

            MatchDetail match = Assert.Single(address.Matches);
            Assert.Equal("1250 OAK AVE STE 4", match.Address1);
            // The suite moves into Address1 in short form, and the ZIP gains a four-digit suffix.
            Assert.Equal("53703-1250", match.ZipCode);
            Assert.Equal("Commercial", match.ResidentialStatus);
        }

        [Fact]
        public void UpsaddressRefusesAnAddressWithoutMatches()
        {
            Upsaddress address = new Upsaddress(components);
            SignIn(address.UPSAccount, "XAV");
            // A street with no house number; the call fails with code 593 and leaves Matches
            // empty.
            Fill(address.Address, "Oak Avenue", "Madison", "WI", "53703");

            telronex40eh error = Assert.Throws<telronex40eh>(() => address.obj.e());
            Assert.Equal(593, error.a());
            Assert.Empty(address.Matches);
        }

        static void FillFreight(AddressDetail sender, AddressDetail recipient)
        {
            Fill(sender, "100 Main Street", "Albany", "NY", "12207");
            Fill(recipient, "42 Oak Avenue", "Madison", "WI", "53703");
        }

        [Fact]
        public void UpsfreightshipBooksAndWritesTheBillOfLading()
        {
            Upsfreightship freight = new Upsfreightship(components);
            // An empty kind is set first, and the next line replaces Server with the freight path.
            SignIn(freight.UPSAccount, "");
            freight.UPSAccount.Server = server + "webservices/FreightShip";
            freight.SenderContact.Company = "Sample Outfitters";
            freight.RecipientContact.Company = "Oak Supply";
            // FillFreight gives both freight tests the same sender and recipient as the parcel
            // tests, the zone 6 pair the charge comments use.
            FillFreight(freight.SenderAddress, freight.RecipientAddress);
            freight.HandlingUnit = "PLT:1";
            CommodityDetail crate = new CommodityDetail();
            crate.Description = "Shelving";
            crate.Weight = "480";
            crate.FreightClass = "85";
            crate.NumberOfPieces = 2;
            freight.Commodities.Add(crate);
            DocumentInfo bol = new DocumentInfo();
            bol.DocumentType = TFreightDocumentTypes.ftcUPSBOL;
            bol.FileName = Path.Combine(folder, "bol.gif");
            freight.Documents.Add(bol);

            freight.obj.e();

            Assert.Matches("^[0-9]{8}$", freight.BOLID);
            Assert.StartsWith("6", freight.ShipmentNumber);
            // The billable weight equals the single commodity's 480.
            Assert.Equal("480", freight.BillableWeight);
            // 480 lb at class 85 over zone 6: 4.8 x 18.00 x 0.85 x 1.6 = 117.50, so the 150.00
            // minimum; 30% of it is 45.00, plus 24% fuel.
            Assert.Equal("Gross Charges", freight.Charges[0].Description);
            Assert.Equal("150.00", freight.Charges[0].Value);
            // The total is 30% of the minimum plus 24% fuel on that amount: 45.00 x 1.24 = 55.80.
            Assert.Equal("55.80", freight.TotalCharge);
            // The bill of lading image is read back from the file name set on bol before the call.
            Assert.Equal("GIF8", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(bol.FileName), 0, 4));
        }

        [Fact]
        public void UpsfreightratesRatesByClassAndWeight()
        {
            Upsfreightrates freight = new Upsfreightrates(components);
            SignIn(freight.UPSAccount, "");
            freight.UPSAccount.Server = server + "webservices/FreightRate";
            freight.SenderName = "Sample Outfitters";
            freight.RecipientName = "Oak Supply";
            FillFreight(freight.SenderAddress, freight.RecipientAddress);
            freight.HandlingUnit = "PLT:1";
            CommodityDetail crate = new CommodityDetail();
            crate.Description = "Engine parts";
            crate.Weight = "1200";
            crate.FreightClass = "100";
            crate.NumberOfPieces = 1;
            freight.Commodities.Add(crate);

            freight.obj.c();

            // 12 x 18.00 x 1.00 x 1.6 = 345.60 gross; 103.68 after discount; 24.88 fuel.
            Assert.Equal("345.60", freight.Charges[0].Value);
            // 103.68 is 30% of 345.60, and 24.88 is 24% of 103.68 rounded; their sum, 128.56, is
            // the total.
            Assert.Equal("128.56", freight.TotalCharge);
            Assert.Equal("1200", freight.BillableWeight);
        }

        [Fact]
        public void AFreightFaultBecomesTheComponentsError()
        {
            Upsfreightrates freight = new Upsfreightrates(components);
            SignIn(freight.UPSAccount, "");
            freight.UPSAccount.Server = server + "webservices/FreightRate";
            // No commodity is added, and no names or handling unit are set.
            FillFreight(freight.SenderAddress, freight.RecipientAddress);

            telronex40eh error = Assert.Throws<telronex40eh>(() => freight.obj.c());
            Assert.Equal(527, error.a());
            // The fault's code and description come through in the message, in the bracketed form
            // checked here.
            Assert.Contains("Error Code: [9360550] Description: [At least one commodity is required.]", error.b());
        }
    }
}
