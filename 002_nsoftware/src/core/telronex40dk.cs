using System;

namespace nsoftware.core
{
	/// <summary>
	/// One e-mail or fax notification: f()/c(int) notification flags, b()/b(int) recipient type,
	/// k()/g(s) e-mail, a()/a(s) message, j()/f(s) name, i()/e(s) fax, h()/d(s) raw request text
	/// sent in place of the generated one.
	/// </summary>
	internal class telronex40dk : ICloneable
	{
		private int flags;
		private int recipientType;
		private string email = "";
		private string message = "";
		private string name = "";
		private string fax = "";
		private string aggregate = "";

		public telronex40dk()
		{
		}

		public telronex40dk(int flags, string email)
		{
			this.flags = flags;
			this.email = email;
		}

		public telronex40dk(int flags, string email, string message) : this(flags, email)
		{
			this.message = message;
		}

		public telronex40dk(int flags, int recipientType, string email) : this(flags, email)
		{
			this.recipientType = recipientType;
		}

		public telronex40dk(string name, string fax)
		{
			this.name = name;
			this.fax = fax;
		}

		public int f() { return flags; }
		public void c(int value) { flags = value; }
		public int b() { return recipientType; }
		public void b(int value) { recipientType = value; }
		public string k() { return email; }
		public void g(string value) { email = value; }
		public string a() { return message; }
		public void a(string value) { message = value; }
		public string j() { return name; }
		public void f(string value) { name = value; }
		public string i() { return fax; }
		public void e(string value) { fax = value; }
		public string h() { return aggregate; }
		public void d(string value) { aggregate = value; }

		/// <summary>
		/// What the flags ask for: 1 on shipment, 2 on exception, 4 on delivery; 8 and 16 pick the
		/// TEXT (1) or Wireless (2) format in place of HTML (0).
		/// </summary>
		public bool g() { return (flags & 1) != 0; }
		public bool e() { return (flags & 2) != 0; }
		public bool d() { return (flags & 4) != 0; }
		public int c() { return (flags & 16) != 0 ? 2 : (flags & 8) != 0 ? 1 : 0; }
		/// <summary>
		/// Flag 8 read as the fourth notification event (UPS: return notification).
		/// </summary>
		public bool l() { return (flags & 8) != 0; }

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
