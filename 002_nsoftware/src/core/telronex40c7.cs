/*
 * Stores the figures of one quoted service as plain values, with no checking or conversion.
 * Charges, rates and dates stay strings exactly as set; only the service type and the day counts
 * are ints. Each value has its own getter and setter, and overloads are told apart by parameter
 * type, so one letter can reach different fields. Callers must pick a method by both its name and
 * its argument type.
 */
namespace nsoftware.core
{
	/// <summary>
	/// One service quoted by a carrier: the service, its list and account charges, delivery
	/// estimate and transit figures. The rating engines fill it; ServiceDetail reads it. Getter and
	/// setter of one value need not share a name.
	/// </summary>
	internal class telronex40c7 : System.ICloneable
	{
		/// <summary>
		/// Every string starts empty and every int at zero, so a getter called before its setter
		/// gives "" or 0.
		/// </summary>
		private string serviceTypeDescription = "";
		private int serviceType = 0;
		private string commercialRate = "";
		/// <summary>
		/// The account charges, from here to accountExchangeRate, and the list charges below form
		/// two parallel sets of seven: base, net, total discount, total surcharge, from currency,
		/// into currency and exchange rate.
		/// </summary>
		private string accountBaseCharge = "";
		private string accountNetCharge = "";
		private string accountTotalDiscount = "";
		private string accountTotalSurcharge = "";
		private string accountFromCurrency = "";
		private string accountIntoCurrency = "";
		private string accountExchangeRate = "";
		private string listBaseCharge = "";
		private string listNetCharge = "";
		private string listTotalDiscount = "";
		private string listTotalSurcharge = "";
		private string listFromCurrency = "";
		private string listIntoCurrency = "";
		private string listExchangeRate = "";
		private string aggregate = "";
		/// <summary>
		/// Business, delay, holiday and rest days are the only counts kept as ints; transit time
		/// stays a string.
		/// </summary>
		private int businessDays = 0;
		private string commitments = "";
		private string customerCenterCutoff = "";
		private int delayDays = 0;
		private string deliveryDate = "";
		private string deliveryDay = "";
		private string deliveryTime = "";
		private string effectiveNetDiscount = "";
		private string guaranteedDescription = "";
		private int holidays = 0;
		private string indemnityCoverage = "";
		private string insuranceComment = "";
		private string insuranceCost = "";
		private string maxDimensions = "";
		private string maxWeight = "";
		private string packagingType = "";
		private string rateScale = "";
		private string rateZone = "";
		private int restDays = 0;
		private string shipDate = "";
		private string shipTime = "";
		private string signatureType = "";
		private string transitTime = "";

		/// <summary>
		/// A value's getter rarely shares its setter's name: serviceTypeDescription is read by aa()
		/// but written by g(string), while g() reads commercialRate.
		/// </summary>
		public string aa() { return serviceTypeDescription; }
		public void g(string value) { serviceTypeDescription = value; }
		public int ac() { return serviceType; }
		/// <summary>
		/// e(int) writes serviceType, but e(string) and e() further down work on insuranceCost.
		/// </summary>
		public void e(int value) { serviceType = value; }
		public string g() { return commercialRate; }
		public void ac(string value) { commercialRate = value; }
		public string b() { return accountBaseCharge; }
		public void b(string value) { accountBaseCharge = value; }
		public string ai() { return accountNetCharge; }
		public void ai(string value) { accountNetCharge = value; }
		public string ak() { return accountTotalDiscount; }
		/// <summary>
		/// a(string) writes accountTotalDiscount, while a() returns listFromCurrency and a(int)
		/// sets holidays; after x.a("5"), x.a() still returns whatever listFromCurrency holds.
		/// </summary>
		public void a(string value) { accountTotalDiscount = value; }
		public string ag() { return accountTotalSurcharge; }
		public void ag(string value) { accountTotalSurcharge = value; }
		public string u() { return accountFromCurrency; }
		public void i(string value) { accountFromCurrency = value; }
		public string r() { return accountIntoCurrency; }
		public void af(string value) { accountIntoCurrency = value; }
		public string y() { return accountExchangeRate; }
		public void aj(string value) { accountExchangeRate = value; }
		public string q() { return listBaseCharge; }
		public void q(string value) { listBaseCharge = value; }
		public string z() { return listNetCharge; }
		public void z(string value) { listNetCharge = value; }
		public string f() { return listTotalDiscount; }
		public void f(string value) { listTotalDiscount = value; }
		public string w() { return listTotalSurcharge; }
		public void w(string value) { listTotalSurcharge = value; }
		public string a() { return listFromCurrency; }
		public void r(string value) { listFromCurrency = value; }
		public string m() { return listIntoCurrency; }
		public void k(string value) { listIntoCurrency = value; }
		public string ah() { return listExchangeRate; }
		public void ae(string value) { listExchangeRate = value; }
		public string al() { return aggregate; }
		public void m(string value) { aggregate = value; }
		public int am() { return businessDays; }
		/// <summary>
		/// b(int) sets businessDays, whereas b(string) sets accountBaseCharge; a call with an int
		/// literal such as b(3) picks this one.
		/// </summary>
		public void b(int value) { businessDays = value; }
		public string an() { return commitments; }
		public void u(string value) { commitments = value; }
		public string ao() { return customerCenterCutoff; }
		public void aa(string value) { customerCenterCutoff = value; }
		public int ap() { return delayDays; }
		/// <summary>
		/// c(int) fills delayDays and c(string) fills deliveryDate; only the string form has a
		/// matching getter, c().
		/// </summary>
		public void c(int value) { delayDays = value; }
		public string c() { return deliveryDate; }
		public void c(string value) { deliveryDate = value; }
		public string ad() { return deliveryDay; }
		public void ad(string value) { deliveryDay = value; }
		public string ab() { return deliveryTime; }
		public void ab(string value) { deliveryTime = value; }
		public string aq() { return effectiveNetDiscount; }
		public void ah(string value) { effectiveNetDiscount = value; }
		public string d() { return guaranteedDescription; }
		public void d(string value) { guaranteedDescription = value; }
		public int ar() { return holidays; }
		public void a(int value) { holidays = value; }
		public string n() { return indemnityCoverage; }
		public void n(string value) { indemnityCoverage = value; }
		public string t() { return insuranceComment; }
		public void t(string value) { insuranceComment = value; }
		public string e() { return insuranceCost; }
		public void e(string value) { insuranceCost = value; }
		public string at() { return maxDimensions; }
		public void y(string value) { maxDimensions = value; }
		public string x() { return maxWeight; }
		public void x(string value) { maxWeight = value; }
		public string v() { return packagingType; }
		public void v(string value) { packagingType = value; }
		public string s() { return rateScale; }
		public void s(string value) { rateScale = value; }
		public string p() { return rateZone; }
		public void p(string value) { rateZone = value; }
		public int au() { return restDays; }
		/// <summary>
		/// d(int) sets restDays, which au() reads; d(string) and d() belong to
		/// guaranteedDescription.
		/// </summary>
		public void d(int value) { restDays = value; }
		public string l() { return shipDate; }
		public void l(string value) { shipDate = value; }
		public string h() { return shipTime; }
		public void h(string value) { shipTime = value; }
		public string o() { return signatureType; }
		public void o(string value) { signatureType = value; }
		public string j() { return transitTime; }
		public void j(string value) { transitTime = value; }

		/// <summary>
		/// MemberwiseClone gives an independent copy here, since every field is a string or an int.
		/// </summary>
		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
