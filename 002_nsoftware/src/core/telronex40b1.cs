/*
 * Builds the XML for a UPS international ship-confirm request and keeps the data for the
 * international forms that go with it. af writes an access request followed by a
 * ShipmentConfirmRequest. It draws on the contacts, addresses, payor and account data held by the
 * base class, and on the sold-to, duties-payor, invoice and export-declaration objects kept here.
 * ValidateForms turns the form bitmask awi into the flags awl, awm, u and t, and the writers check
 * those flags to decide which form elements appear. o runs ValidateForms before ab and ah, then
 * stores the form image from the response and passes it to d with the form file path.
 */
using System;

namespace nsoftware.core {
internal class telronex40b1 : telronex40dl {
    
	private telronex40ej commercialInvoice = new telronex40ej();
	private telronex40ax dutiesPayor = new telronex40ax();
	private telronex40hp soldToContact = new telronex40hp();
	private telronex40at soldToAddress = new telronex40at();
	protected internal telronex40es avy = new telronex40es();

	private telronex40be exportDate = new telronex40be();
	private telronex40be exportingCarrier = new telronex40be();
	/// <summary>
	/// Bitmask of requested forms, decoded by ValidateForms: 1 sets awl, 2 sets awm, 4 sets u and 8
	/// sets t. Zero means no InternationalForms block is written.
	/// </summary>
	protected internal int awi;
	private telronex40be formFile = new telronex40be();
	private telronex40be blanketPeriod = new telronex40be();
	private telronex40be preferenceCriteria = new telronex40be();
	/// <summary>
	/// Index passed through d to telronex40dj.n to produce the ProducerInfo value for each product
	/// when t is set.
	/// </summary>
	protected internal int awj;
	private telronex40be description = new telronex40be();
	private telronex40be shipmentOption = new telronex40be();
	private telronex40be invoiceLineTotal = new telronex40be();
	/// <summary>
	/// Holds the form image text read from the response path /Form/Image/GraphicImage; d() returns
	/// its bytes after g(string) has processed it.
	/// </summary>
	protected internal telronex40be awh = new telronex40be();
	/// <summary>
	/// Set only when the constructor's owner is a telronex40bc; otherwise it stays null.
	/// </summary>
	internal telronex40bc awk;

	/// <summary>
	/// Form flags derived from awi by ValidateForms. awl drives FormType 01 (or 05 on returns), awm
	/// FormType 02, u 03 and t 04.
	/// </summary>
	protected internal bool awl;
	protected internal bool awm;
	protected internal bool t;
	protected internal bool u;
    
