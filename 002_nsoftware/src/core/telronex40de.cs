/*
 * Carries one package's request values and reply results as plain fields, plus four holders for
 * label images. The constructors form one chain, each setting a few more values after delegating,
 * so anything a constructor does not name keeps its field default, such as weight "0.0". Image
 * setters put the text into a holder and then call its f(). The matching getters read the holder
 * back as bytes or, for the HTML label, as a string.
 */
using System;

namespace nsoftware.core
{
	/// <summary>
	/// One package of a shipment: what is sent (packaging, weight, dimensions, options) and what
	/// comes back (tracking number, charges, label images). Images arrive base64-encoded and are
	/// kept decoded in anf (label), ang (HTML label), anc (return receipt) and amv (COD label).
	/// </summary>
	internal class telronex40de : ICloneable
	{
		private int packagingType;
		/// <summary>
		/// Weight is a string starting at "0.0", while the dimensions, girth and size are ints
		/// starting at zero.
		/// </summary>
		private string weight = "0.0";
		private int length;
		private int width;
		private int height;
		private int girth;
		private int size;
		/// <summary>
		/// Special services is a long; the constructors take an int and widen it.
		/// </summary>
		private long specialServices;
		private string insuredValue = "";
		private string codAmount = "";
		private int codType;
		private int signatureType;
		private bool dangerousGoodsAccessible;
		private string description = "";
		private string reference = "";
		private string id = "";
		private string shippingLabelFile = "";
		private string htmlLabelFile = "";
		private string codFile = "";
		private string returnReceiptFile = "";
		private string trackingNumber = "";
		private string baseCharge = "";
		private string netCharge = "";
		private string totalSurcharges = "";
		private string totalDiscount = "";
		private string ratingAggregate = "";
		private string dryIceWeight = "";
		/// <summary>
		/// The four holders are created with each package; Clone replaces them in the copy.
		/// </summary>
		public telronex40be anf = new telronex40be();
		public telronex40be ang = new telronex40be();
		public telronex40be anc = new telronex40be();
		public telronex40be amv = new telronex40be();

		public telronex40de()
		{
		}

		public telronex40de(int packagingType, string weight)
		{
			this.packagingType = packagingType;
			this.weight = weight;
		}

		/// <summary>
		/// Sets only the dimensions, so packaging type stays 0 and weight stays "0.0".
		/// </summary>
		public telronex40de(int length, int width, int height)
		{
			this.length = length;
			this.width = width;
			this.height = height;
		}

		public telronex40de(int packagingType, int length, int width, int height) : this(length, width, height)
		{
			this.packagingType = packagingType;
		}

		public telronex40de(int packagingType, string weight, int length, int width, int height) : this(packagingType, length, width, height)
		{
			this.weight = weight;
		}

		public telronex40de(int packagingType, string weight, int length, int width, int height, int specialServices, string insuredValue, string codAmount, int codType, int signatureType)
			: this(packagingType, weight, length, width, height)
		{
			this.specialServices = specialServices;
			this.insuredValue = insuredValue;
			this.codAmount = codAmount;
			this.codType = codType;
			this.signatureType = signatureType;
		}

		/// <summary>
		/// Delegates with 0 for both packaging type and COD type, then sets the dangerous-goods
		/// flag, which the chain below has no parameter for.
		/// </summary>
		public telronex40de(string weight, int length, int width, int height, int specialServices, string insuredValue, string codAmount, bool dangerousGoodsAccessible, int signatureType)
			: this(0, weight, length, width, height, specialServices, insuredValue, codAmount, 0, signatureType)
		{
			this.dangerousGoodsAccessible = dangerousGoodsAccessible;
		}

		/// <summary>
		/// Adds description, reference and the label and COD file names; the return-receipt file
		/// stays empty.
		/// </summary>
		public telronex40de(string weight, int length, int width, int height, string description, string reference, int specialServices, string insuredValue, string codAmount, bool dangerousGoodsAccessible, int signatureType, string shippingLabelFile, string codFile)
			: this(weight, length, width, height, specialServices, insuredValue, codAmount, dangerousGoodsAccessible, signatureType)
		{
			this.description = description;
			this.reference = reference;
			this.shippingLabelFile = shippingLabelFile;
			this.codFile = codFile;
		}

