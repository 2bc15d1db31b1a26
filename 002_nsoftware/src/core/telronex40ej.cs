/*
 * Holds the commercial invoice values as plain fields in getter and setter pairs, cleared by h()
 * and copied by Clone(). No method checks or converts a value, so whatever a caller stores is
 * handed back unchanged.
 */
using System;

namespace nsoftware.core
{
	/// <summary>
	/// Commercial invoice details of an international shipment.
	/// </summary>
	internal class telronex40ej : ICloneable
	{
		private string comments = "";
		private string date = "";
		private string freightCharge = "";
		private string insurance = "";
		private string number = "";
		private int purpose;
		private int terms;

		public telronex40ej()
		{
		}

		/// <summary>
		/// The six-value constructor never sets date, which stays "" until a(string) is called.
		/// </summary>
		public telronex40ej(string comments, string freightCharge, string insurance, int purpose, string number, int terms)
		{
			this.comments = comments;
			this.freightCharge = freightCharge;
			this.insurance = insurance;
			this.purpose = purpose;
			this.number = number;
			this.terms = terms;
		}

		public string a() { return comments; }
		public void j(string value) { comments = value; }
		public string g() { return date; }
		public void a(string value) { date = value; }
		public string f() { return freightCharge; }
		public void f(string value) { freightCharge = value; }
		public string c() { return insurance; }
		public void c(string value) { insurance = value; }
		public string b() { return number; }
		public void b(string value) { number = value; }
		public int e() { return purpose; }
		public void e(int value) { purpose = value; }
		public int d() { return terms; }
		public void d(int value) { terms = value; }

		/// <summary>
		/// Clears every value.
		/// </summary>
		public void h()
		{
			// After h() the object matches one made with the empty constructor: every string is ""
			// and purpose and terms are 0.
			comments = date = freightCharge = insurance = number = "";
			purpose = terms = 0;
		}

		public object Clone()
		{
			// Every field is a string or an int, so the memberwise copy shares nothing that a
			// later setter on either object could change.
			return MemberwiseClone();
		}
	}
}
