using System;
using System.Collections.Generic;
using System.ComponentModel;
using nsoftware.InShip;
using Xunit;

// Mono now and then crashes or hangs when these tests build components on several threads at
// once, so they run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace nsoftware.Tests
{
    public class UpsshipTests
    {
        // The component as dataSync's Form1 builds and fills it: with no licence key installed,
        // GetShipmentLabels ends in the licence refusal, which dataSync's InShipException handler
        // catches.
        [Fact]
        public void GetShipmentLabelsWithoutLicenceIsRefused()
        {
            using (Container components = new Container())
            {
                Upsship ups = new Upsship(components);
                ups.UPSAccount.Server = "http://127.0.0.1:8091/ups.app/xml/ShipConfirm";
                ups.UPSAccount.AccessKey = "KEY";
                ups.UPSAccount.AccountNumber = "A1B2C3";
                ups.UPSAccount.UserId = "user";
                ups.UPSAccount.Password = "secret";
                ups.Packages.Add(new PackageDetail());
                ups.Packages[0].PackagingType = TPackagingTypes.ptYourPackaging;
                ups.Packages[0].Reference = "42-1001";
                ups.Packages[0].Weight = "2.5";
                ups.SenderContact.Company = "Sample Outfitters";
                ups.SenderAddress.Address1 = "100 Main Street";
                ups.SenderAddress.ZipCode = "12345";
                ups.RecipientContact.FirstName = "Ann";
                ups.RecipientAddress.ZipCode = "54321";
                ups.ServiceType = ServiceTypes.stUPSGround;

                Assert.Throws<InShipLicenseException>(() => ups.GetShipmentLabels());
                Assert.Equal("", ups.Packages[0].TrackingNumber);
            }
        }

        // Each component's first public call ends in the licence refusal, whichever way its
        // constructor tests for a licence already in effect.
        [Fact]
        public void EveryComponentRefusesWithoutLicence()
        {
            Dictionary<string, Action> calls = new Dictionary<string, Action> {
                { "Ezaddress", () => new Ezaddress().Config("x") },
                { "Ezrates", () => new Ezrates().Config("x") },
                { "Ezship", () => new Ezship().Config("x") },
                { "Eztrack", () => new Eztrack().Config("x") },
                { "Fedexaddress", () => new Fedexaddress().Config("x") },
                { "Fedexmgr", () => new Fedexmgr().Subscribe() },
                { "Fedexrates", () => new Fedexrates().Config("x") },
                { "Fedextrack", () => new Fedextrack().Config("x") },
                { "Shiprequest", () => new Shiprequest().Config("x") },
                { "Upsaddress", () => new Upsaddress().Config("x") },
                { "Upsfreightrates", () => new Upsfreightrates().Config("x") },
                { "Upsfreightship", () => new Upsfreightship().Config("x") },
                { "Upsrates", () => new Upsrates().Config("x") },
                { "Upsshipintl", () => new Upsshipintl().Config("x") },
                { "Upstrack", () => new Upstrack().Config("x") },
                { "Uspsaddress", () => new Uspsaddress().Config("x") },
                { "Uspsmgr", () => new Uspsmgr().Config("x") },
                { "Uspsrates", () => new Uspsrates().Config("x") },
                { "Uspsship", () => new Uspsship().Config("x") },
                { "Uspsshipintl", () => new Uspsshipintl().Config("x") },
                { "Uspstrack", () => new Uspstrack().Config("x") },
            };
            List<string> passed = new List<string>();
            foreach (KeyValuePair<string, Action> call in calls)
            {
                try { call.Value(); passed.Add(call.Key); }
                catch (InShipLicenseException) { }
            }
            Assert.Empty(passed);
        }
    }
}
