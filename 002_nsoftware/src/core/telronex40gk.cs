/*
 * Builds the XML fragments of shipping web-service requests, posts a request, and turns the reply
 * into either an exception or stored warning text. Credentials and client details live in the
 * object held in v, the packages in agc, and settings and results in the string buffers. dh resets
 * all of this to defaults and creates the reply parser base.ap, which ab reuses, aa walks and the
 * XPath setting reads. The request writers emit elements through a shared writer: authentication,
 * addresses, timestamps, SmartPost and dry ice. After a send, an and aa raise faults or record
 * warnings, and dv exposes the named settings for reading and writing.
 */
namespace nsoftware.core {
internal class telronex40gk:telronex40h {
	/// <summary>
	/// Backs the "Certify" setting; ba reads it and a(bool) writes it.
	/// </summary>
	private bool certify = false;
	/// <summary>
	/// Set by the "TESTMODE" setting; the next field is set by "CompatibleMode". dh clears both.
	/// </summary>
	protected internal bool afp = false;
	protected internal bool afq = false;
	/// <summary>
	/// SmartPost ancillary endorsement code. 0 means none and makes l skip the element; 1 to 5
	/// select a value, and any other nonzero code writes an empty element.
	/// </summary>
	public int d = 0;
	public int e = 0;
	/// <summary>
	/// SmartPost indicia code 0 to 3, written by l; any other value leaves the Indicia element
	/// empty.
	/// </summary>
	public int f = 0;
	public int afr = 0;
	public int h = 0;
	/// <summary>
	/// Bit flags that a(long) ORs in and only dh clears. The dry-ice writers test the telronex40h.h
	/// bit.
	/// </summary>
	protected internal long i = 0L;
	/// <summary>
	/// j holds the last request text (FullRequest/RawRequest) and k the reply text collected in ab
	/// (FullResponse/RawResponse).
	/// </summary>
	protected internal telronex40be j = new telronex40be();
	protected internal telronex40be k = new telronex40be();
	/// <summary>
	/// afs and aft hold the date and time parts of the request timestamp; the timestamp writer
	/// reuses them until a refresh is asked for.
	/// </summary>
	protected internal telronex40be afs = new telronex40be();
	protected internal telronex40be aft = new telronex40be();
	protected internal telronex40be afu = new telronex40be();
	protected internal telronex40be afv = new telronex40be();
	protected internal telronex40be afw = new telronex40be();
	/// <summary>
	/// afx collects warning text from aa and is read by the "Warning" setting. afy defaults to
	/// "1.0" and afz defaults to the unit "LB".
	/// </summary>
	protected internal telronex40be afx = new telronex40be();
	protected internal telronex40be afy = new telronex40be();
	protected internal telronex40be afz = new telronex40be();
	/// <summary>
	/// aga holds the dry-ice package count as a number, and agb holds the total dry-ice weight
	/// text.
	/// </summary>
	protected internal telronex40be aga = new telronex40be();
	protected internal telronex40be agb = new telronex40be();
	protected internal telronex40i4 v = new telronex40i4();
	/// <summary>
	/// Package list. Its entries are cast to telronex40de wherever they are read.
	/// </summary>
	protected internal nsoftware.core.j2cs.telronex40j agc = new nsoftware.core.j2cs.telronex40j();
	/// <summary>
	/// Scratch buffer that aa clears and refills on every call.
	/// </summary>
	private telronex40be severityPath = new telronex40be();
	
	public telronex40be agd = new telronex40be();
	
	public telronex40gk(object owner, object host):base(owner, host)  {
	}
	
	/// <summary>
	/// These one-line methods forward to static converters on telronex40jh. The local names differ
	/// from the forwarded ones, so check the mapping before changing a call site. The string-taking
	/// overloads return int.
	/// </summary>
	public string q(int value) {
		return telronex40jh.n(value);
	}
	
	public string aa(int value) {
		return telronex40jh.r(value);
	}
	
	public string w(int value) {
		return telronex40jh.w(value);
	}
	
	public string n(int value) {
		return telronex40jh.q(value);
	}
	
	public string ao(int value) {
		return telronex40jh.e(value);
	}
	
