using System;

namespace nsoftware.core
{
	/// <summary>
	/// FedEx account: a()/e(s) server, d()/f(s) account number, b()/i(s) meter number,
	/// g()/b(s) developer key, j()/h(s) password, f()/c(s) CSP user key, h()/g(s) CSP user
	/// password, i()/a(s) CSP product id, e()/d(s) CSP product version.
	/// </summary>
	internal class telronex40i4 : ICloneable
	{
		private string server;
		private string accountNumber;
		private string meterNumber;
		private string developerKey;
		private string password;
		private string cspUserKey;
		private string cspUserPassword;
		private string cspProductId;
		private string cspProductVersion;

		public telronex40i4()
		{
			c();
		}

		/// <summary>
		/// Clears every value.
		/// </summary>
		public void c()
		{
			server = accountNumber = meterNumber = developerKey = password = "";
			cspUserKey = cspUserPassword = cspProductId = cspProductVersion = "";
		}

		public string a() { return server; }
		public void e(string value) { server = value; }
		public string d() { return accountNumber; }
		public void f(string value) { accountNumber = value; }
		public string b() { return meterNumber; }
		public void i(string value) { meterNumber = value; }
		public string g() { return developerKey; }
		public void b(string value) { developerKey = value; }
		public string j() { return password; }
		public void h(string value) { password = value; }
		public string f() { return cspUserKey; }
		public void c(string value) { cspUserKey = value; }
		public string h() { return cspUserPassword; }
		public void g(string value) { cspUserPassword = value; }
		public string i() { return cspProductId; }
		public void a(string value) { cspProductId = value; }
		public string e() { return cspProductVersion; }
		public void d(string value) { cspProductVersion = value; }

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
