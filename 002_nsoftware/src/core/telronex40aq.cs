using System;

namespace nsoftware.core
{
	/// <summary>
	/// One address an address validation returned as a match.
	/// </summary>
	internal class telronex40aq : ICloneable
	{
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

		public string GetAddress1() { return address1; }
		public string GetAddress2() { return address2; }
		public string GetChangeType() { return changeType; }
		public string GetCity() { return city; }
		public string GetCompany() { return company; }
		public string GetCountryCode() { return countryCode; }
		public string GetQuality() { return quality; }
		public string GetResidentialStatus() { return residentialStatus; }
		public string GetState() { return state; }
		public string GetZipCode() { return zipCode; }

		public void b(string value) { address1 = value; }
		public void i(string value) { changeType = value; }
		public void a(string value) { city = value; }
		public void e(string value) { company = value; }
		public void k(string value) { countryCode = value; }
		public void h(string value) { quality = value; }
		public void f(string value) { residentialStatus = value; }
		public void g(string value) { state = value; }
		public void c(string value) { zipCode = value; }

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