	public string ak(int value) {
		return telronex40jh.j(value);
	}
	
	public string z(int value) {
		return telronex40jh.k(value);
	}
	
	public string y(int value) {
		return telronex40jh.i(value);
	}
	
	public string o(int value) {
		return telronex40jh.h(value);
	}
	
	public string ab(int value) {
		return telronex40jh.t(value);
	}
	
	public string t(int value) {
		return telronex40jh.u(value);
	}
	
	public string ai(int value) {
		return telronex40jh.o(value);
	}
	
	public string ae(int value) {
		return telronex40jh.m(value);
	}
	
	public string aj(int value) {
		return telronex40jh.p(value);
	}
	
	public string al(int value) {
		return telronex40jh.d(value);
	}
	
	public string ad(int value) {
		return telronex40jh.g(value);
	}
	
	public string ah(int value) {
		return telronex40jh.v(value);
	}
	
	public int ad(string value) {
		return telronex40jh.c(value);
	}
	
	public string r(int value) {
		return telronex40jh.f(value);
	}
	
	public string an(int value) {
		return telronex40jh.s(value);
	}
	
	public int aj(string value) {
		return telronex40jh.b(value);
	}
	
	public string af(int value) {
		return telronex40jh.l(value);
	}
	
	public string u(int value) {
		return telronex40jh.c(value);
	}
	
	public string p(int value) {
		return telronex40jh.b(value);
	}
	
	public int ah(string value) {
		return telronex40jh.a(value);
	}
	
	public string ag(int value) {
		return telronex40jh.a(value);
	}
	
	/// <summary>
	/// Maps 1 to 4 to reference-type keywords. 0 and any out-of-range value give an empty string.
	/// </summary>
	public string am(int value) {
		switch (value) {
		case 0:
			return "";
		case 1:
			return "INVOICE";
		case 2:
			return "PO";
		case 3:
			return "REFERENCE";
		case 4:
			return "TRACKING";
		default:
			return "";
		}
	}
	
	/// <summary>
	/// The getters and setters below read v on every call, so after a(telronex40i4) they work on
	/// the new object.
	/// </summary>
	public telronex40i4 bg() {
		return v;
	}
	
	public void a(telronex40i4 value) {
		v = value;
	}
	
	public bool ba() {
		return(certify);
	}
	
	public string a8() {
		return v.h();
	}
	
	public string bj() {
		return v.f();
	}
	
	public string bq() {
		return v.i();
	}
	
	public string a7() {
		return v.e();
	}
	
	public string bb() {
		return j.a();
	}
	
	public string bl() {
		return k.a();
	}
	
	public string a9() {
		return afs.a();
	}
	
	public string bh() {
		return aft.a();
	}
	
	public string bc() {
		return afu.a();
	}
	
	public string be() {
		return afy.a();
	}
	
	public string bm() {
		return afz.a();
	}
	
	public string a6() {
		return afx.a();
	}
	
	public int bd() {
		return aga.b();
	}
	
	public string bf() {
		return agb.a();
	}
	
	public long bk() {
		return i;
	}
	
	public nsoftware.core.j2cs.telronex40j aa() {
		return agc;
	}
	
	public void a(bool value) {
		certify = value;
	}
	
	public void ag(string value) {
		v.g(value);
	}
	
	public void ai(string value) {
		v.c(value);
	}
	
	public void ap(string value) {
		v.a(value);
	}
	
	public void ak(string value) {
		v.d(value);
	}
	
	public void am(string value) {
		afs.m(value);
	}
	
	public void af(string value) {
		aft.m(value);
	}
	
	public void ac(string value) {
		afu.m(value);
	}
	
	public void ao(string value) {
		afy.m(value);
	}
	
	public void ae(string value) {
		afz.m(value);
	}
	
	/// <summary>
	/// The buffer is cleared first because f appends, as b(total) shows; without the clear the
	/// count would be glued onto the old text.
	/// </summary>
	public void s(int value)
{
		aga.g();
		aga.f(value);
	}
	
	public void al(string value) {
		agb.m(value);
	}
	
	/// <summary>
	/// Bits only accumulate; this method cannot clear one, so only dh resets the field.
	/// </summary>
	public void a(long value) {
		i |= value;
	}
	