	public nsoftware.core.j2cs.telronex40j k() {
		return aus;
	}
	public telronex40hp m() {
		return soldToContact;
	}
	public void a(telronex40hp contact) {
		soldToContact = contact;
	}
	public telronex40at r() {
		return soldToAddress;
	}
	public void a(telronex40at address) {
		soldToAddress = address;
	}
	public telronex40ax n() {
		return dutiesPayor;
	}
	public void a(telronex40ax payor) {
		dutiesPayor = payor;
	}
	public telronex40ej q() {
		return commercialInvoice;
	}
	public void a(telronex40ej invoice) {
		commercialInvoice = invoice;
	}
	public telronex40es h() {
		return avy;
	}
	public void a(telronex40es exportDeclaration) {
		avy = exportDeclaration;
	}
	public string f() {
		return exportDate.a();
	}
	public string e() {
		return exportingCarrier.a();
	}
	public int b() {
		return awi;
	}
	public byte[] d() {
		return awh.c();
	}
	public string p() {
		return formFile.a();
	}
	public string g() {
		return blanketPeriod.a();
	}
	public string s() {
		return preferenceCriteria.a();
	}
	public int j() {
		return awj;
	}
	public string i() {
		return description.a();
	}
	public string c() {
		return shipmentOption.a();
	}
	public string l() {
		return invoiceLineTotal.a();
	}
	public void e(string value) {
		exportDate.m(value);
	}
	public void c(string value) {
		exportingCarrier.m(value);
	}
	public void g(int value) {
		awi = value;
	}
	public void g(string value) {
		awh.m(value);
		awh.f();
	}
	public void b(string value) {
		formFile.m(value);
	}
	public void i(string value) {
		blanketPeriod.m(value);
	}
	public void a(string value) {
		preferenceCriteria.m(value);
	}
	public void f(int value) {
		awj = value;
    }
	/// <summary>
	/// Accepts 40 to 48 and 50 to 60 and rejects 49. These are the same values GetServiceCode and
	/// GetServiceDescription map, so the stored ary always yields a non-empty code and description.
	/// </summary>
	public void c(int value) {
		if (value != 40 && value != 41 && value != 42 && value != 43 && value != 44 && value != 45 && value != 46 && value != 47 && value != 48 && value != 50 && value != 51 && value != 52 && value != 53 && value != 54 && value != 55 && value != 56 && value != 57 && value != 58 && value != 59 && value != 60) {
			throw(new telronex40eh(528, "UPS International service type is invalid."));
		}
		ary = value;
	}
	public void f(string value) {
		description.m(value);
	}
	public void h(string value) {
		shipmentOption.m(value);
	}
	public void d(string value) {
		invoiceLineTotal.m(value);
	}
	public string j(int value) {
		return telronex40dj.j(value);
	}
	public string i(int value) {
		return telronex40dj.l(value);
	}
	public string h(int value) {
		return telronex40dj.i(value);
	}
	public string d(int value) {
		return telronex40dj.n(value);
	}
	public string b(int value) {
		return telronex40dj.o(value);
	}
	public string e(int value) {
		return telronex40dj.m(value);
	}
	/// <summary>
	/// Maps the stored service type to the Service/Code text. Two cases depend on the countries: 41
	/// gives "01" from CA and "07" otherwise, and 50 gives "13" only when both origin and
	/// destination are CA, else "65". Several types share a code (45 and 46 both give "08").
	/// Unlisted values return an empty string.
	/// </summary>
	private static string GetServiceCode(int serviceType, string originCountry, string destinationCountry) {
		telronex40be origin = new telronex40be();
		telronex40be destination = new telronex40be();
		origin.m(originCountry);
		destination.m(destinationCountry);
		switch (serviceType) {
			case 40: {
				return "01";
			}
			case 41: {
				if (origin.n("CA")) {
					return "01";
				}
				else { 
					return "07";
				}
			}
			case 42: {
				return "02";
			}
			case 43: {
				return "03";
			}
			case 44: {
				return "07";
			}
			case 45: {
				return "08";
			}
			case 46: {
				return "08";
			}
			case 47: {
				return "11";
			}
			case 48: {
				return "12";
			}
			case 50: {
				if (origin.n("CA") && destination.n("CA")) {
					return "13";
				}
				else { 
					return "65";
				}
			}
			case 51: {
				return "14";
			}
			case 52: {
				return "14";
			}
			case 53: {
				return "54";
			}
			case 54: {
				return "54";
			}
			case 55: {
				return "59";
			}
			case 56: {
				return "82";
			}
			case 57: {
				return "83";
			}
			case 58: {
				return "84";
			}
			case 59: {
				return "85";
			}
			case 60: {
				return "86";
			}
		}
		return "";
	}
	private static string GetServiceDescription(int value) {
		switch (value) {
			case 40: {
				return "UPS Next Day Air®";
			}
			case 41: {
				return "UPS Express";
			}
			case 42: {
				return "UPS 2nd Day Air®";
			}
			case 43: {
				return "UPS Ground";
			}
			case 44: {
				return "UPS Worlwide Express";
			}
			case 45: {
				return "UPS Worldwide Expedited";
			}
			case 46: {
				return "UPS Expedited";
			}
			case 47: {
				return "UPS Standard";
			}
			case 48: {
				return "UPS 3-Day Select®";
			}
			case 50: {
				return "UPS Saver";
			}
			case 51: {
				return "UPS Next Day Air® Early A.M.";
			}
			case 52: {
				return "UPS Express Early A.M.";
			}
			case 53: {
				return "UPS Worldwide Express Plus";
			}
			case 54: {
				return "UPS Express Plus";
			}
			case 55: {
				return "UPS 2nd Day Air A.M.®";
			}
			case 56: {
				return "UPS Today Standard";
			}
			case 57: {
				return "UPS Today Dedicated Courrier";
			}
			case 58: {
				return "UPS Today Intercity";
			}
			case 59: {
				return "UPS Today Express";
			}
			case 60: {
				return "UPS Today Express Saver";
			}
		}
		return "";
	}
	/// <summary>
	/// cw is called to set every field to its default; a telronex40eh thrown during that reset is
	/// swallowed so construction still succeeds.
	/// </summary>
	public telronex40b1(object owner, object context) : base(owner, context) {
		if (owner is telronex40bc) {
			awk = (telronex40bc)owner;
		}
		try {
			cw();
		} catch (telronex40eh) {}
	}

