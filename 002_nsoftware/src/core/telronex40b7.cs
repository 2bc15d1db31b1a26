/*
 * Holds one commodity line of a shipment: its description, customs codes, quantity, price, weight
 * and freight details, each kept as text or a number and read and written through one-letter
 * method pairs. The constructors chain from the longest down to the six-argument one, so any field
 * an overload does not take keeps its default. m() turns the text weight into a whole number, and
 * Clone gives an independent copy.
 */
using System;

namespace nsoftware.core
{
	/// <summary>
	/// One commodity of an international or freight shipment.
	/// </summary>
	internal class telronex40b7 : ICloneable
	{
		/// <summary>
		/// Defaults stand for an item built with no arguments: one piece, quantity 1 in unit "EA",
		/// unit price "1.00", weight "0.00", manufacturer country "US", and every other text "" or
		/// number 0.
		/// </summary>
		private string description = "";
		private int exportType;
		private string freightClass = "";
		private bool freightIsHazardous;
		private string freightNMFC = "";
		private string freightNMFCSub = "";
		private int freightPackagingType;
		private string harmonizedCode = "";
		private string manufacturer = "US";
		private int numberOfPieces = 1;
		private int quantity = 1;
		private string quantityUnit = "EA";
		private string scheduleBCode = "";
		private string unitPrice = "1.00";
		private string value = "";
		private string weight = "0.00";

		public telronex40b7()
		{
		}

		/// <summary>
		/// Sets only description, manufacturer and weight; the harmonized code, quantity, unit,
		/// price and pieces keep their defaults.
		/// </summary>
		public telronex40b7(string description, string manufacturer, string weight)
		{
			this.description = description;
			this.manufacturer = manufacturer;
			this.weight = weight;
		}

		/// <summary>
		/// This overload takes no weight, so the weight stays "0.00" unless a longer overload or
		/// f(string) sets it.
		/// </summary>
		public telronex40b7(string description, string manufacturer, string harmonizedCode, int quantity, string quantityUnit, string unitPrice)
		{
			this.description = description;
			this.manufacturer = manufacturer;
			this.harmonizedCode = harmonizedCode;
			this.quantity = quantity;
			this.quantityUnit = quantityUnit;
			this.unitPrice = unitPrice;
		}

		/// <summary>
		/// Each longer overload runs the shorter one first and then sets its one extra field:
		/// schedule B code, then weight, then number of pieces, then export type.
		/// </summary>
		public telronex40b7(string description, string manufacturer, string harmonizedCode, string scheduleBCode, int quantity, string quantityUnit, string unitPrice)
			: this(description, manufacturer, harmonizedCode, quantity, quantityUnit, unitPrice)
		{
			this.scheduleBCode = scheduleBCode;
		}

		public telronex40b7(string description, string manufacturer, string harmonizedCode, string scheduleBCode, string weight, int quantity, string quantityUnit, string unitPrice)
			: this(description, manufacturer, harmonizedCode, scheduleBCode, quantity, quantityUnit, unitPrice)
		{
			this.weight = weight;
		}

		public telronex40b7(string description, string manufacturer, string harmonizedCode, string scheduleBCode, string weight, int quantity, string quantityUnit, string unitPrice, int numberOfPieces)
			: this(description, manufacturer, harmonizedCode, scheduleBCode, weight, quantity, quantityUnit, unitPrice)
		{
			this.numberOfPieces = numberOfPieces;
		}

		public telronex40b7(string description, string manufacturer, string harmonizedCode, string scheduleBCode, string weight, int quantity, string quantityUnit, string unitPrice, int numberOfPieces, int exportType)
			: this(description, manufacturer, harmonizedCode, scheduleBCode, weight, quantity, quantityUnit, unitPrice, numberOfPieces)
		{
			this.exportType = exportType;
		}

		/// <summary>
		/// Most getters and setters share a letter, but f is used twice: f(int) writes the freight
		/// packaging type and f(string) writes the weight, which g() reads back.
		/// </summary>
		public string n() { return description; }
		public void n(string v) { description = v; }
		public int c() { return exportType; }
		public void c(int v) { exportType = v; }
		public string p() { return freightClass; }
		public void p(string v) { freightClass = v; }
		public bool o() { return freightIsHazardous; }
		public void o(bool v) { freightIsHazardous = v; }
		public string a() { return freightNMFC; }
		public void a(string v) { freightNMFC = v; }
		public string d() { return freightNMFCSub; }
		public void d(string v) { freightNMFCSub = v; }
		public int f() { return freightPackagingType; }
		public void f(int v) { freightPackagingType = v; }
		public string j() { return harmonizedCode; }
		public void j(string v) { harmonizedCode = v; }
		public string b() { return manufacturer; }
		public void b(string v) { manufacturer = v; }
		public int e() { return numberOfPieces; }
		public void e(int v) { numberOfPieces = v; }
		public int q() { return quantity; }
		public void q(int v) { quantity = v; }
		public string i() { return quantityUnit; }
		public void i(string v) { quantityUnit = v; }
		public string h() { return scheduleBCode; }
		public void h(string v) { scheduleBCode = v; }
		public string k() { return unitPrice; }
		public void k(string v) { unitPrice = v; }
		public string l() { return value; }
		public void l(string v) { value = v; }
		public string g() { return weight; }
		public void f(string v) { weight = v; }

		/// <summary>
		/// The weight as a whole number (the part before any decimal point), 0 when it is not a
		/// number.
		/// </summary>
		public int m()
		{
			// NumberStyles.Number allows a sign, thousands separators and a decimal point in
			// invariant culture, and the int cast truncates toward zero: "1,250.75" gives 1250,
			// "-3.9" gives -3, while "abc" or null give 0; a weight beyond the int range makes the
			// cast throw OverflowException.
			decimal w;
			return decimal.TryParse(weight, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, out w) ? (int)w : 0;
		}

		/// <summary>
		/// All fields are value types or immutable strings, so the shallow copy changes
		/// independently of the original.
		/// </summary>
		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
