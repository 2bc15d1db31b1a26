/*
 * Builds two XML requests from a company name, phone number, address and a location-type bit mask,
 * sends each through ab, and turns the reply into lists of result objects. g asks for nearby
 * drop-off points and refills dropoffLocations. d asks for an address check and, through cv,
 * refills proposedAddresses, with a(int) adding one comma-joined string for each proposal. Both
 * throw telronex40eh with code 0x20f when the reply yields no entries while agd.e() is positive.
 * dh resets the inputs and runs from the constructor, and dv reads or writes the bit mask through
 * the "LocationType" setting.
 */
using nsoftware.core;
using nsoftware.core.j2cs;
using System;
namespace  nsoftware.core {
    internal class telronex40di:telronex40gk {
        /// <summary>
        /// Bit mask read by g, where each tested bit turns one requested drop-off service on. It is
        /// set through dv and put back to 0 by dh.
        /// </summary>
        private int locationTypes = 0;
        internal nsoftware.core.j2cs.telronex40ib agk = null;
        private telronex40be companyName = new telronex40be();
        private telronex40be phoneNumber = new telronex40be();
        private telronex40at address = new telronex40at();
        private nsoftware.core.j2cs.telronex40j dropoffLocations = new nsoftware.core.j2cs.telronex40j();
        private nsoftware.core.j2cs.telronex40j proposedAddresses = new nsoftware.core.j2cs.telronex40j();
        /// <summary>
        /// Work buffer for a(int). It is reset at the start of each call and keeps the last joined
        /// text afterwards, because the result is read from it.
        /// </summary>
        internal telronex40be agl = new telronex40be();
        /// <summary>
        /// Each access casts this to telronex40h and reads its ap, so every ap call below goes
        /// through that member.
        /// </summary>
        private telronex40k ap { get { return ((telronex40h)this).ap; } }
        /// <summary>
        /// The owner is kept as agk only when it is an telronex40ib, and di forwards messages to it. Any
        /// exception from the initial reset is swallowed, so construction never fails on it.
        /// </summary>
        public telronex40di (Object owner, Object context):base(owner, context) {
            if ((owner is nsoftware.core.j2cs.telronex40ib)) {
                agk = ((nsoftware.core.j2cs.telronex40ib)(owner));
            }
            try {
                dh();
            }
            catch(nsoftware.core.telronex40eh) {}
        }

        /// <summary>
        /// Hands out the list object itself, not a copy. g clears and refills that same object, so
        /// a caller holding it sees each new search replace the old entries.
        /// </summary>
        public nsoftware.core.j2cs.telronex40j e() {
            return dropoffLocations;
        }

        /// <summary>
        /// Same live list that cv clears and refills on every d call.
        /// </summary>
        public nsoftware.core.j2cs.telronex40j a() {
            return proposedAddresses;
        }

        public telronex40at b() {
            return address;
        }

        /// <summary>
        /// Replaces the held reference. dh later calls a() on whatever object is held, so an object
        /// passed in here is reset in place by the next dh.
        /// </summary>
        public void a(telronex40at value) {
            address = value;
        }

        public String h() {
            return companyName.a();
        }

        public int c() {
            return locationTypes;
        }

        public String f() {
            return phoneNumber.a();
        }

        /// <summary>
        /// Company name that d sends with the address; h reads it back.
        /// </summary>
        public void a(String value) {
            companyName.m(value);
        }

        /// <summary>
        /// Phone number that g sends as NearToPhoneNumber.
        /// </summary>
        public void b(String value) {
            phoneNumber.m(value);
        }

        /// <summary>
        /// Converts a zero-based proposal index into a position for a. The index goes to c one
        /// higher, and one is taken off what c returns; for index 0, c is given 1.
        /// </summary>
        private String GetProposedAddressField(String field,int index) {
            return a("/v2:AddressValidationReply/v2:AddressResults/", (c("/v2:AddressValidationReply/v2:AddressResults/", "v2:ProposedAddressDetails", index + 1) - 1), field);
        }