	/// <summary>
	/// Used in place of the plain shipper contact when the export declaration form (awm) is
	/// requested, because it also adds the shipper number and the declaration's tax identification
	/// number.
	/// </summary>
	private void WriteShipperExportDetails(telronex40eu request) {
		request.a("Name", auo.i());
		request.a("AttentionName", auo.d());
		request.a("ShipperNumber", arm.d(), true);
		request.a("TaxIdentificationNumber", avy.i(), true);
		request.a("PhoneNumber", auo.a());
		request.a("EMailAddress", auo.e());
	}

	private void WriteShipFromExportDetails(telronex40eu request) {
		request.a("CompanyName", aup.i());
		request.a("AttentionName", aup.d());
		request.a("TaxIdentificationNumber", avy.i(), true);
		request.a("PhoneNumber", aup.a());
		request.a("EMailAddress", aup.e());
	}

	private void WriteSoldToContact(telronex40eu request) {
		// When all four contact fields are empty, the sold-to contact falls back to auq, the
		// contact written under ShipTo.
		if ((bd(soldToContact.i()) == 0 && bd(soldToContact.d()) == 0 && bd(soldToContact.a()) == 0) && bd(soldToContact.e()) == 0) {
			soldToContact = auq;
		}
		request.a("CompanyName", soldToContact.i(), true);
		request.a("AttentionName", soldToContact.d(), true);
		request.a("PhoneNumber", soldToContact.a(), true);
		request.a("EMailAddress", soldToContact.e());
	}

	private void WriteSoldToAddress(telronex40eu request) {
		if ((bd(soldToAddress.g()) == 0 && bd(soldToAddress.c()) == 0 && bd(soldToAddress.j()) == 0) && bd(soldToAddress.d()) == 0) {
			soldToAddress = aro;
		}
		request.k("<Address>\r\n");
		request.a("AddressLine1", soldToAddress.g(), true);
		request.a("AddressLine2", soldToAddress.h());
		request.a("City", soldToAddress.c(), true);
		request.a("StateProvinceCode", soldToAddress.j());
		request.a("PostalCode", soldToAddress.d());
		request.a("CountryCode", soldToAddress.e(), true);
		request.k("</Address>\r\n");
	}

	/// <summary>
	/// payor.g() selects the billing block: 0 bills the shipper with the account from arm and also
	/// stores that account on the payor, 1 bills the receiver and adds the postal code only when
	/// one is set, and 2 bills a third party with postal and country codes. Any other value leaves
	/// ShipmentCharge with just its Type.
	/// </summary>
	private void WriteShipmentCharge(telronex40eu request, telronex40ax payor, string chargeType) {
		request.k("<ShipmentCharge>\r\n");
		request.a("Type", chargeType);
		if (payor.g() == 0) {
			payor.e(arm.d());
			request.k("<BillShipper>\r\n");
			request.a("AccountNumber", arm.d());
			request.k("</BillShipper>\r\n");
		}
		else if (payor.g() == 1) {
			request.k("<BillReceiver>\r\n");
			request.a("AccountNumber", payor.h(), true);
			if (bd(payor.c()) != 0) {
				request.k("<Address>\r\n");
				request.a("PostalCode", payor.c());
				request.k("</Address>\r\n");
			}
			request.k("</BillReceiver>\r\n");
		}
		else if (payor.g() == 2) {
			request.k("<BillThirdParty>\r\n<BillThirdPartyShipper>\r\n");
			request.a("AccountNumber", payor.h(), true);
			request.k("<ThirdParty>\r\n<Address>\r\n");
			request.a("PostalCode", payor.c());
			request.a("CountryCode", payor.d(), true);
			request.k("</Address>\r\n</ThirdParty>\r\n");
			request.k("</BillThirdPartyShipper>\r\n</BillThirdParty>\r\n");
		}
		request.k("</ShipmentCharge>\r\n");
	}

