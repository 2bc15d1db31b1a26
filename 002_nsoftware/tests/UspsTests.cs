using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using nsoftware.core;
using nsoftware.InShip;
using Usps;
using Xunit;

namespace nsoftware.Tests
{
    // The USPS components as a caller sets them up, each job run through the component's engine
    // (behind the licence check) against the USPS stand-in on a free loopback port.
    public class UspsTests : IDisposable
    {
        readonly UspsService service;
        readonly string server;
        readonly string folder = Path.Combine(Path.GetTempPath(), "usps-tests-" + Guid.NewGuid().ToString("N"));

        public UspsTests()
        {
            TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            service = new UspsService(port);
            service.Start();
            server = service.Url;
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            service.Stop();
            Directory.Delete(folder, true);
        }

        void SignIn(USPSAccount account)
        {
            account.Server = server;
            account.UserId = "123SHOP";
            account.Password = "web-tools";
        }

        static void Fill(AddressDetail address, string street, string city, string state, string zip)
        {
            address.Address1 = street;
            address.City = city;
            address.State = state;
            address.ZipCode = zip;
        }

        static void Fill(ContactDetail contact, string first, string last)
        {
            contact.FirstName = first;
            contact.LastName = last;
            contact.Phone = "5551234567";
        }

        Uspsship Shipper(string fromZip, string toZip)
        {
            Uspsship ship = new Uspsship();
            SignIn(ship.USPSAccount);
            Fill(ship.SenderAddress, "100 Main Street", "Albany", "NY", fromZip);
            Fill(ship.SenderContact, "Sam", "Sender");
            Fill(ship.RecipientAddress, "42 Oak Avenue", "Denver", "CO", toZip);
            Fill(ship.RecipientContact, "Ann", "Smith");
            return ship;
        }

        [Fact]
        public void ValidateAddressNormalisesTheAddress()
        {
            Uspsaddress validator = new Uspsaddress();
            SignIn(validator.USPSAccount);
            Fill(validator.Address, "12 elm street", "Albany", "ny", "12207");
            validator.Company = "Acme";
            validator.obj.d();
            Assert.Equal("12 ELM ST", validator.Address.Address1);
            Assert.Equal("ALBANY", validator.Address.City);
            Assert.StartsWith("12207-", validator.Address.ZipCode);
            Assert.Equal(1, validator.Matches.Count);
            Assert.Equal("ACME", validator.Company);
        }

        [Fact]
        public void AnAddressTheServiceCannotMatchIsAnError()
        {
            Uspsaddress validator = new Uspsaddress();
            SignIn(validator.USPSAccount);
            Fill(validator.Address, "Elm Street", "Albany", "NY", "12207");
            telronex40eh error = Assert.Throws<telronex40eh>(() => validator.obj.d());
            Assert.Equal(527, error.a());
            Assert.Contains("Address Not Found", error.b());
        }

        [Fact]
        public void DomesticRatesFollowWeightAndZone()
        {
            Uspsrates rates = new Uspsrates();
            SignIn(rates.USPSAccount);
            rates.SenderAddress.ZipCode = "12207";
            rates.RecipientAddress.ZipCode = "80202";
            rates.RequestedService = ServiceTypes.stUSPSPriority;
            rates.Packages.Add(new PackageDetail { Weight = "3 lbs 4 oz" });
            rates.obj.l();
            Assert.Equal("7", rates.PostalZone);
            Assert.Equal(1, rates.Services.Count);
            Assert.Equal("Priority Mail", rates.Services[0].ServiceTypeDescription);
            Assert.Equal("20.40", rates.Services[0].ListNetCharge);  // 5.00 + 4 lbs x 0.55 x zone 7
        }

        [Fact]
        public void InternationalRatesListEachService()
        {
            Uspsrates rates = new Uspsrates();
            SignIn(rates.USPSAccount);
            rates.RecipientAddress.CountryCode = "Canada";
            rates.Packages.Add(new PackageDetail { Weight = "2 lbs 0 oz" });
            rates.obj.l();
            Assert.Equal(3, rates.Services.Count);
            Assert.Equal("Express Mail International", rates.Services[0].ServiceTypeDescription);
            Assert.Contains("Canada", rates.Prohibitions);
            Assert.Equal("PS Form 2976", rates.CustomsForms);
        }

