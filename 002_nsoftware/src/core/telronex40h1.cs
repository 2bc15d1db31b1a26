using nsoftware.core.j2cs;

namespace nsoftware.core
{
	/// <summary>
	/// Uspsaddress engine: sends the address (and company) as an AddressValidateRequest in the
	/// USPS Web Tools form and reads back the standardized address, every candidate the service
	/// returned (Matches) and its note. An address the service cannot match comes back as an
	/// Error and raises 527.
	/// </summary>
	internal class telronex40h1 : telronex40b6
	{
		private telronex40at azg = new telronex40at();
		private telronex40j azh = new telronex40j();
		private telronex40be azi = new telronex40be();
		private telronex40be azj = new telronex40be();

		public telronex40h1(object owner, object context) : base(owner, context)
		{
			try
			{
				dt();
			}
			catch (telronex40eh)
			{
			}
		}

		public telronex40at g() { return azg; }
		public void a(telronex40at address) { azg = address; }
		public telronex40j c() { return azh; }
		public string e() { return azi.a(); }
		public void b(string company) { azi.m(company); }
		public string f() { return azj.a(); }

		public void d()
		{
			if (bd(ay.b()) == 0)
			{
				throw new telronex40eh(593, "UserId is a required property.");
			}
			telronex40eu request = new telronex40eu();
			request.a(false);
			request.k("<AddressValidateRequest USERID=\"");
			request.k(ay.b());
			request.k("\" PASSWORD=\"");
			request.k(ay.e());
			request.k("\">\r\n");
			request.k("<Address ID=\"0\">\r\n");
			request.a("FirmName", azi.a(), true);
			request.a("Address1", azg.h(), true);
			request.a("Address2", azg.g(), true);
			request.a("City", azg.c(), true);
			request.a("State", azg.j(), true);
			request.a("Zip5", azg.i(), true);
			request.a("Zip4", azg.k(), true);
			request.k("</Address>\r\n");
			request.c("AddressValidateRequest");
			azh.Clear();
			azj.g();
			c(request.a(), "AddressValidate");
			// Each Address element of the reply is one candidate; an Error in the first one means
			// the address could not be matched.
			ae("/AddressValidateResponse/Address/Error");
			aw.o("/AddressValidateResponse");
			int count = aw.o();
			for (int index = 0; index < count; index++)
			{
				telronex40aq match = new telronex40aq();
				match.e(b("/AddressValidateResponse/[%i]/FirmName", index));
				match.b(b("/AddressValidateResponse/[%i]/Address2", index));
				match.d(b("/AddressValidateResponse/[%i]/Address1", index));
				match.a(b("/AddressValidateResponse/[%i]/City", index));
				match.g(b("/AddressValidateResponse/[%i]/State", index));
				string zip4 = b("/AddressValidateResponse/[%i]/Zip4", index);
				match.c(b("/AddressValidateResponse/[%i]/Zip5", index) + (bd(zip4) > 0 ? "-" + zip4 : ""));
				match.k("US");
				azh.Add(match);
			}
			azj.m(af("/AddressValidateResponse/Address/ReturnText"));
			// The first candidate becomes the address itself, in the form the service keeps it.
			if (azh.a() > 0)
			{
				telronex40aq first = (telronex40aq)azh.d(0);
				azi.m(first.k());
				azg.d(first.f());
				azg.f(first.h());
				azg.b(first.a());
				azg.c(first.j());
				azg.e(first.c());
			}
		}

		public override void dt()
		{
			azg = new telronex40at();
			azh.Clear();
			azi.g();
			azj.g();
			base.dt();
		}
	}
}
