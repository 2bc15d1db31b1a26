/*
 * Holds the state of one shipping request and turns service codes, settings and replies into each
 * other. Fixed tables convert numeric service ids into two-character carrier codes and display
 * names, and back again; some codes depend on the origin and destination countries. Callers fill
 * the address, amount, currency and pickup fields, and cw restores their defaults. t(string) sends
 * the request text and keeps the reply in k, loading it into the XML cursor ap. s(string) then
 * parses the reply and turns failure codes into exceptions or a stored warning. dv exposes the raw
 * request, the raw reply, the warning and the flags as named settings.
 */
using System;
using System.Security;
using System.Security.Cryptography;
using System.Xml.XPath;
using nsoftware;

namespace nsoftware.core{
	internal class telronex40c5 : telronex40h{
		/// <summary>
		/// Test-mode flag, read and written through the "TESTMODE" setting and cleared by cw.
		/// </summary>
		public bool art;
		/// <summary>
		/// Read and written through the "Certify" setting via bb and a(bool).
		/// </summary>
		public bool aru;
		public bool arv;
		/// <summary>
		/// Code that t(writer) looks up through s() to fill CODFundsCode; it is reset to 0 by cw.
		/// </summary>
		public int arw;
		/// <summary>
		/// Pickup type, which p keeps between 0 and 6.
		/// </summary>
		public int arx;
		public int ary;
		/// <summary>
		/// Flags added one at a time through a(long) with bitwise OR, so earlier bits stay set
		/// until cw zeroes the value.
		/// </summary>
		public long arz;
		protected internal telronex40bb arm = new telronex40bb();
		protected internal telronex40at arn = new telronex40at();
		protected internal telronex40at aro = new telronex40at();
		protected internal telronex40at arp = new telronex40at();
		public telronex40be e = new telronex40be();
		public telronex40be f = new telronex40be();
		/// <summary>
		/// COD amount text, checked and written by t(writer).
		/// </summary>
		public telronex40be g = new telronex40be();
		/// <summary>
		/// Currency text returned by bd(); cw sets it to "USD".
		/// </summary>
		public telronex40be h = new telronex40be();
		public telronex40be i = new telronex40be();
		/// <summary>
		/// Request text stored by t(string) and returned for FullRequest and RawRequest.
		/// </summary>
		public telronex40be j = new telronex40be();
		/// <summary>
		/// Reply text filled by t(string) and returned for FullResponse and RawResponse.
		/// </summary>
		public telronex40be k = new telronex40be();
		public telronex40be arq = new telronex40be();
		/// <summary>
		/// Message from the last reply whose error severity was Warning, returned by a6 and by the
		/// "Warning" setting.
		/// </summary>
		public telronex40be arr = new telronex40be();
		public telronex40be ars = new telronex40be();
		/// <summary>
		/// Scratch buffers reused by w and v; each call clears its buffer first.
		/// </summary>
		internal telronex40be asa = new telronex40be();
		internal telronex40be asb = new telronex40be();
		public telronex40c5(object parent, object context)
			: base(parent, context){
		} //
		/// <summary>
		/// These lookups each hand the code to a telronex40dj function and return its text
		/// unchanged.
		/// </summary>
		public string r(int code){
			return (telronex40dj.w(code));
		} //
		public string t(int code){
			return (telronex40dj.u(code));
		} //
		public string u(int code){
			return (telronex40dj.t(code));
		} //
		public string l(int code){
			return (telronex40dj.s(code));
		} //
		public string s(int code){
			return (telronex40dj.r(code));
		} //
		public string q(int code){
			return (telronex40dj.q(code));
		} //
		public string m(int code){
			return (telronex40dj.k(code));
		} //
		public string n(int code){
			return (telronex40dj.p(code));
		} //
		/// <summary>
		/// Turns a service id from 40 to 60 into a two-character code; any other id gives "". Ids
		/// 41 and 50 also depend on country: 41 gives "01" from a CA origin and "07" otherwise, and
		/// 50 gives "13" for CA to CA and "65" otherwise.
		/// </summary>
		public static string a(int service, string originCountry, string destinationCountry){
			telronex40be origin = new telronex40be();
			telronex40be destination = new telronex40be();
			origin.m(originCountry);
			destination.m(destinationCountry);
			switch (service){
				case 40:
					return ("01");
				case 41:
					if (origin.n("CA")){
						return ("01");
					}
					return ("07");
				case 42:
					return ("02");
				case 43:
					return ("03");
				case 44:
					return ("07");
				case 45:
					return ("08");
				case 46:
					return ("08");
				case 47:
					return ("11");
				case 48:
					return ("12");
				case 49:
					return ("13");
				case 50:
					if (origin.n("CA") && destination.n("CA")){
						return ("13");
					}
					return ("65");
				case 51:
					return ("14");
				case 52:
					return ("14");
				case 53:
					return ("54");
				case 54:
					return ("54");
				case 55:
					return ("59");
				case 56:
					return ("82");
				case 57:
					return ("83");
				case 58:
					return ("84");
				case 59:
					return ("85");
				case 60:
					return ("86");
				default:
					return ("");
			}
		} //
		/// <summary>
		/// Reverse of the table above; the checks run top to bottom and the first match wins. Round
		/// trips hold for ids 41 and 50: 41 from CA gives "01", which maps back to 41 for a CA
		/// origin, and 50 from US gives "65", which maps back to 50. A code that matches nothing,
		/// such as "13" from US to CA, gives 0.
		/// </summary>
		public static int a(string code, string originCountry, string destinationCountry){
			telronex40be service = new telronex40be();
			telronex40be origin = new telronex40be();
			telronex40be destination = new telronex40be();
			service.m(code);
			origin.m(originCountry);
			destination.m(destinationCountry);
			if (service.n("01") && !origin.n("CA")){
				return (40);
			}
			if (service.n("01") && origin.n("CA")){
				return (41);
			}
			if (service.n("02")){
				return (42);
			}
			if (service.n("03")){
				return (43);
			}
			if (service.n("07") && (origin.n("US") || origin.n("PR") || origin.n("CA"))){
				return (44);
			}
			if (service.n("07") && !origin.n("US") && !origin.n("PR") && !origin.n("CA")){
				return (41);
			}
			if (service.n("08") && !origin.n("MX")){
				return (45);
			}
			if (service.n("08") && origin.n("MX")){
				return (46);
			}
			if (service.n("11")){
				return (47);
			}
			if (service.n("12")){
				return (48);
			}
			if (service.n("13") && origin.n("US") && destination.n("US")){
				return (49);
			}
			if (service.n("13") && origin.n("CA") && destination.n("CA")){
				return (50);
			}
			if (service.n("14") && (origin.n("US") || destination.n("PR"))){
				return (51);
			}
			if (service.n("14") && origin.n("CA")){
				return (52);
			}
			if (service.n("54") && !origin.n("MX")){
				return (53);
			}
			if (service.n("54") && origin.n("MX")){
				return (54);
			}
			if (service.n("59")){
				return (55);
			}
			if (service.n("65")){
				return (50);
			}
			if (service.n("82")){
				return (56);
			}
			if (service.n("83")){
				return (57);
			}
			if (service.n("84")){
				return (58);
			}
			if (service.n("85")){
				return (59);
			}
			if (service.n("86")){
				return (60);
			}
			return (0);
		} //
		/// <summary>
		/// Display name for each service id from 40 to 60; any other id gives "".
		/// </summary>
		public static string a(int service){
			switch (service){
				case 40:
					return ("UPS Next Day Air\u00ae");
				case 41:
					return ("UPS Express");
				case 42:
					return ("UPS 2nd Day Air\u00ae");
				case 43:
					return ("UPS Ground");
				case 44:
					return ("UPS Worlwide Express");
				case 45:
					return ("UPS Worldwide Expedited");
				case 46:
					return ("UPS Expedited");
				case 47:
					return ("UPS Standard");
				case 48:
					return ("UPS 3-Day Select\u00ae");
				case 49:
					return ("UPS Next Day Air Saver\u00ae");
				case 50:
					return ("UPS Saver");
				case 51:
					return ("UPS Next Day Air\u00ae Early A.M.");
				case 52:
					return ("UPS Express Early A.M.");
				case 53:
					return ("UPS Worldwide Express Plus");
				case 54:
					return ("UPS Express Plus");
				case 55:
					return ("UPS 2nd Day Air A.M.\u00ae");
				case 56:
					return ("UPS Today Standard");
				case 57:
					return ("UPS Today Dedicated Courrier");
				case 58:
					return ("UPS Today Intercity");
				case 59:
					return ("UPS Today Express");
				case 60:
					return ("UPS Today Express Saver");
				default:
					return ("");
			}
		} //
		/// <summary>
		/// Writes the COD block only when the amount in g is non-empty and not exactly "0.00";
		/// "25.00" writes it, while "" or "0.00" writes nothing.
		/// </summary>
		public void t(telronex40eu writer){
			if (! (g.e() <= 0 || (f(g.a(), "0.00") == 0))){
				writer.k("<COD>\r\n");
				writer.k("<CODCode>3</CODCode>\r\n");
				writer.a("CODFundsCode", s(arw));
				writer.k("<CODAmount>\r\n");
				writer.a("CurrencyCode", bd());
				writer.a("MonetaryValue", g.a());
				writer.k("</CODAmount>\r\n</COD>\r\n");
			}
		} //
		/// <summary>
		/// When bd reports a positive value, joins the segments at offsets 4..6, 6..8 and 0..4 of
		/// the input with dashes. Otherwise it returns the empty, cleared buffer.
		/// </summary>
		public string w(string date){
			asa.g();
			if (bd(date) > 0){
				asa.m(telronex40l.a(date, 4, 6));
				asa.k("-");
				asa.k(telronex40l.a(date, 6, 8));
				asa.k("-");
				asa.k(telronex40l.a(date, 0, 4));
			}
			return (asa.a());
		} //
		/// <summary>
		/// In the same way, joins the segments at offsets 0..2 and 2..4 with a colon, so "1430"
		/// becomes "14:30".
		/// </summary>
		public string v(string time){
			asb.g();
			if (bd(time) > 0){
				asb.m(telronex40l.a(time, 0, 2));
				asb.k(":");
				asb.k(telronex40l.a(time, 2, 4));
			}
			return (asb.a());
		} //
		/// <summary>
		/// Walks the children of the current ap node by 1-based index and counts those whose name
		/// equals the given name. It returns the index of the occurrence-th match, or 0 if there is
		/// none or a telronex40eh is thrown. The cursor steps back with ".." after each miss but
		/// stays on the matched child once one is found.
		/// </summary>
		public override int q(int unused, string name, int occurrence){
			int matches = 0;
			int found = 0;
			int count = 0;
			try	{
				count = ap.o();
				for (int index = 1; index <= count; index++){
					telronex40be path = new telronex40be();
					path.m("[");
					path.f(index);
					path.k("]");
					ap.o(path.a());
					if (f(ap.r(), name) == 0){
						matches++;
						if (occurrence == matches){
							found = index;
							break;
						}
					}
					ap.o("..");
				}
				return (found);
			} catch (telronex40eh){
				return (0);
			}
		} //
		public telronex40at bf(){
			return arn;
		} //
		public void d(telronex40at value){
			arn = value;
		} //
		public telronex40at bk(){
			return arp;
		} //
		public void c(telronex40at value){
			arp = value;
		} //
		public telronex40at az(){
			return aro;
		} //
		public void b(telronex40at value){
			aro = value;
		} //
		public telronex40bb a7(){
			return arm;
		} //
		public void a(telronex40bb value){
			arm = value;
		} //
		public bool bb(){
			return aru;
		} //
		public byte[] bg(){
			return (e.c());
		} //
		public string a0(){
			return (f.a());
		} //
		public string ay(){
			return (g.a());
		} //
		public int ba(){
			return arw;
		} //
		public string bd(){
			return (h.a());
		} //
		public bool a1(){
			return arv;
		} //
		public string a3(){
			return (k.a());
		} //
		public string a4(){
			return (j.a());
		} //
		public int a5(){
			return arx;
		} //
		public string be(){
			return (aro.g());
		} //
		public string av(){
			return (aro.h());
		} //
		public string b0(){
			return (aro.c());
		} //
		public string bw(){
			return (aro.e());
		} //
		public string br(){
			return (aro.j());
		} //
		public string bl(){
			return (aro.d());
		} //
		public string a8(){
			return (arp.g());
		} //
		public string a9(){
			return (arp.h());
		} //
		public string bq(){
			return (arp.c());
		} //
		public string a2(){
			return (arp.e());
		} //
		public string bc(){
			return (arp.j());
		} //
		public string ax(){
			return (arp.d());
		} //
		public int aw(){
			return ary;
		} //
		public long bj(){
			return arz;
		} //
		public string by(){
			return (arm.e());
		} //
		public string bh(){
			return (arm.f());
		} //
		public string bu(){
			return (arm.b());
		} //
		public string a6(){
			return (arr.a());
		} //
		public string bm(){
			return (ars.a());
		} //
		public void a(bool value){
			aru = value;
		} //
		public void y(string value){
			f.m(value);
		} //
		public void u(string value){
			g.m(value);
		} //
		public void o(int value){
			arw = value;
		} //
		public void x(string value){
			a(h, value);
		} //
		public void p(int pickupType){
			// Values outside 0..6 are rejected with error 528, and the previous pickup type is
			// kept.
			if (pickupType < 0 || pickupType >= 7){
				throw (new telronex40eh(528, "Pickup Type is invalid."));
			}
			arx = pickupType;
		} //
		public void a(long value){
			arz |= value;
		} //
		public void z(string value){
			ars.m(value);
		} //
		/// <summary>
		/// Clears the flags, buffers, addresses, counters and the XML cursor, then restores the
		/// defaults "LBS" and "USD" before calling b0(60) and cx().
		/// </summary>
		public virtual void cw(){
			art = false;
			ar = true;
			arv = false;
			arm.c();
			j.g();
			arq.g();
			k.g();
			arr.g();
			ap.ac();
			ap.f(true);
			arn.a();
			arp.a();
			aro.a();
			ary = 0;
			arx = 0;
			arw = 0;
			arz = 0L;
			z("LBS");
			x("USD");
			b0(60);
			cx();
		} //
		/// <summary>
		/// Stores the request in j, resets ap, sends through ca with arm.a(), then puts the reply
		/// text from b2() into k and hands it to ap.
		/// </summary>
		public void t(string request){
			j.m(request);
			d(j);
			b(0L);
			k.g();
			ap.ac();
			ap.f(true);
			ap.d(true);
			ca(arm.a());
			k.k(b2());
			ap.r(k.a());
			base.o(false);
		} //
		/// <summary>
		/// A reply that ap cannot parse is rejected with error 527.
		/// </summary>
		public void s(string response){
			if (!ap.h(response)){
				throw (new telronex40eh(527, "Unable to parse response from server."));
			}
			// Error handling starts when the status code is not "1" or the severity is Warning; a
			// status of "1" with no warning returns quietly.
			if (!(f(b(response, "ResponseStatusCode"), "1") == 0 && f(b(response, "Error/ErrorSeverity"), "Warning") != 0)){
				telronex40be severity = new telronex40be();
				telronex40be code = new telronex40be();
				telronex40be description = new telronex40be();
				telronex40be message = new telronex40be();
				telronex40be element = new telronex40be();
				telronex40be attribute = new telronex40be();
				telronex40be retrySeconds = new telronex40be();
				severity.m(b(response, "Error/ErrorSeverity"));
				code.m(b(response, "Error/ErrorCode"));
				description.m(b(response, "Error/ErrorDescription"));
				element.m(b(response, "Error/ErrorLocation/ErrorLocationElementName"));
				attribute.m(b(response, "Error/ErrorLocation/ErrorLocationAttributeName"));
				retrySeconds.m(b(response, "Error/MinimumRetrySeconds"));
				// Nothing is raised when the code, description and severity are all empty, even if
				// the status was not "1". Severity "Hard" with code 10 and description "Bad" gives
				// "HardError:[10] Bad." followed by any retry wait and location parts.
				if (code.e() > 0 || description.e() > 0 || severity.e() > 0){
					message.k(severity.a());
					message.k("Error:");
					message.c('[');
					message.k(code.a());
					message.k("] ");
					message.k(description.a());
					message.c('.');
					if (retrySeconds.e() > 0){
						message.k(" Number of seconds to wait until retry: ");
						message.k(retrySeconds.a());
						message.c('.');
					}
					if (element.e() > 0){
						message.k("\n Error occurred on: ");
						message.k(element.a());
						if (attribute.e() > 0){
							message.k(" (Attribute Name: ");
							message.k(attribute.a());
							message.c(')');
						}
					}
					if (message.e() > 0){
						// Any severity other than Warning throws error 527 with the built message;
						// a Warning only stores the message in arr.
						if (f(severity.a(), "Warning") != 0){
							throw (new telronex40eh(527, message.a()));
						}
						arr.a(message);
					}
				}
			}
		} //
		/// <summary>
		/// For each named setting, a read (setting.b() true) returns the current value. Other calls
		/// store or act on the value and return telronex40i0.io. Names that are not listed here
		/// fall through to the base.
		/// </summary>
		protected internal override string dv(telronex40aa setting){
			if (setting.a("FullRequest") || setting.a("RawRequest")){
				if (setting.b()){
					return (a4());
				}
				return (telronex40i0.io);
			}
			if (setting.a("FullResponse") || setting.a("RawResponse")){
				if (setting.b()){
					return (a3());
				}
				return (telronex40i0.io);
			}
			if (setting.a("Warning")){
				if (setting.b()){
					return (a6());
				}
				return (telronex40i0.io);
			}
			if (setting.a("XPath")){
				if (setting.b()){
					return ("");
				}
				// When not reading, the supplied value is checked with ap.h and the cursor moves
				// to it, and the node text from ap.u() is returned. Reading the XPath setting
				// gives "".
				if (ap.h(setting.c())){
					ap.o(setting.c());
					return (ap.u());
				}
				return (telronex40i0.io);
			}
			if (setting.a("Certify")){
				if (setting.b()){
					return (bb() ? "True" : "False");
				}
				a(setting.h());
				return (telronex40i0.io);
			}
			if (setting.a("TESTMODE")){
				if (setting.b()){
					return (art ? "True" : "False");
				}
				art = setting.h();
				return (telronex40i0.io);
			}
			return (base.dv(setting));
		} //
	} //telronex40c5
} //nsoftware.core