	/// <summary>
	/// Restores defaults: it clears flags, SmartPost values, dry-ice state, the package list and
	/// the request, reply and warning buffers, and sets "IN", "LB" and "1.0". It also replaces
	/// base.ap with a fresh parser, which ab and aa then use, and finishes with cx().
	/// </summary>
	public virtual void dh() {
		ac(4);
		afp = false;
		afq = false;
		ar = true;
		v.c();
		az(telronex40i0.io);
		ac("IN");
		ae("LB");
		j.g();
		k.g();
		afx.g();
		base.ap = new telronex40k(null, ((telronex40i0)this).w);
		base.ap.ac();
		base.ap.f(true);
		b0(60);
		e = 0;
		afv.g();
		afw.g();
		f = 0;
		afr = 0;
		h = 0;
		afy.m("1.0");
		aga.g();
		agb.g();
		i = 0L;
		agc.Clear();
		cx();
	}
	
	/// <summary>
	/// Both helpers overwrite the caller's buffer with value and return its contents. They differ
	/// only in the length test: this one acts at 10 characters or more, the next only above 10.
	/// </summary>
	public static string b(string value, telronex40be buffer) {
		buffer.m("");
		buffer.m(value);
		if (buffer.e() >= 10)
			buffer.a(0, 10);
		return buffer.a();
	}
	
	public static string a(string value, telronex40be buffer) {
		buffer.m("");
		buffer.m(value);
		if (buffer.e() > 10) {
			buffer.b(11);
		}
		return buffer.a();
	}
	
	/// <summary>
	/// Both CSP user values must be non-empty for the CspCredential form. In that form the
	/// developer key and password go under CspCredential and the CSP user pair under
	/// UserCredential; otherwise the developer pair goes under UserCredential.
	/// </summary>
	protected internal void n(telronex40eu writer)
{
		writer.k("<WebAuthenticationDetail>\r\n");
		bool missing = bd(v.f()) <= 0 || bd(v.h()) <= 0;
		if (!missing) {
			writer.k("<CspCredential>\r\n");
			writer.a("Key", v.g());
			writer.a("Password", v.j());
			writer.k("</CspCredential>\r\n<UserCredential>\r\n");
			writer.a("Key", v.f());
			writer.a("Password", v.h());
		} else {
			writer.k("<UserCredential>\r\n");
			writer.a("Key", v.g());
			writer.a("Password", v.j());
		}
		writer.k("</UserCredential>\r\n</WebAuthenticationDetail>\r\n<ClientDetail>\r\n");
		writer.a("AccountNumber", v.d());
		writer.a("MeterNumber", v.b());
		// The client product id and version are written only as a pair; if either is empty, both
		// are omitted.
		missing = bd(v.i()) <= 0 || bd(v.e()) <= 0;
		if (!missing) {
			writer.a("ClientProductId", v.i());
			writer.a("ClientProductVersion", v.e());
		}
		writer.k("<Localization>\r\n");
		writer.a("LanguageCode", "en");
		writer.a("LocaleCode", "en");
		writer.k("</Localization>\r\n");
		writer.k("</ClientDetail>\r\n");
	}
	
	/// <summary>
	/// Always writes two StreetLines elements from separate fields, and writes Residential as the
	/// literal text true or false.
	/// </summary>
	protected internal void a(telronex40eu writer, telronex40at address, string element)
{
		writer.b(element);
		writer.a("StreetLines", address.g());
		writer.a("StreetLines", address.h());
		writer.a("City", address.c());
		writer.a("StateOrProvinceCode", address.j());
		writer.a("PostalCode", address.d());
		writer.a("CountryCode", address.e());
		writer.a("Residential", address.l() ? "true" : "false");
		writer.c(element);
	}
	
	protected internal void a(telronex40eu writer, string element) {
		this.a(writer, element, false);
	}
	