        [Fact]
        public void EndiciaRateIsOneService()
        {
            Uspsrates rates = new Uspsrates();
            SignIn(rates.USPSAccount);
            rates.USPSAccount.AccountNumber = "800100";
            rates.PostageProvider = UspsratesPostageProviders.ppEndicia;
            rates.SenderAddress.ZipCode = "12207";
            rates.RecipientAddress.ZipCode = "12208";
            rates.RequestedService = ServiceTypes.stUSPSParcelPost;
            rates.Packages.Add(new PackageDetail { Weight = "40" });
            rates.obj.l();
            Assert.Equal("1", rates.PostalZone);
            Assert.Equal("Parcel Post", rates.Services[0].ServiceTypeDescription);
            Assert.Equal("5.85", rates.Services[0].ListNetCharge);  // 4.50 + 3 lbs x 0.45 x zone 1
        }

        [Fact]
        public void ShippingTimeFollowsTheDistance()
        {
            Uspsrates rates = new Uspsrates();
            SignIn(rates.USPSAccount);
            rates.SenderAddress.ZipCode = "12207";
            rates.RecipientAddress.ZipCode = "94105";
            rates.RequestedService = ServiceTypes.stUSPSPriority;
            rates.obj.s();
            Assert.Equal("4", rates.Days);  // Priority over zone 8
        }

        [Fact]
        public void ABadZipComesBackAsTheServiceError()
        {
            Uspsrates rates = new Uspsrates();
            SignIn(rates.USPSAccount);
            rates.SenderAddress.ZipCode = "ABCDE";
            rates.RecipientAddress.ZipCode = "94105";
            telronex40eh error = Assert.Throws<telronex40eh>(() => rates.obj.s());
            Assert.Equal(527, error.a());
            Assert.Equal("[-2147219498] Please enter a valid ZIP Code.", error.b());
        }

        [Fact]
        public void PackageLabelWritesTheImageAndTrackingNumber()
        {
            Uspsship ship = Shipper("12207", "80202");
            string file = Path.Combine(folder, "label.png");
            ship.ServiceType = ServiceTypes.stUSPSPriority;
            ship.Packages.Add(new PackageDetail { Weight = "1 lbs 4 oz", ShippingLabelFile = file });
            ship.obj.l();
            Assert.StartsWith("9402", ship.Packages[0].TrackingNumber);
            Assert.Equal("12.70", ship.Packages[0].NetCharge);  // 5.00 + 2 lbs (1 lb 4 oz rounded up) x 0.55 x zone 7
            byte[] png = File.ReadAllBytes(file);
            Assert.Equal(0x89, png[0]);
            Assert.Contains(ship.Packages[0].TrackingNumber, ship.CustomerReceipt);
        }

        [Fact]
        public void TrackingNumberOnlyHasNoLabel()
        {
            Uspsship ship = Shipper("12207", "80202");
            ship.Packages.Add(new PackageDetail { Weight = "0 lbs 8 oz", SignatureType = TSignatureTypes.stNoSignatureRequired });
            string number = ship.obj.j();
            Assert.StartsWith("9400", number);
            Assert.Equal("", ship.Packages[0].ShippingLabel);
        }

        [Fact]
        public void TrackShowsTheEventsOfALabel()
        {
            Uspsship ship = Shipper("12207", "80202");
            ship.Packages.Add(new PackageDetail { Weight = "0 lbs 8 oz", ShippingLabelFile = Path.Combine(folder, "t.png") });
            ship.obj.l();
            Uspstrack track = new Uspstrack();
            SignIn(track.USPSAccount);
            track.obj.a(ship.Packages[0].TrackingNumber);
            Assert.Equal(2, track.TrackEvents.Count);
            Assert.Equal("Accepted", track.TrackEvents[0].Status);
            Assert.Equal("Shipping Label Created", track.TrackEvents[1].Status);
            Assert.Equal("12207", track.TrackEvents[1].ZipCode);
            Assert.Equal("", track.PackageSignedBy);
        }

        [Fact]
        public void PickupIsScheduledChangedAndCancelled()
        {
            Uspsship ship = Shipper("12207", "80202");
            ship.CountPriority = 2;
            ship.PackageLocation = UspsshipPackageLocations.plFrontDoor;
            string confirmation = ship.obj.w();
            Assert.StartsWith("WTC12207", confirmation);
            ship.CountPriority = 0;
            ship.CountExpress = 0;
            ship.obj.f(confirmation);
            Assert.Equal(2, ship.CountPriority);
            Assert.Equal(6, ship.TotalWeight);  // 2 Priority packages of 3 lbs estimated
            ship.CountExpress = 1;
            Assert.Equal("Your pickup request was changed.", ship.obj.g(confirmation));
            ship.obj.f(confirmation);
            Assert.Equal(1, ship.CountExpress);
            Assert.Equal("Your pickup request was cancelled.", ship.obj.e(confirmation));
            Assert.Throws<telronex40eh>(() => ship.obj.f(confirmation));
        }

        [Fact]
        public void PickupAvailabilityGivesTheCarrierRoute()
        {
            Uspsship ship = Shipper("12207", "80202");
            ship.obj.ac();
            Assert.Equal("C207", ship.obj.be("CarrierRoute"));
        }