	private void WriteInvoiceLineTotal(telronex40eu request) {
		telronex40be unitValue = new telronex40be();
		int total = 0;
		bool skipTotal = false;
		// If any package reports n() == 2, no InvoiceLineTotal is written.
		for (int index = 0; index < aut.a(); index++) {
			telronex40de package = (telronex40de) (aut.d(index));
			if (package.n() == 2) {
				skipTotal = true;
			}
		}
		if (skipTotal) {
			return;
		}
		// Continues only for shipments from the US to CA or PR. For example, US to CA passes,
		// while CA to US or US to MX returns here.
		if (f(arp.e(), "US") != 0 || (f(aro.e(), "CA") != 0 && f(aro.e(), "PR") != 0)) {
			return;
		}
		// An empty or "0" total is recomputed from the products. base.c gives each unit value as
		// an integer, which is multiplied by the quantity, and the sum is divided by 100 with
		// integer division. For example, 250×2 + 150×1 = 650, which gives 6.
		if (bd(l()) == 0 || f(l(), "0") == 0) {
			for (int index = 0; index < aus.a(); index++) {
				telronex40b7 product = (telronex40b7) (aus.d(index));
				unitValue.m(product.k());
				total += base.c(unitValue) * product.q();
			}
			invoiceLineTotal.f((total / 100));
		}
		telronex40be monetaryValue = new telronex40be();
		monetaryValue.m(l());
		// Drops any fractional part before sending; "12.50" has "." at index 2, so MonetaryValue
		// becomes "12".
		if (invoiceLineTotal.g(".") > 0) {
			monetaryValue.a(0, invoiceLineTotal.g("."));
		}
		request.k("<InvoiceLineTotal>\r\n");
		request.a("CurrencyCode", bd(), true);
		request.a("MonetaryValue", monetaryValue.a(), true);
		request.k("</InvoiceLineTotal>\r\n");
	}

	private void WriteServiceOptions(telronex40eu request) {
		o(request);
		t(request);
		p(request);
		l(request);
	}

	/// <summary>
	/// Writes the InternationalForms block in a fixed order: form types, SED filing option,
	/// products, invoice details, blanket period, export date and carrier, SED details, then
	/// contacts. It relies on the flags ValidateForms set, so it writes nothing useful if awi
	/// changed after validation.
	/// </summary>
	protected internal void l(telronex40eu request) {
        
		if (awi > 0) {
			request.k("<InternationalForms>\r\n");
			// On a return shipment the invoice is sent as FormType 05 and the other types are
			// skipped; ValidateForms already rejects other forms on returns.
			if (awl && (auw || aux || auy || ((arz & telronex40h.ab) != 0))) {
				request.a("FormType", "05", true);
			}
			else {
				if (awl) {
					request.a("FormType", "01", true);
				}
				if (awm) {
					request.a("FormType", "02", true);
				}
				if (u) {
					request.a("FormType", "03", true);
				}
				if (t) {
					request.a("FormType", "04", true);
				}
			}
			if (awm) {
				// SEDFilingOption is "02" when the export declaration's g() is true and "01"
				// otherwise.
				if (avy.g()) {
					request.a("SEDFilingOption", "02");
				}
				else {
					request.a("SEDFilingOption", "01");
				}
			}
			WriteProducts(request);
			if (awl) {
				WriteInvoiceDetails(request);
			}
			if (t) {
				WriteBlanketPeriod(request);
			}
			if (awm || u) {
				// An empty export date defaults to w() and is stored, so later reads through f()
				// see the same value.
				if (bd(f()) == 0) {
					e(w());
				}
				request.a("ExportDate", f(), true);
				request.a("ExportingCarrier", e(), true);
				if (awm) {
					WriteSedDetails(request);
				}
			}
			if (awm || t) {
				WriteContacts(request);
			}
			request.k("</InternationalForms>\r\n");
		}
	}

