/*
 * Exercises each FedEx component against one local FedEx service, started on a free loopback port
 * and stopped in Dispose. SignIn points an account at that service, and Fill sets an address on
 * the engine's own address type; Book uses both. Book drives the ship engine directly, without a
 * component, to create a package. The tracking, proof-of-delivery and notification tests then look
 * that package up by the number Book returns. Book's daysAgo moves the ship date back, so those
 * tests see an older shipment. The error test needs no booking, because it expects the lookup of
 * an unknown number to fail.
 */
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using FedEx;
using nsoftware.core;
using nsoftware.InShip;
using Xunit;

namespace nsoftware.Tests
{
    // The FedEx components as a caller sets them up, each job run through the component's engine
    // (behind the licence check) against the FedEx stand-in on a free loopback port.
    public class FedExTests : IDisposable
    {
        readonly FedExService service;
        readonly string server;

        public FedExTests()
        {
            // The probe binds port 0 so the system picks a free port, then stops to release that
            // port for the service.
            TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            service = new FedExService(port);
            service.Start();
            server = service.Url;
        }

        public void Dispose()
        {
            service.Stop();
        }

        void SignIn(FedExAccount account)
        {
            account.Server = server;
            account.DeveloperKey = "devkey";
            account.Password = "secret";
            account.AccountNumber = "510087020";
            account.MeterNumber = "118543231";
        }

        /// <summary>
        /// Takes telronex40at, the type Book gets back from the ship engine's x and ai, rather than
        /// the components' AddressDetail. The last call receives the residential flag.
        /// </summary>
        static void Fill(telronex40at address, string street, string city, string state, string zip, bool residential)
        {
            address.d(street);
            address.b(city);
            address.c(state);
            address.e(zip);
            address.a("US");
            address.a(residential);
        }

        /// <summary>
        /// Books one package through the FedEx ship engine (the Ezship FedEx path), shipped the
        /// given number of days ago, and returns its tracking number.
        /// </summary>
        string Book(int daysAgo, string labelFile)
        {
            // Both constructor arguments are null, and the engine is used without a component
            // around it.
            telronex40id ship = new telronex40id(null, null);
            telronex40i4 account = new telronex40i4();
            // SignIn fills a FedExAccount built over account, and account itself is what gets
            // handed to ship.a.
            SignIn(new FedExAccount(account));
            ship.a(account);
            ship.d(13);
            // The ship date is today minus daysAgo, in yyyy-MM-dd form. The tracking tests book 5
            // days back and expect a delivered package; the notification test books 1 day back.
            ship.am(DateTime.Now.AddDays(-daysAgo).ToString("yyyy-MM-dd"));
            ship.af("09:00:00");
            ship.ay().a("Sam");
            ship.ay().c("Sender");
            ship.ay().f("5551234567");
            Fill(ship.x(), "100 Main Street", "Memphis", "TN", "38116", false);
            ship.z().a("Ann");
            ship.z().c("Smith");
            ship.z().f("5557654321");
            Fill(ship.ai(), "42 Oak Avenue", "Albany", "NY", "12207", true);
            telronex40de package = new telronex40de();
            package.t("3.5");
            package.l(labelFile);
            // The package object is kept, because after ship.e its number is read from package.aa
            // rather than from the engine.
            ship.aa().Add(package);
            ship.e();
            return package.aa();
        }

        [Fact]
        public void ValidateAddressAnswersTheNormalisedAddressWithItsScore()
        {
            Fedexaddress fedex = new Fedexaddress();
            SignIn(fedex.FedExAccount);
            fedex.Company = "Sample Outfitters";
            fedex.Address.Address1 = "100 main street";
            fedex.Address.City = "Memphis";
            fedex.Address.State = "tn";
            fedex.Address.ZipCode = "38116";
            fedex.Address.CountryCode = "US";

            fedex.obj.d();

            Assert.Equal(1, fedex.Matches.Count);
            MatchDetail match = fedex.Matches[0];
            Assert.Equal("100 MAIN ST", match.Address1);
            Assert.Equal("MEMPHIS", match.City);
            Assert.Equal("70", match.Quality);
            // Each normalised part appears in the change type, comma-separated, in street, city,
            // state order.
            Assert.Equal("STREET_NORMALIZED, CITY_NORMALIZED, STATE_NORMALIZED", match.ChangeType);
        }

