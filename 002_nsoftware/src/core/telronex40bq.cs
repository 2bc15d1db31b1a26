namespace nsoftware.core
{
	/// <summary>
	/// USPS account: server, user id, account number and password (pass phrase).
	/// </summary>
	internal class telronex40bq : System.ICloneable
	{
		private string server = "";
		private string userId = "";
		private string accountNumber = "";
		private string password = "";

		public string a() { return server; }
		public void c(string value) { server = value; }
		public string b() { return userId; }
		public void a(string value) { userId = value; }
		public string d() { return accountNumber; }
		public void b(string value) { accountNumber = value; }
		public string e() { return password; }
		public void d(string value) { password = value; }

		/// <summary>
		/// Clears every value.
		/// </summary>
		public void c()
		{
			server = userId = accountNumber = password = "";
		}

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