	protected internal void a(telronex40eu writer, string element, bool refresh)
{
		// The stored date and time are kept across requests unless they are empty or refresh is
		// true, in which case local now replaces them.
		bool keep = bd(a9()) != 0 && !refresh;
		if (!keep) {
			am(System.DateTime.Now.ToString("yyyy-MM-dd"));
		}
		keep = bd(bh()) != 0 && !refresh;
		if (!keep) {
			af(System.DateTime.Now.ToString("HH:mm:ss"));
		}
		writer.a(element, false);
		writer.k(a9());
		writer.k("T");
		writer.k(bh());
		// The offset is fixed text and does not depend on the machine's time zone.
		writer.k("-04:00");
		writer.c(element);
	}
	
	protected internal void l(telronex40eu writer)
{
		writer.b("SmartPostDetail");
		writer.a("Indicia", false);
		switch (f) {
		case 0:
			writer.k("MEDIA_MAIL");
			break;
		case 1:
			writer.k("PARCEL_SELECT");
			break;
		case 2:
			writer.k("PRESORTED_BOUND_PRINTED_MATTER");
			break;
		case 3:
			writer.k("PRESORTED_STANDARD");
			break;
		}
		writer.c("Indicia");
		// A nonzero endorsement also adds the delivery-confirmation special service; with e at 0
		// neither element appears.
		if (e != 0) {
			writer.a("AncillaryEndorsement", false);
			switch (e) {
			case 1:
				writer.k("ADDRESS_CORRECTION");
				break;
			case 2:
				writer.k("CARRIER_LEAVE_IF_NO_RESPONSE");
				break;
			case 3:
				writer.k("CHANGE_SERVICE");
				break;
			case 4:
				writer.k("FORWARDING_SERVICE");
				break;
			case 5:
				writer.k("RETURN_SERVICE");
				break;
			}
			writer.c("AncillaryEndorsement");
			writer.a("SpecialServices", "USPS_DELIVERY_CONFIRMATION");
		}
		// HubId and CustomerManifestId are always written, even when their buffers are empty.
		writer.a("HubId", afw.a());
		writer.a("CustomerManifestId", afv.a());
		writer.c("SmartPostDetail");
	}
	
	protected internal void m(telronex40eu writer)
{
		// br() counts packages that have their own dry-ice weight. With none, the shipment-level
		// count and total are used; otherwise the per-package weights are summed into kilograms.
		// Either path writes the element only when the dry-ice flag bit is set in i.
		if (br() == 0) {
			writeShipmentDryIceDetail(writer);
		} else if ((i & telronex40h.h) != 0L) {
			writer.k("<ShipmentDryIceDetail>\r\n");
			int count = br();
			if (count > 0) {
				telronex40be total = new telronex40be();
				this.b(total);
				writer.a("PackageCount", count);
				writer.k("<TotalWeight>\r\n");
				writer.a("Units", "KG");
				writer.a("Value", total.a());
				writer.k("</TotalWeight>\r\n");
			}
			writer.k("</ShipmentDryIceDetail>\r\n");
		}
	}
	
	/// <summary>
	/// When any package has its own weight, only packages with a non-empty value get a DryIceWeight
	/// element. Otherwise every package goes through writeDryIceWeight.
	/// </summary>
	protected internal void g(telronex40eu writer, int index)
{
		if (br() == 0) {
			writeDryIceWeight(writer, index);
		} else {
			telronex40de package = (telronex40de)agc.d(index);
			if (bd(package.o()) > 0) {
				writer.k("<DryIceWeight>\r\n");
				writer.a("Units", "KG");
				writer.a("Value", package.o());
				writer.k("</DryIceWeight>\r\n");
			}
		}
	}
	
	private void writeDryIceWeight(telronex40eu writer, int index)
{
		telronex40de package = (telronex40de)agc.d(index);
		writer.k("<DryIceWeight>\r\n");
		telronex40be weight = new telronex40be();
		int factor = 1;
		// A unit of "LB" sets factor to 454; any other unit leaves it at 1.
		if (base.f(bm(), "LB") == 0) {
			factor = 454;
		}
		// For a single-package shipment, a shipment-level total is copied into an empty package
		// value so the package carries it too.
		if (agc.a() == 1 && bd(bf()) != 0 && bd(package.p()) == 0) {
			package.t(bf());
		}
		string text = "";
		// The shipment total takes priority over the package's own value.
		if (bd(bf()) != 0)
			text = bf(); else text = package.p();
		if (bd(text) != 0) {
			weight.m(text);
			factor *= c(weight);
			weight.g();
			this.a(factor, weight);
			writer.a("Units", "KG");
			writer.a("Value", weight.a());
			writer.k("</DryIceWeight>\r\n");
		} else {
			// Error 593 is raised when neither the shipment nor the package gives a weight.
			throw new telronex40eh(593, "Dry Ice Weight is required to be provided for package containing Dry Ice in a MPS shipment request.");
		}
	}
	