	private void WriteProducts(telronex40eu request) {
		// Each product's elements depend on the form flags. Unit details come only with the
		// invoice, commodity code is required under awm, and origin country appears for the
		// invoice and forms 03 and 04. Weight is written for awm or u, using bm() as both unit
		// code and description.
		for (int index = 0; index < aus.a(); index++) {
			telronex40b7 product = (telronex40b7) (aus.d(index));
			request.k("<Product>\r\n");
			request.a("Description", product.n(), true);
			if (awl) {
				request.k("<Unit>\r\n");
				request.a("Number", product.q(), awl);
				request.a("Value", product.k(), awl);
				request.k("<UnitOfMeasurement>\r\n");
				request.a("Code", product.i(), true);
				request.k("</UnitOfMeasurement>\r\n</Unit>\r\n");
			}
			request.a("CommodityCode", product.j(), awm);
			if (awl || u || t) {
				request.a("OriginCountryCode", product.b(), true);
			}
			if (t) {
				request.a("NetCostCode", "NC");
				request.a("PreferenceCriteria", preferenceCriteria.a());
				request.a("ProducerInfo", d(awj));
			}
			if (u) {
				request.a("NumberOfPackagesPerCommodity", product.e(), u);
			}
			if (u || awm) {
				request.k("<ProductWeight>\r\n");
				request.k("<UnitOfMeasurement>\r\n");
				request.a("Code", bm(), true);
				request.a("Description", bm(), true);
				request.k("</UnitOfMeasurement>\r\n");
				request.a("Weight", product.g(), true);
				request.k("</ProductWeight>\r\n");
			}
			if (awm) {
				request.k("<ScheduleB>\r\n");
				request.a("Number", product.h(), true);
				request.k("<UnitOfMeasurement>\r\n");
				request.a("Code", "X");
				request.a("Description", "No quantity required");
				request.k("</UnitOfMeasurement>\r\n");
				request.k("</ScheduleB>\r\n");
				request.a("ExportType", i(product.c()), true);
				telronex40be totalValue = new telronex40be();
				totalValue.m(product.k());
				// The SED total is unit value times quantity, computed as in
				// WriteInvoiceLineTotal; b then writes the result into totalValue before it is
				// sent.
				int total = base.c(totalValue) * product.q();
				b(total, totalValue);
				request.a("SEDTotalValue", totalValue.a(), true);
			}
			request.k("</Product>\r\n");
		}
	}

	private void WriteInvoiceDetails(telronex40eu request) {
		request.a("InvoiceNumber", commercialInvoice.b());
		// A missing invoice date defaults to w() and is stored on the invoice.
		if (bd(commercialInvoice.g()) == 0) {
			commercialInvoice.a(w());
		}
		request.a("InvoiceDate", commercialInvoice.g());
		request.a("TermsOfShipment", e(commercialInvoice.d()));
		request.a("ReasonForExport", b(commercialInvoice.e()));
		request.a("Comments", commercialInvoice.a());
		// Freight and insurance charges are omitted when they are empty or exactly "0.00".
		if (f(commercialInvoice.f(), "0.00") != 0 && bd(commercialInvoice.f()) > 0) {
			request.k("<FreightCharges>\r\n");
			request.a("MonetaryValue", commercialInvoice.f(), true);
			request.k("</FreightCharges>\r\n");
		}
		if (f(commercialInvoice.c(), "0.00") != 0 && bd(commercialInvoice.c()) > 0) {
			request.k("<InsuranceCharges>\r\n");
			request.a("MonetaryValue", commercialInvoice.c(), true);
			request.k("</InsuranceCharges>\r\n");
		}
		request.a("CurrencyCode", bd(), true);
	}

	/// <summary>
	/// Splits the blanket period at the hyphen found by g("-"); text before it becomes BeginDate
	/// and text after it becomes EndDate.
	/// </summary>
	private void WriteBlanketPeriod(telronex40eu request) {
		telronex40be beginDate = new telronex40be();
		telronex40be endDate = new telronex40be();
		int separator = 0;
		separator = blanketPeriod.g("-");
		beginDate.a(blanketPeriod);
		beginDate.a(0, separator);
		endDate.a(blanketPeriod);
		endDate.b((separator + 1));
		request.k("<BlanketPeriod>\r\n");
		request.a("BeginDate", beginDate.a(), true);
		request.a("EndDate", endDate.a(), true);
		request.k("</BlanketPeriod>\r\n");
	}

