using System;

namespace nsoftware.core
{
	/// <summary>
	/// Contact person: g()/a(s) first name, c()/g(s) middle initial, f()/c(s) last name,
	/// i()/e(s) company, a()/f(s) phone, b()/d(s) fax, e()/b(s) e-mail.
	/// </summary>
	internal class telronex40hp : ICloneable
	{
		private string firstName = "";
		private string middleInitial = "";
		private string lastName = "";
		private string company = "";
		private string phone = "";
		private string fax = "";
		private string email = "";

		public telronex40hp()
		{
		}

		public telronex40hp(string firstName, string lastName, string phone)
		{
			this.firstName = firstName;
			this.lastName = lastName;
			this.phone = phone;
		}

		public telronex40hp(string firstName, string lastName, string phone, string email) : this(firstName, lastName, phone)
		{
			this.email = email;
		}

		public telronex40hp(string firstName, string lastName, string phone, string email, string company) : this(firstName, lastName, phone, email)
		{
			this.company = company;
		}

		public string g() { return firstName; }
		public void a(string value) { firstName = value; }
		public string c() { return middleInitial; }
		public void g(string value) { middleInitial = value; }
		public string f() { return lastName; }
		public void c(string value) { lastName = value; }
		public string i() { return company; }
		public void e(string value) { company = value; }
		public string a() { return phone; }
		public void f(string value) { phone = value; }
		public string b() { return fax; }
		public void d(string value) { fax = value; }
		public string e() { return email; }
		public void b(string value) { email = value; }

		/// <summary>
		/// The person's full name: first name, middle initial and last name, those that are set.
		/// </summary>
		public string d()
		{
			return string.Join(" ", new string[] { firstName, middleInitial, lastName }).Replace("  ", " ").Trim();
		}

		/// <summary>
		/// Clears the contact.
		/// </summary>
		public void h()
		{
			firstName = middleInitial = lastName = company = phone = fax = email = "";
		}

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
