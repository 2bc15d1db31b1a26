/*
 * Runs the multi-carrier address, rate, ship and track components once per provider against three
 * local carrier services, which the constructor starts on loopback ports and Dispose stops;
 * Dispose also deletes the per-instance temp folder. Shared helpers set every component up the
 * same way: SignIn points the account at the provider's server, Fill sets a US address, Weight
 * formats the weight the way each carrier takes it, and Shipper builds a ready shipment. Each test
 * casts its loop counter 0 to 2 straight to the component's provider enum, so the constants must
 * keep the order FedEx, UPS, USPS.
 */
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using FedEx;
using nsoftware.InShip;
using Ups;
using Usps;
using Xunit;

namespace nsoftware.Tests
{
    // The multi-carrier components as a caller sets them up, each job run through the component's
    // engine (behind the licence check) with Provider set to FedEx, UPS and USPS in turn, against
    // the three carriers' stand-ins on free loopback ports.
    public class EzTests : IDisposable
    {
        const int FedExProvider = 0, UpsProvider = 1, UspsProvider = 2;
        readonly FedExService fedex;
        readonly UpsService ups;
        readonly UspsService usps;
        /// <summary>
        /// A GUID in the name keeps each test instance's folder apart, and the ship tests write
        /// their label files here.
        /// </summary>
        readonly string folder = Path.Combine(Path.GetTempPath(), "eztests-" + Guid.NewGuid().ToString("N"));

        public EzTests()
        {
            // All three ports come from one FreePorts call, so they are distinct from each other.
            int[] ports = FreePorts(3);
            fedex = new FedExService(ports[0]);
            ups = new UpsService(ports[1]);
            usps = new UspsService(ports[2]);
            fedex.Start();
            ups.Start();
            usps.Start();
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            fedex.Stop();
            ups.Stop();
            usps.Stop();
            Directory.Delete(folder, true);
        }

        /// <summary>
        /// Distinct free loopback ports: the probes stay open until all are taken.
        /// </summary>
        internal static int[] FreePorts(int count)
        {
            TcpListener[] probes = new TcpListener[count];
            int[] ports = new int[count];
            for (int i = 0; i < count; i++)
            {
                probes[i] = new TcpListener(IPAddress.Loopback, 0);
                probes[i].Start();
                ports[i] = ((IPEndPoint)probes[i].LocalEndpoint).Port;
            }
            // Probes are stopped only after every one has bound, so no later probe can be handed a
            // port an earlier one holds.
            foreach (TcpListener probe in probes) probe.Stop();
            return ports;
        }

        /// <summary>
        /// One account for all three carriers; the server is the provider's stand-in (UPS: the
        /// service of the given kind).
        /// </summary>
        void SignIn(EzAccount account, int provider, string upsKind)
        {
            // FedEx and USPS use the service's base URL as it is. UPS appends "ups.app/xml/" and
            // the kind, so "Rate" gives ups.Url + "ups.app/xml/Rate". Every credential field is
            // set whatever the provider.
            account.Server = provider == FedExProvider ? fedex.Url : provider == UpsProvider ? ups.Url + "ups.app/xml/" + upsKind : usps.Url;
            account.DeveloperKey = "devkey";
            account.MeterNumber = "118543231";
            account.AccessKey = "AK1234";
            account.UserId = "123SHOP";
            account.Password = "secret";
            account.AccountNumber = "510087020";
        }

        static void Fill(AddressDetail address, string street, string city, string state, string zip)
        {
            address.Address1 = street;
            address.City = city;
            address.State = state;
            address.ZipCode = zip;
            address.CountryCode = "US";
        }

        static string Weight(int provider, int pounds)
        {
            // USPS takes pounds and ounces in one string, so 3 becomes "3 lbs 0 oz"; FedEx and UPS
            // get the bare "3".
            return provider == UspsProvider ? pounds + " lbs 0 oz" : pounds.ToString();
        }

        Ezship Shipper(int provider, string labelFile)
        {
            Ezship ship = new Ezship();
            ship.Provider = (EzshipProviders)provider;
            SignIn(ship.Account, provider, "ShipConfirm");
            ship.SenderContact.FirstName = "Sam";
            ship.SenderContact.LastName = "Sender";
            ship.SenderContact.Company = "Sample Outfitters";
            ship.SenderContact.Phone = "5551234567";
            Fill(ship.SenderAddress, "100 Main Street", "Albany", "NY", "12207");
            ship.RecipientContact.FirstName = "Ann";
            ship.RecipientContact.LastName = "Smith";
            ship.RecipientContact.Phone = "5557654321";
            Fill(ship.RecipientAddress, "42 Oak Avenue", "Denver", "CO", "80202");
            // Each provider gets one of its own services: FedEx Ground, UPS Ground or USPS
            // Priority.
            ship.ServiceType = provider == FedExProvider ? ServiceTypes.stFedExGround : provider == UpsProvider ? ServiceTypes.stUPSGround : ServiceTypes.stUSPSPriority;
            ship.Packages.Add(new PackageDetail { Weight = Weight(provider, 3), ShippingLabelFile = labelFile });
            return ship;
        }

