/*
 * Builds XML subscription and user-registration requests for a registration web service, hands the
 * text to the inherited ab method, and copies the reply's meter number, registered services or
 * credential key and password back into v. Both e and f set requestType first, because
 * CheckRequired, WriteRequestHeader and the contact writer all branch on it. The contact and
 * address objects are replaceable fields; the string fields are cleared by dh, which the
 * constructor calls. Settings named CSPSolutionId and CustomerTransactionId are read or written
 * through dv, and warnings pass through di to the owner.
 */
using System;
using System.Windows.Forms;
#pragma warning disable 1591

namespace nsoftware.core
{
internal class telronex40o: telronex40gk
{
    /// <summary>
    /// Set only when the owner is a telronex40co; otherwise it stays null and di drops every
    /// message.
    /// </summary>
    internal telronex40co aif;
    private telronex40hp contact = new telronex40hp();
    private telronex40at address = new telronex40at();
    private telronex40be requestType = new telronex40be();
    private telronex40be cspSolutionId = new telronex40be();
    private telronex40be customerTransactionId = new telronex40be();
    /// <summary>
    /// Filled by e with service names joined by ", "; only dh clears it, so it is not emptied
    /// before e appends to it.
    /// </summary>
    private telronex40be registeredServices = new telronex40be();

    public telronex40o(Object owner, Object context)
		: base(owner, context)
    {
        if (owner is telronex40co)
        {
            aif = (telronex40co)owner;
        }

        // Errors of type telronex40eh while resetting during construction are swallowed so the object
        // is still created.
        try
        {
            dh();
        }
        catch (telronex40eh) { }
    }

    public telronex40hp d() { return contact; }
    public telronex40at b() { return address; }
    public void a(telronex40hp value) { contact = value; }
    public void a(telronex40at value) { address = value; }
    public string c() { return cspSolutionId.a(); }
    public string h() { return customerTransactionId.a(); }
    public string g() { return registeredServices.a(); }
    public void b(string value) { cspSolutionId.m(value); }
    public void a(string value) { customerTransactionId.m(value); }

    public override void dh()
    {
        base.dh();
        cspSolutionId.g();
        customerTransactionId.g();
        requestType.g();
        registeredServices.g();
    }

    public void e()
    {
        telronex40eu request = new telronex40eu();
        // requestType must be set before CheckRequired and WriteRequestHeader, since both compare
        // against it.
        requestType.m("SUBSCRIBE");

        this.CheckRequired();

        // the body of the request
        request.k("<?xml version=\"1.0\" encoding=\"UTF-8\" ?>\r\n");
        request.k("<SubscriptionRequest xmlns=\"http://fedex.com/ws/registration/v2\" " +
      "xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" " +
      "xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");

        WriteRequestHeader(request);
        // A CSP solution id switches the request to the certified-provider type and sends the id;
        // without one the traditional type is sent.
        if (cspSolutionId.e() > 0)
        {
            request.a("CspSolutionId", c());
            request.a("CspType", "CERTIFIED_SOLUTION_PROVIDER");
        }
        else
        {
            request.a("CspType", "TRADITIONAL_API");
        }

        request.b("Subscriber");

        request.a("AccountNumber", v.d());
        a(request, contact, "Contact");
        a(request, address, "Address");

        request.c("Subscriber");

        // The same address object is written a second time, here as the shipping address of the
        // account.
        a(request, address, "AccountShippingAddress");

        request.c("SubscriptionRequest");

        ab(request.a());
        // A fault is checked first, so aa handles the reply only when no fault path is present;
        // the meter number below is read in either case.
        if (((telronex40h)this).ap.h("/soapenv:Fault/"))
        {
            an("/soapenv:Fault/");
        }
        else if (((telronex40h)this).ap.h("/SubscriptionReply/"))
        {
            aa("/SubscriptionReply/");
        }

        v.i(this.b("/SubscriptionReply/", "MeterNumber"));
        int serviceCount = c("/SubscriptionReply/", "RegisteredServices");
        // Example: with three services A, B and C the result is "A, B, C"; no separator follows
        // the last entry, and a single service gets none.
        for (int i = 0; i < serviceCount; i++)
        {
            registeredServices.k(e("/SubscriptionReply/", c("/SubscriptionReply/",
      "RegisteredServices", i + 1)));
            if (serviceCount > 1 && i < serviceCount - 1)
            {
                registeredServices.k(", ");
            }
        }

        // After the reply, a zero bd result for v.b() while agd holds text turns that text into
        // error 527.
        if (bd(v.b()) == 0 && agd.e() > 0)
        {
            throw new telronex40eh(527, agd.a());
        }
    }

