/*
 * Holds the values of a shipper's export declaration. Each public constructor with arguments
 * chains into the private one that sets the five values every declaration shares. The licence
 * forms then add the entry number, licence number and licence date, and the exception forms add
 * the entry number, exception code and ECCN number. A declaration built by a constructor therefore
 * carries either licence values or exception values, while the setters can store any mix. Values
 * are kept exactly as given; a() clears them and Clone() copies them.
 */
namespace nsoftware.core
{
	/// <summary>
	/// Shipper's export declaration of an international shipment: who files it, origin, transport,
	/// in-bond code and entry number, the export licence or its exception code, and the shipper's
	/// tax id.
	/// </summary>
	internal class telronex40es : System.ICloneable
	{
		private bool filedByUPS;
		private string pointOfOrigin = "";
		private string transportType = "";
		private int inBondCode;
		private string entryNumber = "";
		private string licenseNumber = "";
		private string licenseDate = "";
		private int exceptionCode;
		private string eccnNumber = "";
		private string shipperTaxId = "";

		public telronex40es()
		{
		}

		/// <summary>
		/// Sets only the shared values. The entry, licence and exception fields keep their defaults
		/// ("" or 0) unless a public constructor fills its own group.
		/// </summary>
		private telronex40es(bool filedByUPS, string pointOfOrigin, string transportType, int inBondCode, string shipperTaxId)
		{
			this.filedByUPS = filedByUPS;
			this.pointOfOrigin = pointOfOrigin;
			this.transportType = transportType;
			this.inBondCode = inBondCode;
			this.shipperTaxId = shipperTaxId;
		}

		/// <summary>
		/// Licence form: exceptionCode stays 0 and eccnNumber stays "".
		/// </summary>
		public telronex40es(bool filedByUPS, string pointOfOrigin, string transportType, int inBondCode, string entryNumber, string licenseNumber, string licenseDate, string shipperTaxId)
			: this(filedByUPS, pointOfOrigin, transportType, inBondCode, shipperTaxId)
		{
			this.entryNumber = entryNumber;
			this.licenseNumber = licenseNumber;
			this.licenseDate = licenseDate;
		}

		/// <summary>
		/// With no entry number given, "" is passed on, so the result equals the eight-value
		/// licence constructor called with an empty entry number.
		/// </summary>
		public telronex40es(bool filedByUPS, string pointOfOrigin, string transportType, int inBondCode, string licenseNumber, string licenseDate, string shipperTaxId)
			: this(filedByUPS, pointOfOrigin, transportType, inBondCode, "", licenseNumber, licenseDate, shipperTaxId)
		{
		}

		/// <summary>
		/// Exception form: licenseNumber and licenseDate stay "".
		/// </summary>
		public telronex40es(bool filedByUPS, string pointOfOrigin, string transportType, int inBondCode, string entryNumber, int exceptionCode, string eccnNumber, string shipperTaxId)
			: this(filedByUPS, pointOfOrigin, transportType, inBondCode, shipperTaxId)
		{
			this.entryNumber = entryNumber;
			this.exceptionCode = exceptionCode;
			this.eccnNumber = eccnNumber;
		}

		/// <summary>
		/// Passes "" as the entry number. For example, exception code 3 with an ECCN number gives
		/// entryNumber "", exceptionCode 3 and the ECCN number as given.
		/// </summary>
		public telronex40es(bool filedByUPS, string pointOfOrigin, string transportType, int inBondCode, int exceptionCode, string eccnNumber, string shipperTaxId)
			: this(filedByUPS, pointOfOrigin, transportType, inBondCode, "", exceptionCode, eccnNumber, shipperTaxId)
		{
		}

		/// <summary>
		/// Exception code alone: both entryNumber and eccnNumber end as "".
		/// </summary>
		public telronex40es(bool filedByUPS, string pointOfOrigin, string transportType, int inBondCode, int exceptionCode, string shipperTaxId)
			: this(filedByUPS, pointOfOrigin, transportType, inBondCode, "", exceptionCode, "", shipperTaxId)
		{
		}

		public bool g() { return filedByUPS; }
		public void g(bool value) { filedByUPS = value; }
		public string b() { return pointOfOrigin; }
		public void b(string value) { pointOfOrigin = value; }
		public string f() { return transportType; }
		public void f(string value) { transportType = value; }
		public int c() { return inBondCode; }
		public void c(int value) { inBondCode = value; }
		public string h() { return entryNumber; }
		public void h(string value) { entryNumber = value; }
		public string k() { return licenseNumber; }
		public void k(string value) { licenseNumber = value; }
		public string e() { return licenseDate; }
		public void e(string value) { licenseDate = value; }
		public int d() { return exceptionCode; }
		public void d(int value) { exceptionCode = value; }
		public string j() { return eccnNumber; }
		public void j(string value) { eccnNumber = value; }
		public string i() { return shipperTaxId; }
		public void i(string value) { shipperTaxId = value; }

		/// <summary>
		/// Clears every value.
		/// </summary>
		public void a()
		{
			// Returns every field to the state the empty constructor leaves, so filedByUPS becomes
			// false.
			filedByUPS = false;
			pointOfOrigin = transportType = entryNumber = licenseNumber = licenseDate = eccnNumber = shipperTaxId = "";
			inBondCode = exceptionCode = 0;
		}

		public object Clone()
		{
			// All fields are bools, ints or strings, so the copy can be changed without touching
			// the original.
			return MemberwiseClone();
		}
	}
}