	private void WriteSedDetails(telronex40eu request) {
		request.a("InBondCode", h(avy.c()), true);
		// EntryNumber is sent only when the in-bond code value is nonzero.
		if (avy.c() != 0) {
			request.a("EntryNumber", avy.h(), true);
		}
		request.a("PointOfOrigin", avy.b(), true);
		request.a("ModeOfTransport", avy.f(), true);
		request.a("PartiesToTransaction", "N", true);
		request.k("<License>\r\n");
		// A license value of 0 sends a license number and date. Any other value is sent as an
		// exception code, and exception values 6, 7, 8, 12 and 13 also require the ECCN number.
		if (avy.d() == 0) {
			request.a("Number", avy.k(), true);
			request.a("Date", avy.e(), true);
		}
		else {
			request.a("ExceptionCode", j(avy.d()), true);
			if (avy.d() == 6 || avy.d() == 7 || avy.d() == 8 || avy.d() == 12 || avy.d() == 13) {
				request.a("ECCNNumber", avy.j(), true);
			}
		}
		request.k("</License>\r\n");
	}

	private void WriteContacts(telronex40eu request) {
		request.k("<Contacts>\r\n");
		if (awm) {
			request.k("<UltimateConsignee>\r\n");
			if (bd(soldToContact.i()) == 0) {
				soldToContact.e(auq.i());
			}
			if (bd(soldToContact.i()) == 0) {
				soldToContact.e(auq.d());
			}
			request.a("CompanyName", soldToContact.i(), true);
			WriteSoldToAddress(request);
			request.k("</UltimateConsignee>\r\n");
		}
		if (t) {
			request.k("<Producer>\r\n");
			request.a("Option", "01");
			request.k("</Producer>\r\n");
		}
		request.k("</Contacts>\r\n");
	}

	/// <summary>
	/// Clears and rebuilds the four form flags from awi. For example, awi = 5 sets awl and u. It
	/// then rejects forms 02 to 04 on return shipments, and rejects payor or duties-payor types 1
	/// and 2 that lack an account number.
	/// </summary>
	private void ValidateForms() {
		u = t = awm = awl = false;
		if ((awi & 1) != 0) {
			awl = true;
		}
		if ((awi & 2) != 0) {
			awm = true;
		}
		if ((awi & 4) != 0) {
			u = true;
		}
		if ((awi & 8) != 0) {
			t = true;
		}
		if ((auw || aux || auy || ((arz & telronex40h.ab) != 0)) && (awm || t || u)) {
			throw(new telronex40eh(528, "The selected international form type(s) are not valid for return shipments."));
		}
		if ((aur.g() == 1 || aur.g() == 2) && bd(aur.h()) == 0) {
			throw(new telronex40eh(528, "UPS Account Number is missing for the selected Payor type."));
		}
		if ((dutiesPayor.g() == 1 || dutiesPayor.g() == 2) && bd(dutiesPayor.h()) == 0) {
			throw(new telronex40eh(528, "UPS Account Number is missing for the selected Duties Payor type."));
		}
	}

	public override void cw() {
		base.cw();
		awi = 0;
		description.g();
		shipmentOption.g();
		exportDate.g();
		exportingCarrier.g();
		soldToContact.h();
		soldToAddress.a();
		dutiesPayor.a();
		formFile.g();
		awh.g();
		commercialInvoice.h();
		avy.a();
		blanketPeriod.g();
		preferenceCriteria.g();
		awj = 0;
		// The invoice line total starts as "1" rather than empty, so WriteInvoiceLineTotal
		// recomputes it from products only after it is set to empty or "0".
		invoiceLineTotal.m("1");
		aus.Clear();
	}

	public virtual void o() {
        
		// Validation must come first because it sets the form flags that the request writers read.
		ValidateForms();
		ab();
		ah();
		g(m("/Form/Image/GraphicImage"));
		d(p(), awh);
	}