        [Fact]
        public void FindLocationsListsThePlacesOfferingTheServicesAskedFor()
        {
            Fedexaddress fedex = new Fedexaddress();
            SignIn(fedex.FedExAccount);
            fedex.Address.City = "Memphis";
            fedex.Address.State = "TN";
            fedex.Address.ZipCode = "38116";
            fedex.Address.CountryCode = "US";
            // The option asks for location type 8, and below each returned location's ServiceFlags
            // is masked with the same 8.
            fedex.obj.be("LocationType=8");

            fedex.obj.g();

            // Ground service (bit 8): the express-only drop box is left out.
            Assert.Equal(4, fedex.Locations.Count);
            foreach (LocationDetail location in fedex.Locations)
            {
                Assert.Equal("38116", location.ZipCode);
                Assert.NotEqual(0, location.ServiceFlags & 8);
            }
            // Distances are compared as numbers, first against last, so the list must come back
            // nearest first.
            Assert.True(double.Parse(fedex.Locations[0].Distance) < double.Parse(fedex.Locations[3].Distance));
        }

        [Fact]
        public void SubscribeStoresTheMeterNumberInTheAccount()
        {
            Fedexmgr mgr = new Fedexmgr();
            SignIn(mgr.FedExAccount);
            // Clearing the meter number means a nine-digit value afterwards can only have come
            // from the call.
            mgr.FedExAccount.MeterNumber = "";
            mgr.SenderContact.FirstName = "Sam";
            mgr.SenderContact.LastName = "Sender";
            mgr.SenderAddress.Address1 = "100 Main Street";
            mgr.SenderAddress.ZipCode = "38116";
            mgr.SenderAddress.CountryCode = "US";

            mgr.obj.e();

            Assert.Matches("^[0-9]{9}$", mgr.FedExAccount.MeterNumber);
            Assert.Equal("EXPRESS_AND_GROUND, SMART_POST", mgr.RegisteredServices);
        }

        [Fact]
        public void RegisterCSPUserStoresTheIssuedKeyAndPassword()
        {
            Fedexmgr mgr = new Fedexmgr();
            SignIn(mgr.FedExAccount);
            mgr.SenderContact.FirstName = "Sam";
            mgr.SenderContact.LastName = "Sender";
            mgr.SenderContact.Email = "sam@example.com";
            mgr.SenderAddress.ZipCode = "38116";
            mgr.SenderAddress.CountryCode = "US";
            // The same subscribe call as in the previous test runs first, and only then is f
            // called.
            mgr.obj.e();

            mgr.obj.f();

            Assert.StartsWith("SEND", mgr.FedExAccount.CSPUserKey);
            Assert.StartsWith("P", mgr.FedExAccount.CSPUserPassword);
        }

        [Fact]
        public void GetRatesPricesEveryServiceByWeightAndZone()
        {
            Fedexrates rates = new Fedexrates();
            SignIn(rates.FedExAccount);
            rates.SenderAddress.ZipCode = "38116";
            rates.SenderAddress.CountryCode = "US";
            rates.RecipientAddress.ZipCode = "12207";
            rates.RecipientAddress.CountryCode = "US";
            rates.Packages.Add(new PackageDetail());
            // The package weight and the total weight are the same 4.2, and the worked ground
            // charge below counts them as 5 pounds.
            rates.Packages[0].Weight = "4.2";
            rates.TotalWeight = "4.2";

            // No ship date is set, so today's date goes out, with a time of day added.
            rates.obj.q();

            // A business recipient 262 apart in the first three digits: zone 4; every domestic
            // service but first overnight, with ground rather than home delivery.
            Assert.Equal(5, rates.Services.Count);
            ServiceDetail priority = rates.Services[0];
            ServiceDetail ground = rates.Services[4];
            Assert.Equal(ServiceTypes.stFedExPriorityOvernight, priority.ServiceType);
            Assert.Equal(ServiceTypes.stFedExGround, ground.ServiceType);
            Assert.Equal("4", ground.RateZone);
            // Ground: (7.10 + 0.62 x 5 pounds) x 1.30 = 13.26, fuel 8% = 1.06, account 12% off.
            Assert.Equal("13.26", ground.ListBaseCharge);
            Assert.Equal("14.32", ground.ListNetCharge);
            // The 12% comes off the base only: 13.26 x 0.88 = 11.67, plus the full fuel of 1.06,
            // gives 12.73. Taking 12% off the net 14.32 would give 12.60 instead.
            Assert.Equal("12.73", ground.AccountNetCharge);
            Assert.Equal("ONE_DAY", priority.TransitTime);
        }

