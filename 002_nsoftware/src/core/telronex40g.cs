/*
 * Holds one drop-off location from a locator reply as strings, plus an int that collects the
 * service answers. Each yes/no setter passes its answer to flag(), which ORs one bit into flags.
 * For example, "true" for express (r) and "1" for ground (a) give 4 | 8 = 12. No setter here
 * clears a bit, so earlier yes answers persist until a(int) replaces the whole value.
 */
using System;

namespace nsoftware.core
{
	/// <summary>
	/// Drop-off location from a locator reply. The service profile's yes/no answers become bits of
	/// d() (the same bits the LocationType setting asks for): express 4, ground 8, hold at
	/// location 32, dangerous goods 2, packing services 128, packing supplies 256, return system
	/// 512.
	/// </summary>
	internal class telronex40g : ICloneable
	{
		private string name = "";
		private string description = "";
		private string id = "";
		private string street = "";
		private string city = "";
		private string state = "";
		private string zipCode = "";
		private string countryCode = "";
		private string distance = "";
		private string hoursWeekday = "";
		private string hoursSaturday = "";
		private string lastExpressWeekday = "";
		private string lastExpressSaturday = "";
		private string lastGroundWeekday = "";
		private string lastGroundSaturday = "";
		/// <summary>
		/// Bit set built from the service answers; starts at 0, meaning no service answered yes.
		/// </summary>
		private int flags;

		public string k() { return name; }
		public void j(string value) { name = value; }
		public string f() { return description; }
		public void t(string value) { description = value; }
		public string g() { return id; }
		public void v(string value) { id = value; }
		public string j() { return street; }
		public void b(string value) { street = value; }
		public string n() { return city; }
		public void g(string value) { city = value; }
		public string o() { return state; }
		public void f(string value) { state = value; }
		public string e() { return zipCode; }
		public void i(string value) { zipCode = value; }
		public void p(string value) { countryCode = value; }
		public string i() { return distance; }
		public void w(string value) { distance = value; }
		public string h() { return hoursWeekday; }
		public void u(string value) { hoursWeekday = value; }
		public string a() { return hoursSaturday; }
		public void k(string value) { hoursSaturday = value; }
		public string b() { return lastExpressWeekday; }
		public void e(string value) { lastExpressWeekday = value; }
		public string c() { return lastExpressSaturday; }
		public void l(string value) { lastExpressSaturday = value; }
		public string m() { return lastGroundWeekday; }
		public void n(string value) { lastGroundWeekday = value; }
		public string l() { return lastGroundSaturday; }
		public void d(string value) { lastGroundSaturday = value; }
		public int d() { return flags; }
		/// <summary>
		/// Replaces all bits at once; a(0) drops every earlier yes answer.
		/// </summary>
		public void a(int value) { flags = value; }

		public void r(string value) { flag(4, value); }
		public void a(string value) { flag(8, value); }
		/// <summary>
		/// Both c and m map to bit 32, so a yes from either sets it, and a later no from the other
		/// leaves it set.
		/// </summary>
		public void c(string value) { flag(32, value); }
		public void m(string value) { flag(32, value); }
		public void q(string value) { flag(2, value); }
		public void h(string value) { flag(256, value); }
		public void o(string value) { flag(128, value); }
		public void s(string value) { flag(512, value); }

		/// <summary>
		/// "true" or "1" sets the bit; any other answer leaves it as it is.
		/// </summary>
		private void flag(int bit, string value)
		{
			// Only "1" or "true" in any letter case counts as yes. "yes", " true" with spaces, "0"
			// and null all fail both tests and leave the bit as it was.
			if (value == "1" || string.Compare(value, "true", StringComparison.OrdinalIgnoreCase) == 0) flags |= bit;
		}

		public object Clone()
		{
			// Every field is a string or an int, so the copy is independent of the original.
			return MemberwiseClone();
		}
	}
}
