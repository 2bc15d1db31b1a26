using System;

namespace nsoftware.core
{
	/// <summary>
	/// Who pays the transportation charges: g()/a(int) payor type (0 sender, 1 recipient,
	/// 2 third party, 3 collect), h()/e(s) account number, j()/g(s) name, e()/b(s) and f()/c(s)
	/// address lines, b()/a(s) city, i()/f(s) state, c()/d(s) postal code, d()/h(s) country.
	/// </summary>
	internal class telronex40ax : ICloneable
	{
		private int payorType;
		private string accountNumber;
		private string name;
		private string address1;
		private string address2;
		private string city;
		private string state;
		private string zipCode;
		private string countryCode;

		public telronex40ax()
		{
			a();
		}

		public telronex40ax(int payorType, string accountNumber, string countryCode) : this()
		{
			this.payorType = payorType;
			this.accountNumber = accountNumber;
			this.countryCode = countryCode;
		}

		/// <summary>
		/// Back to a sender-paid payor with no details and country US.
		/// </summary>
		public void a()
		{
			payorType = 0;
			accountNumber = name = address1 = address2 = city = state = zipCode = "";
			countryCode = "US";
		}

		public int g() { return payorType; }
		public void a(int value) { payorType = value; }
		public string h() { return accountNumber; }
		public void e(string value) { accountNumber = value; }
		public string j() { return name; }
		public void g(string value) { name = value; }
		public string e() { return address1; }
		public void b(string value) { address1 = value; }
		public string f() { return address2; }
		public void c(string value) { address2 = value; }
		public string b() { return city; }
		public void a(string value) { city = value; }
		public string i() { return state; }
		public void f(string value) { state = value; }
		public string c() { return zipCode; }
		public void d(string value) { zipCode = value; }
		public string d() { return countryCode; }
		public void h(string value) { countryCode = value; }

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
