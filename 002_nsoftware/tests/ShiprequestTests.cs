/*
 * Sends raw carrier requests with Shiprequest to local USPS and UPS services on ports taken from
 * EzTests.FreePorts. It runs a USPS address check by GET and then by form POST, walking each reply
 * with XPath. It also calls a UPS path with no service behind it, which must fail with the HTTP
 * status as the error.
 */
using System;
using nsoftware.core;
using nsoftware.InShip;
using Ups;
using Usps;
using Xunit;

namespace nsoftware.Tests
{
    // Shiprequest as a caller sets it up, its requests run through its engine (behind the licence
    // check) against the carriers' stand-ins on free loopback ports.
    public class ShiprequestTests : IDisposable
    {
        readonly UspsService usps;
        readonly UpsService ups;

        public ShiprequestTests()
        {
            int[] ports = EzTests.FreePorts(2);
            usps = new UspsService(ports[0]);
            ups = new UpsService(ports[1]);
            usps.Start();
            ups.Start();
        }

        public void Dispose()
        {
            usps.Stop();
            ups.Stop();
        }

        static string Verify(string street, string zip)
        {
            // The ID "7" set here is the attribute value the walk below expects on the reply's
            // Address element.
            return "<AddressValidateRequest USERID=\"123SHOP\"><Address ID=\"7\"><Address1></Address1><Address2>" + street + "</Address2><City></City><State>NY</State><Zip5>" + zip + "</Zip5><Zip4></Zip4></Address></AddressValidateRequest>";
        }

        [Fact]
        public void GetAndFormPostRepliesAreWalkedAsXml()
        {
            Shiprequest request = new Shiprequest();
            request.Parameters.Add(new ShipParam("API", "AddressValidate"));
            request.Parameters.Add(new ShipParam("XML", Verify("12 elm street", "12207")));
            request.obj.b9(usps.Url);
            // The status line's second space-separated token is the numeric code, 200 here.
            Assert.Equal(200, int.Parse(request.StatusLine.Split(' ')[1]));
            request.XPath = "/AddressValidateResponse/Address";
            Assert.Equal("Address", request.XElement);
            Assert.Equal("AddressValidateResponse", request.XParent);
            Assert.Equal("ID", request.XAttributes[0].Name);
            Assert.Equal("7", request.XAttributes[0].Value);
            Assert.Equal("Address2", request.XChildren[2].Name);
            Assert.Equal("12 ELM ST", request.XChildren[2].XText);
            request.XPath = "[5]";
            Assert.Equal("NY", request.XText);

            // After the call on b, both parameters are added again before the POST.
            request.obj.b();
            request.ContentType = "application/x-www-form-urlencoded";
            request.Parameters.Add(new ShipParam("API", "AddressValidate"));
            request.Parameters.Add(new ShipParam("XML", Verify("7 oak avenue", "12210")));
            request.obj.b(usps.Url);
            // Form encoding turns each "<" in the XML into %3C, so the posted body shows the
            // request's opening tag in that form.
            Assert.Contains("API=AddressValidate&XML=%3CAddressValidateRequest", request.PostData);
            request.XPath = "/AddressValidateResponse/Address/Address2";
            Assert.Equal("7 OAK AVE", request.XText);
            // "../Zip5" moves from Address2 to its sibling Zip5.
            request.XPath = "../Zip5";
            Assert.Equal("12210", request.XText);
        }

        [Fact]
        public void AnHttpErrorStatusIsTheComponentsError()
        {
            Shiprequest request = new Shiprequest();
            // No service answers at this path, so the 404 reply becomes telronex40eh with 404 as
            // its code, and the reply body is kept in TransferredData.
            telronex40eh error = Assert.Throws<telronex40eh>(() => request.obj.b9(ups.Url + "ups.app/Track"));
            Assert.Equal(404, error.a());
            Assert.Equal("HTTP protocol error. 404 Not Found", error.b());
            Assert.Equal("No service at /ups.app/Track", request.TransferredData);
        }
    }
}