        Uspsshipintl Abroad()
        {
            Uspsshipintl intl = new Uspsshipintl();
            SignIn(intl.USPSAccount);
            Fill(intl.SenderAddress, "100 Main Street", "Albany", "NY", "12207");
            Fill(intl.SenderContact, "Sam", "Sender");
            Fill(intl.RecipientAddress, "10 Downing Street", "London", "", "SW1A 2AA");
            intl.RecipientAddress.CountryCode = "Great Britain";
            Fill(intl.RecipientContact, "Ann", "Smith");
            intl.Packages.Add(new PackageDetail { Weight = "2 lbs 8 oz", ShippingLabelFile = Path.Combine(folder, "intl.png") });
            intl.CustomsItems.Add(new CommodityDetail { Description = "Book", Quantity = 2, Value = "12.50", Weight = "1 lbs 0 oz" });
            return intl;
        }

        [Fact]
        public void InternationalLabelIsWrittenWithItsPostage()
        {
            Uspsshipintl intl = Abroad();
            intl.ServiceType = ServiceTypes.stUSPSPriorityMailInternational;
            intl.obj.t();
            Assert.StartsWith("CP", intl.Packages[0].TrackingNumber);
            Assert.EndsWith("US", intl.Packages[0].TrackingNumber);
            Assert.Equal("72.00", intl.Packages[0].NetCharge);  // 24 + 3 lbs x 3.20 x country group 5
            Assert.Equal("25.00", intl.TotalValue);
            Assert.Equal(0x89, File.ReadAllBytes(Path.Combine(folder, "intl.png"))[0]);
            Assert.True(File.Exists(Path.Combine(folder, "intl.page2.png")));
        }

        [Fact]
        public void CustomsFormIsWrittenForTheItems()
        {
            Uspsshipintl intl = Abroad();
            intl.CustomsFormFile = Path.Combine(folder, "cn22.png");
            intl.InstructionsFile = Path.Combine(folder, "cn22-instructions.png");
            intl.obj.g();
            Assert.StartsWith("LZ", intl.BarcodeNumber);
            Assert.Equal("25.00", intl.TotalValue);
            Assert.True(File.Exists(intl.CustomsFormFile));
            Assert.Equal(0x89, intl.InstructionsB[0]);
        }

        Uspsmgr Manager(string passPhrase)
        {
            Uspsmgr manager = new Uspsmgr();
            SignIn(manager.USPSAccount);
            manager.USPSAccount.AccountNumber = "800200";
            manager.USPSAccount.Password = passPhrase;
            return manager;
        }

        [Fact]
        public void RecreditAddsToTheBalance()
        {
            Uspsmgr manager = Manager("first phrase");
            manager.obj.b("25.00");
            manager.obj.b("10.50");
            Assert.Equal("35.50", manager.PostageBalance);
        }

        [Fact]
        public void AccountStatusReadsTheBalance()
        {
            Manager("first phrase").obj.b("12.00");
            Uspsmgr manager = Manager("first phrase");
            manager.obj.d();
            Assert.Equal("12.00", manager.PostageBalance);
        }

        [Fact]
        public void ChangedPassPhraseIsTheOneThatCounts()
        {
            Uspsmgr manager = Manager("first phrase");
            manager.obj.c("second phrase");
            Assert.Equal("second phrase", manager.USPSAccount.Password);
            manager.obj.d();
            telronex40eh error = Assert.Throws<telronex40eh>(() => Manager("first phrase").obj.d());
            Assert.Contains("pass phrase", error.b());
        }

        [Fact]
        public void EndiciaLabelSpendsPostageAndRefundReturnsIt()
        {
            Manager("phrase one").obj.b("20.00");
            Uspsship ship = Shipper("12207", "12208");
            ship.USPSAccount.AccountNumber = "800200";
            ship.USPSAccount.Password = "phrase one";
            ship.PostageProvider = UspsshipPostageProviders.ppEndicia;
            ship.ServiceType = ServiceTypes.stUSPSPriority;
            ship.Packages.Add(new PackageDetail { Weight = "16", ShippingLabelFile = Path.Combine(folder, "e.png") });
            ship.obj.l();
            Assert.Equal("5.55", ship.Packages[0].NetCharge);
            Assert.Equal("14.45", ship.obj.be("PostageBalance"));
            Uspsmgr manager = Manager("phrase one");
            Assert.True(manager.obj.a(ship.Packages[0].TrackingNumber, 0));
            Assert.Equal("20.00", manager.PostageBalance);
            Assert.False(manager.obj.a(ship.Packages[0].TrackingNumber, 0));
        }
    }
}
