/*
 * Holds seven carrier account strings, all starting empty. They are read through short-letter
 * getters and written through Set methods, and c() puts every one back to empty.
 */
using System;

namespace nsoftware.core
{
	/// <summary>
	/// Carrier account of the multi-carrier components; the engines read it by the short names.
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

		/// <summary>
		/// Each getter pairs with the setter on the next line; for example, g() reads what
		/// SetAccessKey wrote.
		/// </summary>
		public string g() { return accessKey; }
		public void SetAccessKey(string value) { accessKey = value; }
		public string f() { return accountNumber; }
		public void SetAccountNumber(string value) { accountNumber = value; }
		public string e() { return developerKey; }
		public void SetDeveloperKey(string value) { developerKey = value; }
		public string b() { return meterNumber; }
		public void SetMeterNumber(string value) { meterNumber = value; }
		public string h() { return password; }
		public void SetPassword(string value) { password = value; }
		public string a() { return server; }
		public void SetServer(string value) { server = value; }
		public string d() { return userId; }
		public void SetUserId(string value) { userId = value; }

		/// <summary>
		/// Clears every value.
		/// </summary>
		public void c()
		{
			accessKey = accountNumber = developerKey = meterNumber = password = server = userId = "";
		}

		/// <summary>
		/// A shallow copy does not follow later changes to the original, because every field is a
		/// string.
		/// </summary>
		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
