/*
 * Builds postage-rate and transit-time requests, sends them through base-class helpers, and loads
 * the parsed answers back into this object's fields and lists. l() picks one of three rate paths:
 * CalculateEndiciaRate when au is 1, t() when the recipient's e() value is set and differs from
 * "US", and m() otherwise, which hands the reply to h() for parsing. Each rate path reads aze.d(0)
 * as its package and adds telronex40c7 entries to azf. s() is a separate transit-time request.
 * Private lookup methods turn service, container, size and mail-type codes into request strings
 * and back, and dv exposes the rate list and the rate-type setting.
 */
using System;
using nsoftware.core.j2cs;
namespace nsoftware.core {
/// <summary>
/// Holds the shipment state (sender, recipient, package list, service options) and the results of
/// the last rate or transit request, in fields that dt() resets.
/// </summary>
internal class telronex40ex : telronex40b6
{
    /// <summary>
    /// Package list; every request path casts element 0 to telronex40de and reads weight,
    /// dimensions, size and container from it.
    /// </summary>
    protected internal telronex40j aze = new telronex40j();
    /// <summary>
    /// Rate results list of telronex40c7 entries. h() and CalculateEndiciaRate clear it before
    /// filling it, and dv indexes into it.
    /// </summary>
    protected internal telronex40j azf = new telronex40j();
    private telronex40at recipient = new telronex40at();
    private telronex40at sender = new telronex40at();
    /// <summary>
    /// Compared with 1 to add the certified-mail and return-receipt service elements; dt() sets it
    /// back to 0.
    /// </summary>
    private int certifiedMail = 0;
    /// <summary>
    /// Service code checked by h(int): 0 or 70 through 84, where 0 produces "ALL" in the non-au
    /// request.
    /// </summary>
    private int serviceType = 0;
    private bool automationRate = false;
    private bool machinable = false;
    /// <summary>
    /// Text results parsed from the international reply (and zone and restrictions from the
    /// domestic or au 1 reply); the public getters return their current text.
    /// </summary>
    private telronex40be areasServed = new telronex40be();
    private telronex40be customsForms = new telronex40be();
    private telronex40be transitTime = new telronex40be();
    private telronex40be expressMail = new telronex40be();
    private telronex40be observations = new telronex40be();
    private telronex40be zone = new telronex40be();
    private telronex40be prohibitions = new telronex40be();
    private telronex40be restrictions = new telronex40be();
    private telronex40be sortType = new telronex40be();
    private telronex40be valueOfContents = new telronex40be();
    /// <summary>
    /// Pricing value sent in the au 1 request. It is only read and written through the "RateType"
    /// setting in dv, and dt() does not reset it.
    /// </summary>
    private telronex40be rateType = new telronex40be();
    /// <summary>
    /// Runs dt() so the fields start from their defaults, discarding any telronex40eh that reset
    /// throws.
    /// </summary>
    public telronex40ex(Object owner, Object context) : base(owner, context)
    {
        try {
            dt();
        } catch (telronex40eh) {
        }
    }
    public telronex40j p()
    {
        return aze;
    }
    public telronex40j w()
    {
        return azf;
    }
    public telronex40at r()
    {
        return recipient;
    }
    public telronex40at k()
    {
        return sender;
    }
    public void a(telronex40at value)
    {
        recipient = value;
    }
    public void b(telronex40at value)
    {
        sender = value;
    }
    /// <summary>
    /// Getters from here to o() return text stored by the last parsed reply or set through the
    /// setters; the zip getters read through sender and recipient.
    /// </summary>
    public String g()
    {
        return areasServed.a();
    }
    public String f()
    {
        return customsForms.a();
    }
    public String j()
    {
        return transitTime.a();
    }
    public String i()
    {
        return expressMail.a();
    }
    public bool b()
    {
        return machinable;
    }
    public String q()
    {
        return observations.a();
    }
    public String u()
    {
        return zone.a();
    }
    public String e()
    {
        return prohibitions.a();
    }
    public String n()
    {
        return recipient.d();
    }
    public int c()
    {
        return serviceType;
    }
    public String d()
    {
        return restrictions.a();
    }
    public String v()
    {
        return sender.d();
    }
    public String o()
    {
        return valueOfContents.a();
    }
    /// <summary>
    /// Sets the flag sent as Machinable in every request; h() also overwrites it from the reply.
    /// </summary>
    public void a(bool value)
    {
        machinable = value;
    }
    public void d(String value)
    {
        recipient.e(value);
    }
    /// <summary>
    /// Accepts 0 or 70 through 84 only. For example, 71 is stored, while 69 or 85 throws error 528
    /// and leaves the old value.
    /// </summary>
    public void h(int value)
    {
        if (!(value == 0 || value >= 70 && value <= 84)) {
            throw new telronex40eh(528, "Invalid Service Type.");
        }
        serviceType = value;
    }
    public void e(String value)
    {
        sender.e(value);
    }
    public void c(String value)
    {
        valueOfContents.m(value);
    }
    /// <summary>
    /// Chooses the rate request. au == 1 always uses CalculateEndiciaRate. Otherwise a recipient
    /// e() value of "CA" goes to t(), while an empty value or "US" goes to m().
    /// </summary>
    public void l()
    {
        if (au == 1) {
            CalculateEndiciaRate();
        }
        else {
            if (bd(recipient.e()) > 0 && g(recipient.e(), "US") != 0) {
                t();
            }
            else {
                m();
            }
        }
    }
    /// <summary>
    /// Validates the required inputs, then builds a single-package domestic XML rate request, sends
    /// it as "RateV4" and parses the reply with h().
    /// </summary>
    public void m()
    {
        telronex40de package = (telronex40de)aze.d(0);
        // The checks run before any request text is built, so a missing user id, zip or weight
        // throws error 593 without sending anything.
        if (bd(ay.b()) == 0) {
          throw new telronex40eh(593, "UserId is a required property.");
        }
        if (bd(sender.d()) == 0) {
          throw new telronex40eh(593, "Sender ZipCode is a required property.");
        }
        if (bd(recipient.d()) == 0) {
          throw new telronex40eh(593, "Recipient ZipCode is a required property.");
        }
        // The weight string must yield a nonzero pound or ounce part, e.g. "0 lbs 0 oz" is
        // rejected while "0 lbs 5 oz" passes.
        if (ag(package.p()) == 0 && ai(package.p()) == 0) {
          throw new telronex40eh(593, "You must specify a weight for this package in format \"N lbs N oz\".");
        }
        telronex40eu request = new telronex40eu(); request.a(false);
        request.k("<RateV4Request USERID=\"");
        request.k(ay.b());
        request.k("\"");
        // The PASSWORD attribute is added only when cc() is set; otherwise the tag carries USERID
        // alone.
        if (bd(cc()) > 0) {
          request.k(" PASSWORD=\"");
          request.k(cc());
          request.k("\"");
        }
        request.k(">\r\n");
        request.k("<Package ID=\"0\">\r\n");
        request.a("Service", ServiceName(c()), true);
        // FirstClassMailType is sent only for service 71, and its name comes from the same
        // package.n() value that also selects the Container name below.
        if (c() == 71) {
          request.a("FirstClassMailType", FirstClassMailTypeName(package.n()), true);
        }
        request.a("ZipOrigination", v(), true);
        request.a("ZipDestination", n(), true);
        request.a("Pounds", ag(package.p()), true);
        request.a("Ounces", ai(package.p()), true);
        request.a("Container", ContainerName(package.n()), true);
        request.a("Size", SizeName(package.b()), true);
        // If any of length, width, height or girth is positive, width, length and height are all
        // sent, with girth added only when it is positive.
        if (package.x() > 0 || package.l() > 0 || package.ae() > 0 || package.v() > 0) {
          request.a("Width", package.l());
          request.a("Length", package.x());
          request.a("Height", package.ae());
          if (package.v() > 0) {
            request.a("Girth", package.v());
          }
        }
        else {
          // Without dimensions, Priority (72) with a size of 1 or more (LARGE or OVERSIZE) is
          // refused before sending.
          if (c() == 72 && package.b() >= 1) {
            throw new telronex40eh(593, "Dimensions are required for large and oversized Priority Mail packages.");
          }
        }
        request.a("Machinable", (b() ? "TRUE" : "FALSE"));
        request.k("</Package>\r\n");
        request.k("</RateV4Request>");
        c(request.a(), "RateV4");
        h();
    }
    /// <summary>
    /// Parses the domestic rate reply. It copies echoed zip, weight, dimensions, flags, size and
    /// container back onto the sender, recipient and package, then rebuilds azf from the Postages
    /// list.
    /// </summary>
    public void h()
    {
        telronex40be response = new telronex40be();
        // Pulls the "Postage" part of the raw reply held in @as into response, which is then
        // loaded into the aw parser. A parse failure is rethrown with the same code but the
        // message "Error parsing Postage".
        a("Postage", @as.a(), response);
        try {
            aw.ac();
            aw.f(true);
            aw.r(response.a());
        }
        catch (telronex40eh ex) {
            throw new telronex40eh(ex.a(), "Error parsing Postage");
        }
        telronex40de package = (telronex40de)aze.d(0);
        telronex40be weight = new telronex40be();
        // Error path is checked first, before any field is copied back.
        ae("/RateV4Response/Package/Error");
        d(af("/RateV4Response/Package/ZipDestination"));
        e(af("/RateV4Response/Package/ZipOrigination"));
        // Weight is rebuilt in the same "N lbs N oz" form m() reads. A reply with Pounds 2 and
        // Ounces 8 stores "2 lbs 8 oz".
        weight.f(ah("/RateV4Response/Package/Pounds"));
        weight.k(" lbs ");
        weight.f(ah("/RateV4Response/Package/Ounces"));
        weight.k(" oz");
        package.t(weight.a());
        package.h(ah("/RateV4Response/Package/Width"));
        package.g(ah("/RateV4Response/Package/Length"));
        package.b(ah("/RateV4Response/Package/Height"));
        package.e(ah("/RateV4Response/Package/Girth"));
        // Machinable is true when the reply text compares equal to "TRUE" under g, and false
        // otherwise, including when it is missing.
        int machinableFlag = (g(af("/RateV4Response/Package/Machinable"), "TRUE") == 0 ? 1 : 0);
        this.a(machinableFlag != 0);
        telronex40be text = new telronex40be();
        text.m(af("/RateV4Response/Package/Size"));
        // Scans size codes 0 to 3 without breaking, so the last code whose SizeName matches wins.
        // A reply of "LARGE" sets size 1.
        for (int sizeIndex = 0; sizeIndex < 4; sizeIndex++) {
            if (text.n(SizeName(sizeIndex))) {
                package.d(sizeIndex);
            }
        }
        text.m(af("/RateV4Response/Package/Container"));
        // Same scan over container codes 0 to 31. Codes without a name in ContainerName map to the
        // empty string.
        for (int containerIndex = 0; containerIndex < 32; containerIndex++) {
            if (text.n(ContainerName(containerIndex))) {
                package.c(containerIndex);
            }
        }
        // A non-empty FirstClassMailType is written through the same package.c setter as the
        // container, so it replaces the container code found above. "FLAT" stores 3.
        text.m(af("/RateV4Response/Package/FirstClassMailType"));
        if (text.e() > 0) {
            package.c(FirstClassMailTypeFromName(text.a()));
        }
        zone.m(af("/RateV4Response/Package/Zone"));
        restrictions.m(af("/RateV4Response/Package/Restrictions"));
        azf.Clear();
        int count = 0;
        // If the Postages node cannot be selected, count stays 0 and azf is left empty rather than
        // failing.
        try {
            aw.o("/RateV4Response/Package/Postages");
            count = aw.o();
        }
        catch (telronex40eh) {
        }
        telronex40be path = new telronex40be();
        for (int index = 0; index < count; index++) {
            telronex40c7 rate = new telronex40c7();
            rate.g(b("/RateV4Response/Package/Postages/[%i]/MailService", index));
            rate.z(b("/RateV4Response/Package/Postages/[%i]/Rate", index));
            // The hand-built path uses index + 1, so entry index 0 is checked at "[1]". A missing
            // or empty CommercialRate is stored as "0.00".
            path.m("/RateV4Response/Package/Postages/[");
            path.f(index + 1);
            path.k("]/CommercialRate");
            if (aw.h(path.a())) {
                String commercialRate = af(path.a());
                rate.ac(bd(commercialRate) > 0 ? commercialRate : "0.00");
            }
            else {
                rate.ac("0.00");
            }
            // The service code comes from the entry's first attribute when it is CLASSID, mapped
            // through DomesticServiceFromClassId. A different attribute or any exception stores 0.
            try {
                b("/RateV4Response/Package/Postages/[%i]", index);
                String attributeName = aw.b(0);
                if (attributeName == null) {
                    rate.e(0);
                }
                if (f(attributeName, "CLASSID") == 0) {
                    rate.e(DomesticServiceFromClassId(bc(aw.c(0))));
                }
                else {
                    rate.e(0);
                }
            }
            catch (Exception) {
                rate.e(0);
            }
            azf.Add(rate);
        }
    }
    /// <summary>
    /// Builds and sends the international rate request ("IntlRateV2") for the first package, parses
    /// the reply into the text fields, and appends one rate per Services entry to azf.
    /// </summary>
    public void t()
    {
        telronex40eu request = new telronex40eu();
        request.a(false);
        telronex40de package = (telronex40de)aze.d(0);
        request.k("<");
        request.k("IntlRateV2Request");
        request.k(" USERID=\"");
        request.k(ay.b());
        request.k("\"");
        if (bd(cc()) > 0) {
          request.k(" PASSWORD=\"");
          request.k(ay.e());
          request.k("\"");
        }
        request.k(">\r\n");
        request.k("<Package ID=\"0\">\r\n");
        request.a("Pounds", ag(package.p()), true);
        request.a("Ounces", ai(package.p()), true);
        // Machinable is sent without the trailing true argument that most other elements here pass
        // to request.a.
        request.a("Machinable", (b() ? "TRUE" : "FALSE"));
        request.a("MailType", IntlMailTypeName(package.n()), true);
        request.a("ValueOfContents", o(), true);
        request.a("Country", recipient.e(), true);
        request.a("Container", ContainerName(package.n()), true);
        request.a("Size", SizeName(package.b()), true);
        // All four dimensions are always sent here, zero or not, unlike m(), which omits them when
        // all are zero.
        request.a("Width", package.l(), true);
        request.a("Length", package.x(), true);
        request.a("Height", package.ae(), true);
        request.a("Girth", package.v(), true);
        // CommercialFlag Y is added only when br() is true, the same flag that picks commercial
        // names in ServiceName.
        if (br()) {
          request.a("CommercialFlag", "Y");
        }
        request.k("</Package>\r\n");
        request.k("</IntlRateV2Request>\r\n");
        c(request.a(), "IntlRateV2");
        telronex40be response = new telronex40be();
        // Extracts the "Service" part of the reply in @as. A load failure is rethrown as "Error
        // parsing Services" with the original code.
        a("Service", @as.a(), response);
        try {
          aw.ac();
          aw.f(true);
          aw.r(response.a());
        }
        catch (telronex40eh ex) {
            throw new telronex40eh(ex.a(), "Error parsing Services");
        }
        ae("/IntlRateV2Response/Package/Error");
        // Restrictions, prohibitions, observations, customs forms, express-mail and areas-served
        // texts come straight from the reply and are returned by the getters above.
        restrictions.m(af("/IntlRateV2Response/Package/Restrictions"));
        prohibitions.m(af("/IntlRateV2Response/Package/Prohibitions"));
        observations.m(af("/IntlRateV2Response/Package/Observations"));
        customsForms.m(af("/IntlRateV2Response/Package/CustomsForms"));
        expressMail.m(af("/IntlRateV2Response/Package/ExpressMail"));
        areasServed.m(af("/IntlRateV2Response/Package/AreasServed"));
        int count = 0;
        // A missing Services node leaves count at 0, so no rates are added.
        try {
          aw.o("/IntlRateV2Response/Package/Services");
          count = aw.o();
        }
        catch (telronex40eh) {
        }
        telronex40be path = new telronex40be();
        for (int index = 0; index < count; index++) {
            telronex40c7 rate = new telronex40c7();
            // Each service entry fills postage, commitments, description, limits, mail type,
            // insurance and indemnity on a new rate, read by zero-based index through b.
            rate.z(b("/IntlRateV2Response/Package/Services/[%i]/Postage", index));
            rate.u(b("/IntlRateV2Response/Package/Services/[%i]/SvcCommitments", index));
            rate.g(b("/IntlRateV2Response/Package/Services/[%i]/SvcDescription", index));
            rate.y(b("/IntlRateV2Response/Package/Services/[%i]/MaxDimensions", index));
            rate.x(b("/IntlRateV2Response/Package/Services/[%i]/MaxWeight", index));
            rate.v(b("/IntlRateV2Response/Package/Services/[%i]/MailType", index));
            rate.e(b("/IntlRateV2Response/Package/Services/[%i]/Insurance", index));
            rate.t(b("/IntlRateV2Response/Package/Services/[%i]/InsComment", index));
            rate.n(b("/IntlRateV2Response/Package/Services/[%i]/ParcelIndemnityCoverage", index));
            // CommercialPostage uses a 1-based hand-built path like h(); absent or empty gives
            // "0.00".
            path.m("/IntlRateV2Response/Package/Services/[");
            path.f(index + 1);
            path.k("]/CommercialPostage");
            if (aw.h(path.a())) {
                String commercialPostage = af(path.a());
                rate.ac(bd(commercialPostage) > 0 ? commercialPostage : "0.00");
            }
            else {
                rate.ac("0.00");
            }
            // The first attribute must be ID for the service code to be mapped via
            // IntlServiceFromServiceId; otherwise, or on any exception, the code is 0.
            try {
              b("/IntlRateV2Response/Package/Services/[%i]", index);
              String attributeName = aw.b(0);
              if (attributeName == null) {
                rate.e(0);
              }
              if (f(attributeName, "ID") == 0) {
                rate.e(IntlServiceFromServiceId(bc(aw.c(0))));
              }
              else {
                rate.e(0);
              }
            }
            catch (Exception) {
              rate.e(0);
            }
            azf.Add(rate);
        }
    }
    /// <summary>
    /// Rate path used when au is 1. It builds one PostageRateRequest from the account, package and
    /// service options, sends it, and stores exactly one rate plus the zone.
    /// </summary>
    private void CalculateEndiciaRate()
    {
        // Service 0 is refused here because ServiceName returns an empty MailClass for 0 when au
        // is 1.
        if (serviceType == 0) {
            throw new telronex40eh(528, "Invalid Service Type.  Endicia requires a specific service type.");
        }
        telronex40eu request = new telronex40eu();
        request.a(false);
        telronex40de package = (telronex40de)aze.d(0);
        request.m("<PostageRateRequest>\r\n");
        request.a("RequesterID", ay.b());
        request.k("<CertifiedIntermediary>\r\n");
        request.a("AccountID", ay.d());
        request.a("PassPhrase", ay.e());
        request.k("</CertifiedIntermediary>\r\n");
        request.a("MailClass", ServiceName(serviceType));
        request.a("Pricing", rateType.a());
        // WeightOz takes the package's p() text as is, the same value m() splits into pounds and
        // ounces.
        request.a("WeightOz", package.p());
        // Hands the request and package to the overload a(telronex40eu, telronex40de) before
        // dimensions are written.
        a(request, package);
        // MailpieceDimensions is written only when length, width or height is nonzero; girth is
        // not sent on this path.
        if (package.x() != 0 || package.l() != 0 || package.ae() != 0) {
            request.k("<MailpieceDimensions>\r\n");
            request.a("Length", package.x());
            request.a("Width", package.l());
            request.a("Height", package.ae());
            request.k("</MailpieceDimensions>\r\n");
        }
        request.a("AutomationRate", (automationRate ? "TRUE" : "FALSE"));
        request.a("Machinable", (machinable ? "TRUE" : "FALSE"));
        request.a("SortType", sortType.a());
        request.k("<Services>\r\n");
        if (certifiedMail == 1) {
          request.a("CertifiedMail", "ON");
          request.a("ElectronicReturnReceipt", "");
        }
        request.a("DeliveryConfirmation", "");
        // Insurance is ON when package.j() passes the bd check, else OFF.
        request.a("InsuredMail", (bd(package.j()) > 0 ? "ON" : "OFF"));
        // SignatureConfirmation is omitted for package.a() == 0, OFF for 4 and ON for any other
        // value, e.g. 2 gives ON.
        if (package.a() != 0) {
          request.a("SignatureConfirmation", (package.a() == 4 ? "OFF" : "ON"));
        }
        request.k("</Services>\r\n");
        request.a("Value", valueOfContents.a());
        request.a("FromPostalCode", sender.d());
        request.a("ToPostalCode", recipient.d());
        request.a("ToCountry", recipient.e());
        request.k("</PostageRateRequest>\r\n");
        // Sends the request as "CalculatePostageRateXML" with "/Status" and "/ErrorMessage" as the
        // status and error paths, before any reply field is read.
        a("postageRateRequestXML", request.a(), "CalculatePostageRateXML", false, "/Status", "/ErrorMessage");
        zone.m(b("/PostageRateResponse", "/Zone"));
        azf.Clear();
        // The reply yields one rate: the MailService text is kept as given, and its service code
        // is derived from that same text.
        telronex40c7 rate = new telronex40c7();
        rate.g(af("/PostageRateResponse/Postage/MailService")); 
        rate.e(ServiceFromMailServiceName(af("/PostageRateResponse/Postage/MailService"))); 
        rate.z(af("/PostageRateResponse/Postage/Rate")); 
        azf.Add(rate);
    }
    /// <summary>
    /// Transit-time lookup for the non-au mode: picks a request type from the service, sends origin
    /// and destination zips, and stores the echoed zips and the days or commitment text.
    /// </summary>
    public void s()
    {
        if (au != 1) {
            String requestName = telronex40i0.io;
            // Priority (72) and Express (70) have their own request types; every other code,
            // including 0, uses "StandardBRequest".
            if (c() == 72) {
                requestName = "PriorityMailRequest";
            }
            else {
                if (c() == 70) {
                    requestName = "ExpressMailCommitmentRequest";
                }
                else {
                    requestName = "StandardBRequest";
                }
            }
            telronex40eu request = new telronex40eu();
            request.a(false);
            request.k("<");
            request.k(requestName);
            request.k(" USERID=\"");
            request.k(ay.b());
            request.k("\" PASSWORD=\"");
            request.k(ay.e());
            request.k("\">");
            // The Express request uses upper-case ZIP element names and an empty Date element, so
            // the reply is read with the matching names below.
            if (c() == 70) {
                request.a("OriginZIP", sender.d());
                request.a("DestinationZIP", recipient.d());
                request.k("<Date></Date>");
            }
            else {
                request.a("OriginZip", sender.d());
                request.a("DestinationZip", recipient.d());
            }
            request.c(requestName);
            if (c() == 72) {
                c(request.a(), "PriorityMail");
            }
            else {
                if (c() == 70) {
                    c(request.a(), "ExpressMailCommitment");
                }
                else {
                    c(request.a(), "StandardB");
                }
            }
            // The zips are overwritten with the values echoed by the reply, so sender and
            // recipient reflect what the service returned.
            if (c() == 70) {
                sender.e(b("", "/OriginZIP"));
                recipient.e(b("", "/DestinationZIP"));
                transitTime.m(b("", "/Commitment/CommitmentSequence"));
                // Trims the Express commitment text with a(2, 3) after storing it; the other
                // services store Days unchanged.
                transitTime.a(2, 3);
            }
            else {
                sender.e(b("", "/OriginZip"));
                recipient.e(b("", "/DestinationZip"));
                transitTime.m(b("", "/Days"));
            }
        }
        else {
            // au == 1 has no transit request; the call fails with error 528 and changes nothing.
            throw new telronex40eh(528, "Endicia does not support this functionality.");
        }
    }
    /// <summary>
    /// Restores defaults: texts cleared, lists emptied, service 0, certifiedMail 0, automationRate
    /// false and machinable true. base.dt() runs last so the base state is reset after these
    /// fields.
    /// </summary>
    public override void dt()
    {
        areasServed.g();
        automationRate = false;
        customsForms.g();
        transitTime.g();
        certifiedMail = 0;
        expressMail.g();
        machinable = true;
        observations.g();
        aze.Clear();
        azf.Clear();
        zone.g();
        prohibitions.g();
        recipient.a();
        serviceType = 0;
        restrictions.g();
        sender.a();
        sortType.g();
        valueOfContents.g();
        base.dt();
    }
    /// <summary>
    /// Size code to request text: 0 REGULAR, 1 LARGE, 2 OVERSIZE, anything else empty. h() uses it
    /// in reverse to read the reply's Size.
    /// </summary>
    private String SizeName(int size)
    {
        switch (size) {
        case 0:
            return "REGULAR";
        case 1:
            return "LARGE";
        case 2:
            return "OVERSIZE";
        default:
            return "";
        }
    }
    /// <summary>
    /// Service code to the name each mode expects. au == 1 gets short names, and the other mode
    /// adds COMMERCIAL, SH or HFP suffixes from br(), b5() and bl().
    /// </summary>
    private String ServiceName(int service)
    {
        switch (service) {
        case 70:
            if (au == 1) {
                return "Express";
            }
            else {
                // Order matters: b5 is tested before bl. With br and b5 both true, service 70
                // becomes "EXPRESS SH COMMERCIAL" even if bl is also true.
                if (b5() && br()) {
                    return "EXPRESS SH COMMERCIAL";
                }
                else {
                    if (bl() && br()) {
                        return "EXPRESS HFP COMMERCIAL";
                    }
                    else {
                        if (br()) {
                            return "EXPRESS COMMERCIAL";
                        }
                        else {
                            if (b5()) {
                                return "EXPRESS SH";
                            }
                            else {
                                if (bl()) {
                                    return "EXPRESS HFP";
                                }
                                else {
                                    return "EXPRESS";
                                }
                            }
                        }
                    }
                }
            }
        case 72:
            if (au == 1) {
                return "Priority";
            }
            else {
                if (br()) {
                    return (bl() ? "PRIORITY HFP COMMERCIAL" : "PRIORITY COMMERCIAL");
                }
                else {
                    return "PRIORITY";
                }
            }
        case 71:
            if (au == 1) {
                return "First";
            }
            else {
                if (br()) {
                    return (bl() ? "FIRST CLASS HFP COMMERCIAL" : "FIRST CLASS COMMERCIAL");
                }
                else {
                    return "FIRST CLASS";
                }
            }
        case 73:
            return (au == 1 ? "ParcelPost" : "PARCEL");
        // Code 74 has no name in either mode. Codes 79 to 84 are named only when au is 1, and 0
        // and 77 only in the other mode.
        case 74:
            return "";
        case 75:
            return (au == 1 ? "MediaMail" : "MEDIA");
        case 76:
            return (au == 1 ? "LibraryMail" : "LIBRARY");
        case 0:
            return (au == 1 ? "" : "ALL");
        case 77:
            return (au == 1 ? "" : "ONLINE");
        case 79:
            return (au == 1 ? "ParcelSelect" : "");
        case 80:
            return (au == 1 ? "CriticalMail" : "");
        case 81:
            return (au == 1 ? "StandardMail" : "");
        case 82:
            return (au == 1 ? "ExpressMailInternational" : "");
        case 84:
            return (au == 1 ? "PriorityMailInternational" : "");
        case 83:
            return (au == 1 ? "FirstClassMailInternational" : "");
        default:
            return "";
        }
    }
    /// <summary>
    /// Maps the MailService text from the au 1 reply to a service code. Domestic names are tested
    /// first with f and international names with e, and unmatched text gives 0.
    /// </summary>
    private int ServiceFromMailServiceName(String name)
    {
        telronex40be text = new telronex40be();
        text.m(name);
        if (text.f("Priority Mail")) {
            return 72;
        }
        else {
            if (text.f("First-Class Mail")) {
                return 71;
            }
            else {
                if (text.f("Parcel Post")) {
                    return 73;
                }
                else {
                    if (text.f("Media Mail")) {
                        return 75;
                    }
                    else {
                        if (text.f("Library Mail")) {
                            return 76;
                        }
                        else {
                            if (text.f("Express Mail")) {
                                return 70;
                            }
                            else {
                                if (text.e("Express Mail International")) {
                                    return 82;
                                }
                                else {
                                    if (text.e("Priority Mail International")) {
                                        return 84;
                                    }
                                    else {
                                        if (text.e("First Class Mail International")) {
                                            return 83;
                                        }
                                        else {
                                            return 0;
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }
    }
    /// <summary>
    /// Reply CLASSID to service code, with several class ids sharing one code, e.g. 16, 17 and 18
    /// all give 72. Unlisted ids give 0.
    /// </summary>
    private int DomesticServiceFromClassId(int classId)
    {
        switch (classId) {
        case 0:
            return 71;
        case 1:
            return 72;
        case 2:
            return 70;
        case 3:
            return 70;
        case 4:
            return 73;
        case 5:
            return 74;
        case 6:
            return 75;
        case 7:
            return 76;
        case 12:
            return 71;
        case 13:
            return 70;
        case 16:
            return 72;
        case 17:
            return 72;
        case 18:
            return 72;
        case 19:
            return 71;
        case 22:
            return 72;
        case 23:
            return 70;
        case 25:
            return 70;
        case 27:
            return 70;
        case 28:
            return 72;
        default:
            return 0;
        }
    }
    /// <summary>
    /// International service ID to service code. For example 13, 14 and 15 give 83, and 4 to 7 and
    /// 12 give 78, a code ServiceName has no case for. 21 and unlisted ids give 0.
    /// </summary>
    private int IntlServiceFromServiceId(int serviceId)
    {
        switch (serviceId) {
        case 1:
            return 82;
        case 2:
            return 84;
        case 4:
            return 78;
        case 5:
            return 78;
        case 6:
            return 78;
        case 7:
            return 78;
        case 8:
            return 84;
        case 9:
            return 84;
        case 10:
            return 82;
        case 11:
            return 84;
        case 12:
            return 78;
        case 13:
            return 83;
        case 14:
            return 83;
        case 15:
            return 83;
        case 16:
            return 84;
        case 21:
            return 0;
        default:
            return 0;
        }
    }
    /// <summary>
    /// Container code to request text. Only the listed codes have names, so 0 and every other code
    /// send an empty Container.
    /// </summary>
    private String ContainerName(int container)
    {
        switch (container) {
        case 0:
            return "";
        case 4:
            return "FLAT RATE ENVELOPE";
        case 18:
            return "FLAT RATE BOX";
        case 19:
            return "SM FLAT RATE BOX";
        case 20:
            return "MD FLAT RATE BOX";
        case 21:
            return "LG FLAT RATE BOX";
        case 26:
            return "RECTANGULAR";
        case 27:
            return "NONRECTANGULAR";
        case 31:
            return "VARIABLE";
        default:
            return "";
        }
    }
    /// <summary>
    /// Inverse of FirstClassMailTypeFromName for the three codes 2, 31 and 3. Other codes give an
    /// empty string.
    /// </summary>
    private String FirstClassMailTypeName(int packageType)
    {
        switch (packageType) {
        case 2:
            return "LETTER";
        case 31:
            return "PARCEL";
        case 3:
            return "FLAT";
        default:
            return "";
        }
    }
    /// <summary>
    /// Compares the reply text with g in the order LETTER, PARCEL, FLAT, giving 2, 31 or 3, and 0
    /// when none compares equal.
    /// </summary>
    private int FirstClassMailTypeFromName(String name)
    {
        if (g(name, "LETTER") == 0) {
            return 2;
        }
        else {
            if (g(name, "PARCEL") == 0) {
                return 31;
            }
            else {
                if (g(name, "FLAT") == 0) {
                    return 3;
                }
                else {
                    return 0;
                }
            }
        }
    }
    /// <summary>
    /// Package code to the international MailType text. 2, 30 and unlisted codes send an empty
    /// MailType.
    /// </summary>
    private String IntlMailTypeName(int packageType)
    {
        switch (packageType) {
        case 31:
            return "package";
        case 1:
            return "postcards or aerogrammes";
        case 29:
            return "matter for the blind";
        case 3:
            return "envelope";
        case 2:
        case 30:
        default:
            return "";
        }
    }
    /// <summary>
    /// Handles two settings before the base class. "CommercialRate" with b() true reads an azf
    /// entry by index, and "RateType" reads, or otherwise stores, the pricing text.
    /// </summary>
    protected internal override String dv(telronex40aa setting)
    {
        if (setting.a("CommercialRate") && setting.b()) {
            int index = setting.d();
            // An index below 0 or at or past the list size returns "0.00" instead of reading azf,
            // e.g. index 3 with 3 rates.
            if (index < 0 || index >= azf.a()) return "0.00";
            telronex40c7 rate = (telronex40c7)azf.d(index);
            return rate.g();
        }
        else {
            if (setting.a("RateType")) {
                if (setting.b()) {
                    return rateType.a();
                }
                // When b() is false, the setting's f() value is stored in rateType for the next au
                // 1 request.
                rateType.m(setting.f());
                return telronex40i0.io;
            }
            else {
                return base.dv(setting);
            }
        }
    }
}
}
