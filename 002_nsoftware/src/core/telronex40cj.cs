using System;

namespace nsoftware.core
{
	/// <summary>
	/// Carrier account of the multi-carrier components.
	/// </summary>
	internal class telronex40cj : ICloneable
	{
		private string accessKey = "";
		private string accountNumber = "";
		private string developerKey = "";
		private string meterNumber = "";
		private string password = "";
		private string server = "";
		private string userId = "";

		public string GetAccessKey() { return accessKey; }
		public void SetAccessKey(string value) { accessKey = value; }
		public string GetAccountNumber() { return accountNumber; }
		public void SetAccountNumber(string value) { accountNumber = value; }
		public string GetDeveloperKey() { return developerKey; }
		public void SetDeveloperKey(string value) { developerKey = value; }
		public string GetMeterNumber() { return meterNumber; }
		public void SetMeterNumber(string value) { meterNumber = value; }
		public string GetPassword() { return password; }
		public void SetPassword(string value) { password = value; }
		public string GetServer() { return server; }
		public void SetServer(string value) { server = value; }
		public string GetUserId() { return userId; }
		public void SetUserId(string value) { userId = value; }

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
