using System;

namespace nsoftware.core
{
	/// <summary>
	/// Postal address: g()/d(s) first street line, h()/f(s) second line, c()/b(s) city,
	/// j()/c(s) state, d()/e(s) postal code, e()/a(s) country (US unless set), f()/a(int) flags,
	/// of which bit 1 marks a residential address (l()/a(bool)).
	/// </summary>
	internal class telronex40at : ICloneable
	{
		private string address1;
		private string address2;
		private string city;
		private string state;
		private string zipCode;
		private string countryCode;
		private int flags;

		public telronex40at()
		{
			a();
		}

		/// <summary>
		/// Clears the address.
		/// </summary>
		public void a()
		{
			address1 = address2 = city = state = zipCode = "";
			countryCode = "US";
			flags = 0;
		}

		public string g() { return address1; }
		public void d(string value) { address1 = value; }
		public string h() { return address2; }
		public void f(string value) { address2 = value; }
		public string c() { return city; }
		public void b(string value) { city = value; }
		public string j() { return state; }
		public void c(string value) { state = value; }
		public string d() { return zipCode; }
		public void e(string value) { zipCode = value; }
		public string e() { return countryCode; }
		public void a(string value) { countryCode = value; }
		/// <summary>
		/// ZIP code before the "-" ("12345-6789" gives "12345").
		/// </summary>
		public string i() { int dash = zipCode.IndexOf('-'); return dash < 0 ? zipCode : zipCode.Substring(0, dash); }
		/// <summary>
		/// ZIP+4 part after the "-", "" when there is none.
		/// </summary>
		public string k() { int dash = zipCode.IndexOf('-'); return dash < 0 ? "" : zipCode.Substring(dash + 1); }
		public int f() { return flags; }
		public void a(int value) { flags = value; }
		public bool l() { return (flags & 1) != 0; }

		public void a(bool residential)
		{
			flags = residential ? flags | 1 : flags & ~1;
		}

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
