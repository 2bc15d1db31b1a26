/*
 * Holds one matched address from an address validation as eleven text fields, each read and
 * written through a pair of one-letter methods.
 */
using System;

namespace nsoftware.core
{
	/// <summary>
	/// One address an address validation returned as a match.
	/// </summary>
	internal class telronex40aq : ICloneable
	{
		/// <summary>
		/// Every field starts as "", so an unset field reads back empty; setters store null as
		/// given.
		/// </summary>
		private string address1 = "";
		private string address2 = "";
		private string changeType = "";
		private string city = "";
		private string company = "";
		private string countryCode = "";
		private string quality = "";
		private string residentialStatus = "";
		private string state = "";
		private string zipCode = "";
		private string aggregate = "";

		/// <summary>
		/// Getter and setter letters differ per field: f() reads address1 but b(s) writes it, so
		/// check each pair before changing a call.
		/// </summary>
		public string f() { return address1; }
		public void b(string value) { address1 = value; }
		public string h() { return address2; }
		public void d(string value) { address2 = value; }
		public string i() { return changeType; }
		public void i(string value) { changeType = value; }
		public string a() { return city; }
		public void a(string value) { city = value; }
		public string k() { return company; }
		public void e(string value) { company = value; }
		public string d() { return countryCode; }
		public void k(string value) { countryCode = value; }
		public string b() { return quality; }
		public void h(string value) { quality = value; }
		public string e() { return residentialStatus; }
		public void f(string value) { residentialStatus = value; }
		public string j() { return state; }
		public void g(string value) { state = value; }
		public string c() { return zipCode; }
		public void c(string value) { zipCode = value; }
		public string g() { return aggregate; }
		public void j(string value) { aggregate = value; }

		/// <summary>
		/// All fields are immutable strings, so the shallow copy can be changed without touching
		/// the original.
		/// </summary>
		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