    public void f()
    {
        telronex40eu request = new telronex40eu();
        requestType.m("REGISTER");

        this.CheckRequired();

        request.k("<?xml version=\"1.0\" encoding=\"UTF-8\" ?>\r\n");
        request.k("<RegisterWebCspUserRequest xmlns=\"http://fedex.com/ws/registration/v2\" " +
      "xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" " +
      "xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
        WriteRequestHeader(request);

        // BillingAddress and the inner Address are both written from the one address field.
        a(request, address, "BillingAddress");
        request.b("UserContactAndAddress");
        a(request, contact, "Contact");
        a(request, address, "Address");
        request.c("UserContactAndAddress");

        request.c("RegisterWebCspUserRequest");

        ab(request.a());
        if (((telronex40h)this).ap.h("/soapenv:Fault/"))
        {
            an("/soapenv:Fault/");
        }
        else if (((telronex40h)this).ap.h("/RegisterWebCspUserReply/"))
        {
            aa("/RegisterWebCspUserReply/");
        }

        // The returned credential key and password are stored through v.c and v.g.
        v.c(this.b("/RegisterWebCspUserReply/Credential/", "Key"));
        v.g(this.b("/RegisterWebCspUserReply/Credential/", "Password"));

        if (bd(v.f()) == 0 && agd.e() > 0)
        {
            throw new telronex40eh(527, agd.a());
        }
    }

    private void WriteRequestHeader(telronex40eu request)
    {
        request.k("<WebAuthenticationDetail>\r\n");
        // CSP credentials are used when a solution id or a user key exists, or when registering;
        // registration sends only the CSP credential, while other requests add the user
        // credential.
        if (cspSolutionId.e() > 0 || bd(v.f()) > 0 || f(requestType.a(), "REGISTER") == 0)
        {
            request.k("<CspCredential>\r\n");
            request.a("Key", v.g());
            request.a("Password", v.j());
            request.k("</CspCredential>\r\n");
            if (f(requestType.a(), "REGISTER") != 0)
            {
                request.k("<UserCredential>\r\n");
                request.a("Key", v.f());
                request.a("Password", v.h());
                request.k("</UserCredential>\r\n");
            }
        }
        else
        {
            // With no CSP setup, the values from v.g and v.j are sent as the user credential
            // instead.
            request.k("<UserCredential>\r\n");
            request.a("Key", v.g());
            request.a("Password", v.j());
            request.k("</UserCredential>\r\n");
        }

        request.k("</WebAuthenticationDetail>\r\n<ClientDetail>\r\n");
        request.a("AccountNumber", v.d());

        // SUBSCRIBE writes an empty MeterNumber element; every other type sends v.b().
        if (f(requestType.a(), "SUBSCRIBE") == 0)
        {
            request.k("<MeterNumber/>\r\n");
        }
        else
        {
            request.a("MeterNumber", v.b());
        }

        request.a("ClientProductId", v.i());
        request.a("ClientProductVersion", v.e());
        request.k("<Localization>\r\n");
        request.a("LanguageCode", "en");
        request.a("LocaleCode", "en");
        request.k("</Localization>\r\n");
        request.k("</ClientDetail>\r\n");
        request.k("<TransactionDetail>\r\n");
        // A caller-set transaction id wins; otherwise each request type gets its own fixed text.
        if (customerTransactionId.e() > 0)
        {
            request.a("CustomerTransactionId", h());
        }
        else
        {
            if (f(requestType.a(), "SUBSCRIBE") == 0)
            {
                request.a("CustomerTransactionId", "Subscription request");
            }

            if (f(requestType.a(), "REGISTER") == 0)
            {
                request.a("CustomerTransactionId", "CSP User Registration request");
            }
        }

        // The service id and version 2.1.0 are fixed for every request.
        request.k("</TransactionDetail>\r\n<Version>\r\n<ServiceId>fcas</ServiceId>\r\n" +
      "<Major>2</Major>\r\n");
        request.k("<Intermediate>1</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n");
    }

    private void CheckRequired()
    {
        // Since requestType is SUBSCRIBE or REGISTER here, this makes the meter number mandatory
        // for REGISTER and fails with error 528.
        if (f(requestType.a(), "SUBSCRIBE") != 0 && bd(v.b()) == 0)
        {
            throw new telronex40eh(528, "Meter number is required.");
        }

        // For SUBSCRIBE a missing user key is only reported through di as a warning; nothing is
        // thrown.
        if (f(requestType.a(), "REGISTER") != 0 && bd(v.f()) == 0)
        {
            afx.k("CSP User Key and Password are required to be provided. \r\n");
            di(afx.a());
        }
    }

    protected internal void a(telronex40eu request, telronex40hp person, string elementName)
    {
        request.b(elementName);

        // SUBSCRIBE takes one PersonName from d(); other types nest first and last names.
        if (f(requestType.a(), "SUBSCRIBE") == 0)
        {
            request.a("PersonName", person.d());
        }
        else
        {
            request.b("PersonName");
            request.a("FirstName", person.g());
            request.a("LastName", person.f());
            request.c("PersonName");
        }

        request.a("CompanyName", person.i());
        request.a("PhoneNumber", person.a());
        request.a("EMailAddress", person.e());
        request.c(elementName);
    }

    protected internal override string dv(telronex40aa setting)
    {
        // For each known name, setting.b() selects a read that returns the current value;
        // otherwise the value from the setting is stored.
        if (setting.a("CSPSolutionId"))
        {
            if (setting.b())
            {
                return c();
            }
            else
            {
                b(setting.c());
            }
        }
        else if (setting.a("CustomerTransactionId"))
        {
            if (setting.b())
            {
                return h();
            }
            else
            {
                a(setting.f());
            }
        }
        else
        {
            return base.dv(setting);
        }

        // After a successful set, telronex40i0.io is returned in place of a value.
        return telronex40i0.io;
    }

    public override void di(string message)
    {
        // Messages are forwarded to the owner only when t is null and the owner was an telronex40co.
        if (((telronex40i0)this).t == null && aif != null)
        {
            aif.b(message);
        }
    }
}
}