        /// <summary>
        /// Walks child numbers 1 to ap.o() under proposal step "[index+1]" and joins their ap.u()
        /// values with ", " between them. Children are kept only when f(ap.r(), "v2:Changes")
        /// returns 0.
        /// </summary>
        public String a(int index) {
            agl.g();
            ap.o("/v2:AddressValidationReply/v2:AddressResults/");
            int count=0;
            // Steps are one-based, so index 0 writes "[1]" and index 2 writes "[3]".
            index++;
            telronex40be path=new telronex40be();
            path.k("[");
            path.f(index);
            path.k("]");
            ap.o(path.a());
            try {
                count = ap.o();
                int child=1;
                while (child <= count) {
                    path.m("[");
                    path.f(child);
                    path.k("]");
                    ap.o(path.a());
                    // The separator is written only when agl.e() is positive, so the first kept
                    // value gets none. With kept values x, y and z the result is "x, y, z".
                    if (!((f(ap.r(), "v2:Changes")) != 0)) {
                        if ((agl.e() > 0) ) {
                            agl.k(", ");
                        }
                        agl.k(ap.u());
                    }
                    ap.o("..");
                    child += 1;
                }
                return agl.a();
            }
            catch(nsoftware.core.telronex40eh) {
                return "";
            }
        }

        /// <summary>
        /// Uses the same index conversion as GetProposedAddressField, for entries under the locator
        /// reply.
        /// </summary>
        private String GetLocationField(String field,int index) {
            return a("/FedExLocatorReply/", (c("/FedExLocatorReply/", "DropoffLocations", index + 1) - 1), field);
        }

        /// <summary>
        /// Rebuilds proposedAddresses from the current reply. The list is cleared first, so a reply
        /// with no proposals leaves it empty. Each proposal i gets its fields from
        /// GetProposedAddressField and its joined list from a(i).
        /// </summary>
        public override void cv() {
            proposedAddresses.Clear();
            int count=c("/v2:AddressValidationReply/v2:AddressResults", "v2:ProposedAddressDetails");
            for (int i = 0; i < count; i += 1) {
                telronex40aq proposed=new telronex40aq();
                proposed.b(GetProposedAddressField("/v2:Address/v2:StreetLines", i));
                proposed.i(a(i));
                proposed.a(GetProposedAddressField("/v2:Address/v2:City", i));
                proposed.e(GetProposedAddressField("/v2:CompanyName", i));
                proposed.k(GetProposedAddressField("/v2:Address/v2:CountryCode", i));
                proposed.h(GetProposedAddressField("/v2:Score", i));
                proposed.f(GetProposedAddressField("/v2:ResidentialStatus", i));
                proposed.g(GetProposedAddressField("/v2:Address/v2:StateOrProvinceCode", i));
                proposed.c(GetProposedAddressField("/v2:Address/v2:PostalCode", i));
                proposedAddresses.Add(proposed);
            }
        }

        public override void dh() {
            // base.dh runs before the local inputs are cleared. With locationTypes back at 0, g
            // would send every service flag as "0".
            base.dh();
            address.a();
            companyName.g();
            locationTypes = 0;
            phoneNumber.g();
            afs.g();
            aft.g();
        }