	private void writeShipmentDryIceDetail(telronex40eu writer)
{
		if ((i & telronex40h.h) != 0L) {
			writer.k("<ShipmentDryIceDetail>\r\n");
			if (bd() > 0) {
				writer.a("PackageCount", bd());
			}
			// When no total is set and the dry-ice count equals the number of packages, be() is
			// copied into the total.
			if (bd(bf()) == 0 && bd() == agc.a()) {
				al(be());
			}
			if (bd(bf()) != 0) {
				writer.k("<TotalWeight>\r\n");
				writer.a("Units", bm());
				writer.a("Value", bf(), true);
				writer.k("</TotalWeight>\r\n");
			}
			writer.k("</ShipmentDryIceDetail>\r\n");
		}
	}
	
	public virtual void a5()
{
		// The two gateway URLs are rejected before the emptiness checks. The remaining checks run
		// in order, so the first missing value decides the message, all under error 593.
		if (g(v.a(), "https://gateway.fedex.com:443/GatewayDC") == 0 || g(v.a(), "https://gatewaybeta.fedex.com:443/GatewayDC") == 0)
		{
			throw new telronex40eh(593, "The specified URL is invalid for this version of the FedEx API.");
		}
		if (bd(v.a()) == 0)
		{
			throw new telronex40eh(593, "You must specify the Server URL.");
		}
		if (bd(v.j()) == 0)
		{
			throw new telronex40eh(593, "Authentication failed. Password is missing.");
		}
		if (bd(v.g()) == 0)
		{
			throw new telronex40eh(593, "Authentication failed. Developer Key is missing.");
		}
		if (bd(v.d()) == 0)
		{
			throw new telronex40eh(593, "You must specify the Account Number.");
		}
	}
	
	/// <summary>
	/// Validation runs first, so nothing is posted when required values are missing. k is cleared
	/// before the post, so the reply text reflects only this call before it is parsed into base.ap.
	/// </summary>
	protected internal void ab(string request)
{
		a5();
		j.m(request);
		base.d(j);
		b(0L);
		k.g();
		base.ap.ac();
		base.ap.f(true);
		base.ap.d(true);
		ca(v.a());
		k.k(b2());
		base.ap.r(k.a());
		o(false);
	}
	
	/// <summary>
	/// Reads the fault code and reason, and appends any validation-failure message to the reason.
	/// If a code exists without a reason, faultstring is used. Code "12" with reason "Bad" throws
	/// 527 with "[12] Bad"; with both empty, nothing happens.
	/// </summary>
	public void an(string response)
{
		telronex40be code = new telronex40be();
		telronex40be reason = new telronex40be();
		telronex40be message = new telronex40be();
		code.m(b(response, "detail/con:fault/con:errorCode"));
		reason.m(b(response, "detail/con:fault/con:reason"));
		reason.k(b(response, "detail/con:fault/con:details/con1:ValidationFailureDetail/con1:message"));
		if (code.e() > 0 && reason.e() == 0) {
			reason.m(b(response, "faultstring"));
		}
		if (code.e() > 0 || reason.e() > 0) {
			message.c('[');
			message.k(code.a());
			message.k("] ");
			message.k(reason.a());
			throw new telronex40eh(527, message.a());
		}
	}
	
