// Asks FedEx, through the multi-carrier rates component, what a 3.5 lb package from Memphis to
// Albany costs. This build has no licence key, so GetRates ends in the licence refusal.
using System;
using nsoftware.InShip;

class Example
{
    static void Main()
    {
        Ezrates rates = new Ezrates();
        rates.Provider = EzratesProviders.pFedEx;
        rates.Account.Server = "http://127.0.0.1:8092/web-services";
        rates.Account.DeveloperKey = "devkey";
        rates.Account.Password = "secret";
        rates.Account.AccountNumber = "510087020";
        rates.Account.MeterNumber = "118543231";
        rates.SenderAddress.ZipCode = "38116";
        rates.RecipientAddress.ZipCode = "12207";
        rates.Packages.Add(new PackageDetail());
        rates.Packages[0].Weight = "3.5";
        try
        {
            rates.GetRates();
            foreach (ServiceDetail service in rates.Services)
            {
                Console.WriteLine(service.ServiceType + ": " + service.AccountNetCharge);
            }
        }
        catch (InShipException ex)
        {
            Console.WriteLine("GetRates failed: " + ex.Message);
        }
    }
}
