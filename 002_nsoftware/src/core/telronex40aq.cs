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

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