        [Fact]
        public void ShipEngineBooksThePackageAndWritesItsLabel()
        {
            // A GUID in the name keeps runs apart, and the finally block removes the file even
            // when an assertion fails.
            string label = Path.Combine(Path.GetTempPath(), "fedex-label-" + Guid.NewGuid() + ".png");
            try
            {
                string trackingNumber = Book(0, label);

                Assert.Matches("^[0-9]{12}$", trackingNumber);
                byte[] png = File.ReadAllBytes(label);
                Assert.Equal(new byte[] { 0x89, (byte)'P', (byte)'N', (byte)'G' }, new[] { png[0], png[1], png[2], png[3] });
            }
            finally
            {
                File.Delete(label);
            }
        }

        [Fact]
        public void TrackShipmentReportsTheScansOfABookedPackage()
        {
            // An empty label path is passed, because this test reads only the tracking number.
            string trackingNumber = Book(5, "");
            Fedextrack track = new Fedextrack();
            SignIn(track.FedExAccount);

            track.obj.g(trackingNumber);

            Assert.Equal(1, track.PackageCount);
            Assert.Equal(trackingNumber, track.PackageTrackingNumber);
            Assert.Equal("Delivered", track.PackageDeliveryStatus);
            Assert.Equal("A.SMITH", track.PackageSignedBy);
            Assert.Equal("FedEx Express", track.CarrierCodeDescription);
            Assert.Equal("ALBANY", track.RecipientAddress.City.ToUpperInvariant());
            // Events run newest first: index 0 is the delivery, and index 4, the oldest, is at
            // Memphis, the sender city Book sets.
            Assert.Equal(5, track.TrackEvents.Count);
            Assert.Equal("Delivered", track.TrackEvents[0].Status);
            Assert.Equal("Memphis", track.TrackEvents[4].City);
        }

        [Fact]
        public void SaveProofOfDeliveryWritesTheLetterToTheFile()
        {
            string trackingNumber = Book(5, "");
            Fedextrack track = new Fedextrack();
            SignIn(track.FedExAccount);
            // The shipper account number is the same one SignIn gives.
            track.ShipperAccountNumber = "510087020";
            string file = Path.Combine(Path.GetTempPath(), "fedex-pod-" + Guid.NewGuid() + ".pdf");
            try
            {
                track.obj.a(trackingNumber, file);

                // ASCII decoding turns the file into text so the letter's lines can be searched
                // for.
                string pdf = Encoding.ASCII.GetString(File.ReadAllBytes(file));
                Assert.StartsWith("%PDF-", pdf);
                Assert.Contains("Tracking number: " + trackingNumber, pdf);
                Assert.Contains("Signed for by: A.SMITH", pdf);
            }
            finally
            {
                File.Delete(file);
            }
        }

        [Fact]
        public void FaxProofOfDeliveryReturnsTheFaxConfirmation()
        {
            // The notify entry carries a name and a fax number, and the returned confirmation is
            // the only result checked.
            string trackingNumber = Book(5, "");
            Fedextrack track = new Fedextrack();
            SignIn(track.FedExAccount);
            track.SenderContact.FirstName = "Sam";
            track.Notify.Add(new NotifyDetail());
            track.Notify[0].Name = "Ann Smith";
            track.Notify[0].Fax = "5557654300";

            string confirmation = track.obj.h(trackingNumber);

            Assert.Matches("^F[0-9]{8}$", confirmation);
        }

        [Fact]
        public void RequestEmailNotificationReadsTheDestinationOfTheShipment()
        {
            // One day back, unlike the five days of the tracking tests.
            string trackingNumber = Book(1, "");
            Fedextrack track = new Fedextrack();
            SignIn(track.FedExAccount);
            track.SenderContact.FirstName = "Sam";
            track.SenderContact.Email = "sam@example.com";
            track.Notify.Add(new NotifyDetail());
            track.Notify[0].Email = "ann@example.com";
            track.Notify[0].NotificationFlags = 5;

            track.obj.i(trackingNumber);

            // The test never sets a recipient on track, so these values are the ones Book shipped
            // to, read back by the call.
            Assert.Equal("Albany", track.RecipientAddress.City);
            Assert.Equal("12207", track.RecipientAddress.ZipCode);
            Assert.Equal("FedEx Express", track.CarrierCodeDescription);
        }

        [Fact]
        public void AnErrorNotificationBecomesTheEngineError()
        {
            Fedextrack track = new Fedextrack();
            SignIn(track.FedExAccount);

            // A twelve-digit number Book never issued. The reply's error notification comes back
            // as telronex40eh, with code 527 and the FedEx code and text in the message.
            telronex40eh error = Assert.Throws<telronex40eh>(() => track.obj.g("999999999999"));

            Assert.Equal(527, error.a());
            Assert.Contains("[9040] This tracking number cannot be found.", error.b());
        }
    }
}