        public void g() {
            // The request is built in a fixed order: header, n(request), transaction and version
            // parts, a 25-match limit in miles, then phone, address and the service flags.
            telronex40eu request = new nsoftware.core.telronex40eu();
            request.k("<?xml version=\"1.0\" encoding=\"utf-8\"?>\r\n");
            request.k("<FedExLocatorRequest xmlns=\"http://fedex.com/ws/locator/v2\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
            n(request);
            request.k("<TransactionDetail>\r\n<CustomerTransactionId>test locator</CustomerTransactionId>\r\n");
            request.k("</TransactionDetail>\r\n<Version>\r\n<ServiceId>dloc</ServiceId>\r\n<Major>2</Major>\r\n");
            request.k("<Intermediate>0</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n");
            request.k("<MaximumMatchCount>25</MaximumMatchCount>\r\n<DistanceUnits>MI</DistanceUnits>\r\n");
            request.a("NearToPhoneNumber", phoneNumber.a());
            a(request, address, "NearToAddress");
            // Each flag is "1" when its bit is set in locationTypes. For a mask of 20 (4 + 16),
            // Express and the staffed-location flag are "1" and the other ten are "0". Bits that
            // are not tested here, such as 4096, have no effect.
            request.k("<DropoffServicesDesired>\r\n");
            request.a("Express", (((locationTypes & 4)) != 0) ? "1" : "0");
            request.a("Ground", (((locationTypes & 8)) != 0) ? "1" : "0");
            request.a("FedExStaffed", (((locationTypes & 16)) != 0) ? "1" : "0");
            request.a("FedExSelfService", (((locationTypes & 2048)) != 0) ? "1" : "0");
            request.a("FedExAuthorizedShippingCenter", (((locationTypes & 1)) != 0) ? "1" : "0");
            request.a("LatestExpressDropoff", (((locationTypes & 64)) != 0) ? "1" : "0");
            request.a("HoldAtLocation", (((locationTypes & 32)) != 0) ? "1" : "0");
            request.a("DangerousGoods", (((locationTypes & 2)) != 0) ? "1" : "0");
            request.a("SaturdayService", (((locationTypes & 1024)) != 0) ? "1" : "0");
            request.a("PackingSupplies", (((locationTypes & 256)) != 0) ? "1" : "0");
            request.a("PackingServices", (((locationTypes & 128)) != 0) ? "1" : "0");
            request.a("ReturnSystem", (((locationTypes & 512)) != 0) ? "1" : "0");
            request.k("</DropoffServicesDesired>\r\n</FedExLocatorRequest>\r\n");
            // ab sends the text. aa and an then get the reply path and the fault path, in that
            // order, before any count is read.
            ab(request.a());
            aa("/FedExLocatorReply/");
            an("/soapenv:Fault/");
            int count=c("/FedExLocatorReply", "DropoffLocations");
            // With no entries and agd.e() positive, the thrown telronex40eh carries agd.a(). The
            // throw comes before dropoffLocations.Clear(), so a failed search leaves the previous
            // results in place.
            if ((((count == 0) && (agd.e() > 0)) ) != false) {
                throw new nsoftware.core.telronex40eh(0x20f, agd.a());
            }
            dropoffLocations.Clear();
            int i=0;
            // Creates one telronex40g per entry, for indexes 0 to count-1, and reads each field
            // through GetLocationField.
            while (i < count) {
                telronex40g location = new nsoftware.core.telronex40g();
                location.j(GetLocationField("/BusinessName", i));
                location.t(GetLocationField("/BusinessDescription", i));
                location.v(GetLocationField("/BusinessId", i));
                location.b(GetLocationField("/BusinessAddress/StreetLines", i));
                location.g(GetLocationField("/BusinessAddress/City", i));
                location.f(GetLocationField("/BusinessAddress/StateOrProvinceCode", i));
                location.i(GetLocationField("/BusinessAddress/PostalCode", i));
                location.p(GetLocationField("/BusinessAddress/CountryCode", i));
                location.w(GetLocationField("/Distance/Value", i));
                location.r(GetLocationField("/ServiceProfile/ExpressService", i));
                location.a(GetLocationField("/ServiceProfile/GroundService", i));
                location.u(GetLocationField("/ServiceProfile/HoursWeekdays", i));
                location.k(GetLocationField("/ServiceProfile/HoursSaturdays", i));
                location.e(GetLocationField("/ServiceProfile/LastExpressDropoffTimeWeekdays", i));
                location.l(GetLocationField("/ServiceProfile/LastExpressDropoffTimeSaturdays", i));
                location.n(GetLocationField("/ServiceProfile/LastGroundDropoffTimeWeekdays", i));
                location.d(GetLocationField("/ServiceProfile/LastGroundDropoffTimeSaturdays", i));
                location.c(GetLocationField("/ServiceProfile/HoldAtLocation", i));
                location.m(GetLocationField("/ServiceProfile/GroundHoldAtLocation", i));
                location.q(GetLocationField("/ServiceProfile/DangerousGoods", i));
                location.h(GetLocationField("/ServiceProfile/PackagingSupplies", i));
                location.o(GetLocationField("/ServiceProfile/PackingServices", i));
                location.s(GetLocationField("/ServiceProfile/ReturnSystem", i));
                dropoffLocations.Add(location);
                i += 1;
            }
        }

        public void d() {
            // The fixed options ask for verification, residential status and at most 10 matches.
            // The company name and address come from the fields.
            telronex40eu request=new nsoftware.core.telronex40eu();
            request.k("<?xml version=\"1.0\" encoding=\"utf-8\"?>\r\n");
            request.k("<AddressValidationRequest xmlns=\"http://fedex.com/ws/addressvalidation/v2\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
            n(request);
            request.k("<TransactionDetail>\r\n");
            request.a("CustomerTransactionId", "Address Verification US Domestic");
            request.k("</TransactionDetail>\r\n");
            request.k("<Version>\r\n");
            request.a("ServiceId", "aval");
            request.a("Major", "2");
            request.a("Intermediate", "0");
            request.a("Minor", "0");
            request.k("</Version>\r\n");
            a(request, "RequestTimestamp", true);
            request.k("<Options>\r\n");
            request.a("VerifyAddresses", "1");
            request.a("CheckResidentialStatus", "1");
            request.a("MaximumNumberOfMatches", "10");
            request.a("StreetAccuracy", "MEDIUM");
            request.a("DirectionalAccuracy", "MEDIUM");
            request.a("CompanyNameAccuracy", "LOOSE");
            request.a("ConvertToUpperCase", "true");
            request.a("RecognizeAlternateCityNames", "true");
            request.k("</Options>\r\n<AddressesToValidate>\r\n");
            request.a("CompanyName", companyName.a());
            a(request, address, "Address");
            request.k("</AddressesToValidate>\r\n</AddressValidationRequest>\r\n");
            ab(request.a());
            // Only one of an and aa runs: an when ap.h finds the fault path, aa otherwise.
            if (ap.h("/soapenv:Fault/")) {
                an("/soapenv:Fault/");
            } else {
                aa("/AddressValidationReply/");
            }
            // cv rebuilds proposedAddresses before the check below. So, unlike in g, a failure
            // here leaves the list already cleared.
            cv();
            if ((((proposedAddresses.a() == 0) && (agd.e() > 0)) ) != false) {
                throw new nsoftware.core.telronex40eh(0x20f, agd.a());
            }
        }

        /// <summary>
        /// Handles only the "LocationType" setting and passes every other one to base.dv. When
        /// setting.b() is true, the mask is returned appended to telronex40i0.io; for a mask of 20
        /// that gives telronex40i0.io + "20". Otherwise setting.g() replaces the mask, and
        /// telronex40i0.io alone is returned.
        /// </summary>
        protected internal override String dv(telronex40aa setting) {
            if (setting.a("LocationType")) {
                if (setting.b()) {
                    return telronex40i0.io + c();
                }
                else {
                    locationTypes = setting.g();
                }
            }
            else {
                return base.dv(setting);
            }
            return telronex40i0.io;
        }

        /// <summary>
        /// Forwards the message only while t is null and an owner was kept; in every other case it
        /// is dropped here.
        /// </summary>
        public override void di(String message) {
            if (((telronex40i0)this).t == null && agk != null) {
                agk.l(message);
            }
        }
    }
}