        [Fact]
        public void EzaddressValidatesThroughEachCarrier()
        {
            for (int provider = FedExProvider; provider <= UspsProvider; provider++)
            {
                // A fresh component is made on each pass, so no matches from the previous provider
                // can remain when Matches is counted.
                Ezaddress validator = new Ezaddress();
                validator.Provider = (EzaddressProviders)provider;
                SignIn(validator.Account, provider, "XAV");
                Fill(validator.Address, "12 elm street", "albany", "ny", "12207");
                validator.obj.k();
                Assert.Equal(1, validator.Matches.Count);
                Assert.Equal("12 ELM ST", validator.Matches[0].Address1);
                Assert.Equal("ALBANY", validator.Matches[0].City);
                // StartsWith accepts anything after the five-digit ZIP, so a ZIP+4 form also
                // passes.
                Assert.StartsWith("12207", validator.Matches[0].ZipCode);
            }
        }

        [Fact]
        public void EzratesQuotesEachCarriersServicesByWeight()
        {
            string[] prefixes = { "stFedEx", "stUPS", "stUSPS" };
            for (int provider = FedExProvider; provider <= UspsProvider; provider++)
            {
                // first[0] and first[1] keep the net charge of the first listed service, for the
                // light package and then the heavy one.
                decimal[] first = new decimal[2];
                for (int i = 0; i < 2; i++)
                {
                    Ezrates rates = new Ezrates();
                    rates.Provider = (EzratesProviders)provider;
                    SignIn(rates.Account, provider, "Rate");
                    Fill(rates.SenderAddress, "100 Main Street", "Albany", "NY", "12207");
                    Fill(rates.RecipientAddress, "42 Oak Avenue", "Denver", "CO", "80202");
                    // 3 + 10 * i gives 3 pounds on the first pass and 13 on the second; for USPS
                    // the second reads "13 lbs 0 oz".
                    rates.Packages.Add(new PackageDetail { Weight = Weight(provider, 3 + 10 * i) });
                    rates.TotalWeight = rates.Packages[0].Weight;
                    rates.obj.k();
                    Assert.True(rates.Services.Count > 1);
                    foreach (ServiceDetail service in rates.Services)
                    {
                        Assert.StartsWith(prefixes[provider], service.ServiceType.ToString());
                    }
                    // Invariant culture parses the charge with a dot as the decimal separator,
                    // whatever the machine's culture.
                    first[i] = decimal.Parse(rates.Services[0].ListNetCharge, System.Globalization.CultureInfo.InvariantCulture);
                }
                Assert.True(first[1] > first[0], "13 lbs cost more than 3 lbs with provider " + provider);
            }
        }

        [Fact]
        public void EzshipWritesTheLabelAndTrackingNumberOfEachCarrier()
        {
            // Tracking patterns per provider: twelve digits for FedEx; for UPS, "1Z" followed by
            // the first six characters of the account number SignIn sets; a fixed leading "9402"
            // for USPS.
            string[] numbers = { @"^\d{12}$", "^1Z510087", "^9402" };
            // The four leading bytes are the PNG signature for FedEx and USPS and "GIF8" for UPS.
            byte[][] images = { new byte[] { 0x89, (byte)'P', (byte)'N', (byte)'G' }, new byte[] { (byte)'G', (byte)'I', (byte)'F', (byte)'8' }, new byte[] { 0x89, (byte)'P', (byte)'N', (byte)'G' } };
            for (int provider = FedExProvider; provider <= UspsProvider; provider++)
            {
                string file = Path.Combine(folder, "label" + provider);
                Ezship ship = Shipper(provider, file);
                ship.obj.c();
                Assert.Matches(numbers[provider], ship.Packages[0].TrackingNumber);
                byte[] label = File.ReadAllBytes(file);
                Assert.Equal(images[provider], new byte[] { label[0], label[1], label[2], label[3] });
            }
        }

        [Fact]
        public void EztrackFollowsAShipmentOfEachCarrier()
        {
            for (int provider = FedExProvider; provider <= UspsProvider; provider++)
            {
                // Each pass books its own shipment first, so the number tracked is one the carrier
                // service issued.
                Ezship ship = Shipper(provider, Path.Combine(folder, "track" + provider));
                ship.obj.c();
                string number = ship.Packages[0].TrackingNumber;
                Eztrack track = new Eztrack();
                track.Provider = (EztrackProviders)provider;
                if (provider == UpsProvider) track.IdentifierType = EztrackIdentifierTypes.itUPSPackageTrackingNumber;
                // The UPS kind "Track" gives ups.Url + "ups.app/xml/Track"; the other providers
                // ignore the kind.
                SignIn(track.Account, provider, "Track");
                track.obj.d(number);
                Assert.NotEqual(0, track.TrackEvents.Count);
                // The trailing true makes the comparison ignore case; the sender city Shipper sets
                // is Albany, and the first event must carry it.
                Assert.Equal("Albany", track.TrackEvents[0].City, true);
                if (provider != UspsProvider)
                {
                    Assert.Equal(1, track.PackageCount);
                    Assert.Equal(number, track.PackageTrackingNumber);
                }
            }
        }
    }
}