	/// <summary>
	/// Checks the parsed reply in base.ap. HighestSeverity SUCCESS, or a SUCCESS severity in
	/// Notifications, counts as success. Otherwise a notice of the form "SEVERITY: [code] message
	/// " is built from the Notifications values.
	/// </summary>
	public void aa(string response)
{
		severityPath.g();
		telronex40be highestSeverity = new telronex40be();
		telronex40be code = new telronex40be();
		telronex40be message = new telronex40be();
		telronex40be severity = new telronex40be();
		telronex40be notice = new telronex40be();
		bool success = false;
		try {
			base.ap.o("/");
			severityPath.k("HighestSeverity");
			highestSeverity.m(aq(severityPath.a()));
			if (base.f(highestSeverity.a(), "SUCCESS") == 0)
			{
				success = true;
			} else {
				base.ap.o("/");
				if (base.ap.h("Notifications"))
				{
					base.ap.o("Notifications");
					severity.m(aq("Severity"));
					if (base.f(severity.a(), "SUCCESS") == 0)
					{
						success = true;
					} else {
						base.ap.o("../");
						code.m(aq("Code"));
						base.ap.o("../");
						message.m(aq("Message"));
					}
				}
				if (base.f(severity.a(), "SUCCESS") != 0 && (code.e() > 0 || message.e() > 0 || severity.e() > 0))
	{
					notice.k(severity.a());
					notice.k(": ");
					notice.c('[');
					notice.k(code.a());
					notice.k("] ");
					notice.k(message.a());
					notice.k("  ");
				}
				severity.g();
				code.g();
				message.g();
			}
			base.ap.o("..");
		} catch (telronex40eh) {
			return;
		}
		// WARNING or NOTE hands the notice to agd and afx and, if afx is non-empty, to di. Any
		// other non-success severity throws 527. Success, or an empty HighestSeverity, appends the
		// notice to afx.
		if (!success && highestSeverity.e() > 0) {
			if (base.f(highestSeverity.a(), "WARNING") == 0 || base.f(highestSeverity.a(), "NOTE") == 0) {
				agd.a(notice);
				afx.a(notice);
				if (afx.e() > 0) {
					di(afx.a());
				}
			} else {
				throw new telronex40eh(527, notice.a());
			}
		} else {
			afx.k(notice.a());
		}
	}
	
	/// <summary>
	/// Adds a day count, converted by ah, to a "yyyy-MM-dd" date and returns the weekday's first
	/// three letters in upper case. For example, month 3 day 30 plus 35 gives day 65, which becomes
	/// month 4 day 34 and then, because the 30-day check runs after the 31-day one, month 5 day 4.
	/// The year counts as leap when it divides by 4. A remaining day beyond the month makes the
	/// DateTime constructor throw ArgumentOutOfRangeException.
	/// </summary>
	public void a(telronex40be result, telronex40be date, telronex40be days)
{
		telronex40be parser = new telronex40be();
		parser.b(date.e(0), 4);
		int year = parser.b();
		parser.b(date.e(5), 2);
		int month = parser.b();
		parser.b(date.e(8), 2);
		int day = parser.b() + ah(days.a());
		if (month == 12 && day > 31) {
			year++;
			month = 1;
			day -= 31;
		}
		switch (month) {
		case 1:
		case 3:
		case 5:
		case 7:
		case 8:
		case 10:
			if (day > 31) {
				month++;
				day -= 31;
			}
			break;
		}
		switch (month) {
		case 4:
		case 6:
		case 9:
		case 11:
			if (day > 30) {
				month++;
				day -= 30;
			}
			break;
		}
		if (month == 2) {
			if (year % 4 == 0 && day > 29) {
				month++;
				day -= 29;
			} else if (year % 4 != 0 && day > 28) {
				month++;
				day -= 28;
			}
		}
		System.DateTime target = new System.DateTime(year, month, day, 0, 0, 0);
		result.m(target.DayOfWeek.ToString().Substring(0, 3).ToUpper());
	}
	
