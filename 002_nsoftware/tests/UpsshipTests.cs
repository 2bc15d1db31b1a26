using System.ComponentModel;
using nsoftware.InShip;
using Xunit;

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
    }
}