	protected internal override void af(telronex40eu request) {
        
		// The request body is two XML documents back to back: the access credentials first, then
		// the ship-confirm request.
		request.k("<?xml version=\"1.0\"?>\r\n<AccessRequest xml:lang=\"en-US\">\r\n");
		request.a("AccessLicenseNumber", arm.e());
		request.a("UserId", arm.b());
		request.a("Password", arm.f());
		request.k("</AccessRequest>\r\n");
		request.k("<?xml version=\"1.0\"?>\r\n<ShipmentConfirmRequest xml:lang=\"en-US\">\r\n");
		request.k("<Request>\r\n<RequestAction>ShipConfirm</RequestAction>\r\n<RequestOption>validate</RequestOption>\r\n");
		request.k("<TransactionReference>\r\n<CustomerContext>Ship Confirm Request</CustomerContext>\r\n");
		request.k("<XpciVersion>1.0001</XpciVersion>\r\n</TransactionReference>\r\n</Request>\r\n<Shipment>\r\n");
		// The shipment description is written only when the ship-from and ship-to countries
		// differ.
		if (f(arp.e(), aro.e()) != 0) {
			request.k("<Description>");
			request.k(i());
			request.k("</Description>\r\n");
		}
		if (auw || aux || auy || ((arz & telronex40h.ab) != 0)) {
			n(request);
		}
		if (a1()) {
			request.k("<DocumentsOnly/>\r\n");
		}
		request.k("<Shipper>\r\n");
		// An entirely empty shipper contact or address falls back to the ship-from contact or
		// address before it is written.
		if ((bd(auo.i()) == 0 && bd(auo.d()) == 0 && bd(auo.a()) == 0) && bd(auo.e()) == 0) {
			auo = aup;
		}
		if ((bd(arn.g()) == 0 && bd(arn.c()) == 0 && bd(arn.j()) == 0) && bd(arn.d()) == 0) {
			arn = arp;
		}
		if (awm) {
			WriteShipperExportDetails(request);
		}
		else {
			this.a(request, auo, true);
		}
		this.a(request, arn, aua.a());
		request.k("</Shipper>\r\n<ShipTo>\r\n");
		this.a(request, auq);
		this.a(request, aro, true, base.i.a());
		request.k("</ShipTo>\r\n<ShipFrom>\r\n");
		if (awm) {
			WriteShipFromExportDetails(request);
		}
		else {
			this.a(request, aup);
		}
		this.a(request, arp, aue.a());
		request.k("</ShipFrom>\r\n");
		if (awl || t) {
			request.k("<SoldTo>\r\n");
			WriteSoldToContact(request);
			WriteSoldToAddress(request);
			request.k("</SoldTo>\r\n");
		}
		// A single payment block from m is used when the payor and duties payor types match, or
		// for a same-country shipment outside the US/PR clauses (CA to CA, for instance).
		// Otherwise the charges are itemized: type 01 for the payor and type 02 for duties. A US
		// to US shipment with differing payor types is itemized.
		if (aur.g() == dutiesPayor.g() || (f(arp.e(), aro.e()) == 0 && (f(arp.e(), "US") != 0 || f(aro.e(), "PR") == 0) && (f(arp.e(), "PR") != 0 || f(aro.e(), "US") == 0))) {
			m(request);
		}
		else {
			request.k("<ItemizedPaymentInformation>\r\n");
			WriteShipmentCharge(request, aur, "01");
			WriteShipmentCharge(request, dutiesPayor, "02");
			request.k("</ItemizedPaymentInformation>\r\n");
		}
		request.k("<RateInformation>\r\n<NegotiatedRatesIndicator/>\r\n</RateInformation>\r\n");
		if (bd(c()) > 0) {
			this.a(request, c());
        }
		request.k("<Service>\r\n");
		request.k("<Code>");
		request.k(GetServiceCode(ary, arp.e(), aro.e()));
		request.k("</Code>\r\n");
		request.k("<Description>");
		request.k(GetServiceDescription(ary));
		request.k("</Description>\r\n</Service>\r\n");
		WriteInvoiceLineTotal(request);
		request.k("<ShipmentServiceOptions>\r\n");
		WriteServiceOptions(request);
		request.k("</ShipmentServiceOptions>\r\n");
		r(request);
		request.k("</Shipment>\r\n");
		s(request);
		request.k("</ShipmentConfirmRequest>");
	}

	/// <summary>
	/// Handles four named settings. When setting.b() is true the current value is returned as text;
	/// otherwise the value is stored and telronex40i0.io is returned. Any other name goes to the
	/// base class.
	/// </summary>
	protected internal override string dv(telronex40aa setting) {
		if (setting.a("Documents")) {
			if (setting.b()) {
				return (arv) ? "True" : "False";
			}
			else {
				arv = setting.h();
			}
		}
		else if (setting.a("ExportDate")) {
			if (setting.b()) {
				return f();
			}
			else {
				e(setting.c());
			}
		}
		else if (setting.a("ExportingCarrier")) {
			if (setting.b()) {
				return e();
			}
			else {
				c(setting.c());
			}
		}
		else if (setting.a("CurrencyCode")) {
			if (setting.b()) {
				return bd();
			}
			else {
				x(setting.c());
			}
		}
		else {
			return base.dv(setting);
		}
		return telronex40i0.io;
	}
    
		
}
}