	/// <summary>
	/// Uses the same day arithmetic and limits as the method above, but returns the date as
	/// "yyyy-MM-dd".
	/// </summary>
	public void b(telronex40be result, telronex40be date, telronex40be days)
{
		telronex40be parser = new telronex40be();
		parser.b(date.e(0), 4);
		int year = parser.b();
		parser.b(date.e(5), 2);
		int month = parser.b();
		parser.b(date.e(8), 2);
		int day = parser.b() + ah(days.a());
		if (month == 12 && day > 31) {
			year++;
			month = 1;
			day -= 31;
		}
		switch (month) {
		case 1:
		case 3:
		case 5:
		case 7:
		case 8:
		case 10:
			if (day > 31) {
				month++;
				day -= 31;
			}
			break;
		}
		switch (month) {
		case 4:
		case 6:
		case 9:
		case 11:
			if (day > 30) {
				month++;
				day -= 30;
			}
			break;
		}
		if (month == 2) {
			if (year % 4 == 0 && day > 29) {
				month++;
				day -= 29;
			} else if (year % 4 != 0 && day > 28) {
				month++;
				day -= 28;
			}
		}
		System.DateTime target = new System.DateTime(year, month, day, 0, 0, 0);	
		result.m(target.ToString("yyyy-MM-dd"));
	}
	
	/// <summary>
	/// Returns whole days from one timestamp to the other, formatted through p. Time fields are
	/// read only when the text is longer than 11 characters; otherwise midnight is used.
	/// TimeSpan.Days truncates, so 1 day 23 hours gives 1, and an earlier end date gives a negative
	/// count.
	/// </summary>
	public void c(telronex40be result, telronex40be from, telronex40be to)
{
		telronex40be parser = new telronex40be();
		parser.b(from.e(0), 4);
		int fromYear = parser.b();
		parser.b(from.e(5), 2);
		int fromMonth = parser.b();
		parser.b(from.e(8), 2);
		int fromDay = parser.b();
		int fromHour;
		int fromMinute;
		int fromSecond;
		if (from.e() > 11) {
			parser.b(from.e(11), 2);
			fromHour = parser.b();
			parser.b(from.e(14), 2);
			fromMinute = parser.b();
			parser.b(from.e(17), 2);
			fromSecond = parser.b();
		} else {
			fromHour = 0;
			fromMinute = 0;
			fromSecond = 0;
		}
		parser.b(to.e(0), 4);
		int toYear = parser.b();
		parser.b(to.e(5), 2);
		int toMonth = parser.b();
		parser.b(to.e(8), 2);
		int toDay = parser.b();
		int toHour;
		int toMinute;
		int toSecond;
		if (to.e() > 11) {
			parser.b(to.e(11), 2);
			toHour = parser.b();
			parser.b(to.e(14), 2);
			toMinute = parser.b();
			parser.b(to.e(17), 2);
			toSecond = parser.b();
		} else {
			toHour = 0;
			toMinute = 0;
			toSecond = 0;
		}
		System.DateTime start = new System.DateTime(fromYear, fromMonth, fromDay, fromHour, fromMinute, fromSecond);
		System.DateTime end = new System.DateTime(toYear, toMonth, toDay, toHour, toMinute, toSecond);
		int days = end.Subtract(start).Days;
		result.m(p(days));
	}
	
	/// <summary>
	/// Counts packages whose dry-ice weight text is non-empty.
	/// </summary>
	protected internal int br()
{
		int count = 0;
		int index = 0;
		while (index < agc.a())
{
			telronex40de package = (telronex40de)agc.d(index);
			if (bd(package.o()) > 0)
				count++;
			index++;
		}
		return(count);
	}
	
	protected internal void b(telronex40be total)
{
		// The total is appended in kilograms from summed thousandths, so pass an empty buffer. An
		// exact 2000 gives "2" with no decimal part.
		int grams = 0;
		int index = 0;
		while (index < agc.a())
{
			telronex40de package = (telronex40de)agc.d(index);
			grams += toGrams(package.o());
			index++;
		}
		// The remainder is padded with zeros to three digits, so 3050 grams comes
		// out as "3.050".
		total.f(grams / 1000);
		grams %= 1000;
		if (grams > 0) {
			total.k(".");
			if (grams < 100) total.k("0");
			if (grams < 10) total.k("0");
			total.f(grams);
		}
	}
	