		/// <summary>
		/// Differs from the form above by taking packaging type, COD type and a return-receipt file
		/// in place of the COD file.
		/// </summary>
		public telronex40de(int packagingType, string weight, int length, int width, int height, string description, string reference, int specialServices, string insuredValue, string codAmount, int codType, int signatureType, string shippingLabelFile, string returnReceiptFile)
			: this(packagingType, weight, length, width, height, specialServices, insuredValue, codAmount, codType, signatureType)
		{
			this.description = description;
			this.reference = reference;
			this.shippingLabelFile = shippingLabelFile;
			this.returnReceiptFile = returnReceiptFile;
		}

		/// <summary>
		/// Overloads share letters across fields: g(int) sets length, g(string) sets baseCharge and
		/// g() returns shippingLabelFile, so the argument type decides which field a call touches.
		/// </summary>
		public int n() { return packagingType; }
		public void c(int value) { packagingType = value; }
		public string p() { return weight; }
		public void t(string value) { weight = value; }
		public int x() { return length; }
		public void g(int value) { length = value; }
		public int l() { return width; }
		public void h(int value) { width = value; }
		public int ae() { return height; }
		public void b(int value) { height = value; }
		public int v() { return girth; }
		public void e(int value) { girth = value; }
		/// <summary>
		/// b() returns size, while b(int) sets height and b(string) sets the HTML label file name.
		/// </summary>
		public int b() { return size; }
		public void d(int value) { size = value; }
		public long h() { return specialServices; }
		/// <summary>
		/// a(long), a(bool) and a(string) set special services, the dangerous-goods flag and the
		/// return-receipt image; a(5) resolves to a(long), since there is no a(int).
		/// </summary>
		public void a(long value) { specialServices = value; }
		public string j() { return insuredValue; }
		public void p(string value) { insuredValue = value; }
		public string z() { return codAmount; }
		public void k(string value) { codAmount = value; }
		public int q() { return codType; }
		public void q(int value) { codType = value; }
		public int a() { return signatureType; }
		public void f(int value) { signatureType = value; }
		public bool m() { return dangerousGoodsAccessible; }
		public void a(bool value) { dangerousGoodsAccessible = value; }
		public string w() { return description; }
		public void s(string value) { description = value; }
		public string d() { return reference; }
		public void c(string value) { reference = value; }
		/// <summary>
		/// id has no constructor parameter; f() reads it and only n(string) sets it.
		/// </summary>
		public string f() { return id; }
		public void n(string value) { id = value; }
		public string g() { return shippingLabelFile; }
		public void l(string value) { shippingLabelFile = value; }
		public string i() { return htmlLabelFile; }
		public void b(string value) { htmlLabelFile = value; }
		public string t() { return codFile; }
		public void v(string value) { codFile = value; }
		public string r() { return returnReceiptFile; }
		public void r(string value) { returnReceiptFile = value; }
		public string aa() { return trackingNumber; }
		public void u(string value) { trackingNumber = value; }
		public string y() { return baseCharge; }
		public void g(string value) { baseCharge = value; }
		public string e() { return netCharge; }
		public void o(string value) { netCharge = value; }
		public string ad() { return totalSurcharges; }
		public void m(string value) { totalSurcharges = value; }
		public string ab() { return totalDiscount; }
		public void j(string value) { totalDiscount = value; }
		public string c() { return ratingAggregate; }
		public void i(string value) { ratingAggregate = value; }
		public string o() { return dryIceWeight; }
		public void f(string value) { dryIceWeight = value; }

		/// <summary>
		/// Each image setter stores the text with m() and then calls f() on the same holder; ag()
		/// reads the result as bytes through c().
		/// </summary>
		public void e(string image) { anf.m(image); anf.f(); }
		public byte[] ag() { return anf.c(); }
		public void d(string image) { ang.m(image); ang.f(); }
		/// <summary>
		/// The HTML label alone is read back as text through a(), not as bytes.
		/// </summary>
		public string ac() { return ang.a(); }
		public void a(string image) { anc.m(image); anc.f(); }
		public byte[] ai() { return anc.c(); }
		public void q(string image) { amv.m(image); amv.f(); }
		public byte[] ah() { return amv.c(); }

		public object Clone()
		{
			// MemberwiseClone alone would leave the copy sharing the four holders with this
			// package, so each is replaced by a Clone of its own.
			telronex40de copy = (telronex40de)MemberwiseClone();
			copy.anf = (telronex40be)anf.Clone();
			copy.ang = (telronex40be)ang.Clone();
			copy.anc = (telronex40be)anc.Clone();
			copy.amv = (telronex40be)amv.Clone();
			return copy;
		}
	}
}