	/// <summary>
	/// Converts decimal text to thousandths by string work alone, with no rounding: "2.5" becomes
	/// 2500, "3" becomes 3000 and "1.2345" becomes 1234. Empty text gives 0.
	/// </summary>
	private int toGrams(string weight)
{
		telronex40be text = new telronex40be();
		text.m(weight);
		text.d();
		if (text.e() == 0)
			return 0;
		else {
			telronex40be digits = new telronex40be();
			int point = text.b('.');
			if (point < 0) { digits.k(text.a()); digits.k("000"); } else {
				digits.b(text.a(), point);
				int decimals = text.e() - point - 1;
				if (decimals >= 3) digits.d(text.e(point + 1), 3); else {
					digits.k(text.e(point + 1));
					int pad = 0;
					while (pad < 3 - decimals)
{
						digits.k("0");
						pad++;
					}
				}
			}
			return digits.b();
		}
	}
	
	/// <summary>
	/// setting.b() true means a read. Request, response and Warning are read-only, and writing them
	/// does nothing. XPath works only as a write: it moves base.ap to the path and returns that
	/// node's text. A missing path, like any handled write, returns telronex40i0.io. Unmatched
	/// names go to the base class.
	/// </summary>
	protected internal override string dv(telronex40aa setting) {
		if (setting.a("FullRequest") || setting.a("RawRequest"))
		{
			if (setting.b())
			{
				return bb();
			} else
			 {
				return telronex40i0.io;
			}
		} else if (setting.a("FullResponse") || setting.a("RawResponse"))
		{
			if (setting.b())
			{
				return bl();
			} else
			 {
				return telronex40i0.io;
			}
		} else if (setting.a("XPath"))
		{
			if (setting.b())
			{
				return "";
			}
			if (base.ap.h(setting.c()))
			{
				base.ap.o(setting.c());
				return base.ap.u();
			}
		} else if (setting.a("Warning"))
		{
			if (setting.b())
			{
				return a6();
			}
			return telronex40i0.io;
		} else if (setting.a("Certify"))
		{
			if (setting.b())
			{
				return ba() ? "True" : "False";
			} else
			 {
				this.a(setting.h());
			}
		} else if (setting.a("CompatibleMode"))
		{
			if (setting.b())
			{
				return afq ? "True" : "False";
			} else
			 {
				afq = setting.h();
			}
		} else if (setting.a("TESTMODE"))
		{
			if (setting.b())
			{
				return afp ? "True" : "False";
			} else
			 {
				afp = setting.h();
			}
		} else if (setting.a("SmartPostAncillaryEndorsement"))
		{
			if (setting.b())
			{
				return "" + e;
			}
			e = setting.g();
		} else if (setting.a("SmartPostCustomerManifestID"))
		{
			if (setting.b())
			{
				return afv.a();
			}
			afv.m(setting.f());
		} else if (setting.a("SmartPostHubId"))
		{
			if (setting.b())
			{
				return afw.a();
			}
			afw.m(setting.f());
		} else if (setting.a("SmartPostIndicia"))
		{
			if (setting.b())
			{
				return "" + f;
			}
			f = setting.g();
		} else if (setting.a("SmartPostPhysicalPackaging"))
		{
			if (setting.b())
			{
				return "" + afr;
			}
			afr = setting.g();
		} else if (setting.a("CSPUserKey"))
		{
			if (setting.b())
			{
				return bj();
			}
			ai(setting.f());
		} else if (setting.a("CSPUserPassword"))
		{
			if (setting.b())
			{
				return a8();
			}
			ag(setting.f());
		} else if (setting.a("CSPProductId"))
		{
			if (setting.b())
			{
				return bq();
			}
			ap(setting.f());
		} else if (setting.a("CSPProductVersion"))
		{
			if (setting.b())
			{
				return a7();
			}
			ak(setting.f());
		} else if (setting.a("CODReferenceIndicator"))
		{
			if (setting.b())
			{
				return "" + h;
			}
			h = setting.g();
		} else if (setting.a("PackageDryIceWeight"))
		{
			if (setting.b())
			{
				// setting.d() is used as the package index into agc.
				return ((telronex40de)agc.d(setting.d())).o();
			}
			((telronex40de)agc.d(setting.d())).f(setting.f());
		} else {
			return base.dv(setting);
		}
		return telronex40i0.io;
	}
	
	/// <summary>
	/// Hook called by aa with the warning text. It is empty here, so derived classes override it to
	/// react to warnings.
	/// </summary>
	public virtual void di(string warning)
{
	}
}
}
