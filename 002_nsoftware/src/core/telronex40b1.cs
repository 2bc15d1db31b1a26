using System;

namespace nsoftware.core {
/// <summary>
/// Builds the shipment-confirm XML for international services, adding sold-to and duties-payor
/// parties, itemized charges and the InternationalForms block to what the base class writes.
/// </summary>
internal class telronex40b1 : telronex40dl {
    
	private telronex40ej commercialInvoice = new telronex40ej();
	private telronex40ax dutiesPayor = new telronex40ax();
	private telronex40hp soldToContact = new telronex40hp();
	private telronex40at soldToAddress = new telronex40at();
	protected internal telronex40es avy = new telronex40es();

	private telronex40be exportDate = new telronex40be();
	private telronex40be exportingCarrier = new telronex40be();
	protected internal int awi;
	private telronex40be formFile = new telronex40be();
	private telronex40be blanketPeriod = new telronex40be();
	private telronex40be preferenceCriteria = new telronex40be();
	protected internal int awj;
	private telronex40be description = new telronex40be();
	private telronex40be shipmentOption = new telronex40be();
	private telronex40be invoiceLineTotal = new telronex40be();
	protected internal telronex40be awh = new telronex40be();
	internal telronex40bc awk;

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
	public void a(telronex40hp A_0) {
		soldToContact = A_0;
	}
	public telronex40at r() {
		return soldToAddress;
	}
	public void a(telronex40at A_0) {
		soldToAddress = A_0;
	}
	public telronex40ax n() {
		return dutiesPayor;
	}
	public void a(telronex40ax A_0) {
		dutiesPayor = A_0;
	}
	public telronex40ej q() {
		return commercialInvoice;
	}
	public void a(telronex40ej A_0) {
		commercialInvoice = A_0;
	}
	public telronex40es h() {
		return avy;
	}
	public void a(telronex40es A_0) {
		avy = A_0;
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
	public void e(string A_0) {
		exportDate.m(A_0);
	}
	public void c(string A_0) {
		exportingCarrier.m(A_0);
	}
	public void g(int A_0) {
		awi = A_0;
	}
	public void g(string A_0) {
		awh.m(A_0);
		awh.f();
	}
	public void b(string A_0) {
		formFile.m(A_0);
	}
	public void i(string A_0) {
		blanketPeriod.m(A_0);
	}
	public void a(string A_0) {
		preferenceCriteria.m(A_0);
	}
	public void f(int A_0) {
		awj = A_0;
    }
	public void c(int A_0) {
		// Only 40 to 48 and 50 to 60 are accepted; 49 throws, matching the gap in GetServiceCode
		// and GetServiceDescription.
		if (A_0 != 40 && A_0 != 41 && A_0 != 42 && A_0 != 43 && A_0 != 44 && A_0 != 45 && A_0 != 46 && A_0 != 47 && A_0 != 48 && A_0 != 50 && A_0 != 51 && A_0 != 52 && A_0 != 53 && A_0 != 54 && A_0 != 55 && A_0 != 56 && A_0 != 57 && A_0 != 58 && A_0 != 59 && A_0 != 60) {
			throw(new telronex40eh(528, "UPS International service type is invalid."));
		}
		ary = A_0;
	}
	public void f(string A_0) {
		description.m(A_0);
	}
	public void h(string A_0) {
		shipmentOption.m(A_0);
	}
	public void d(string A_0) {
		invoiceLineTotal.m(A_0);
	}
	public string j(int A_0) {
		return telronex40dj.j(A_0);
	}
	public string i(int A_0) {
		return telronex40dj.l(A_0);
	}
	public string h(int A_0) {
		return telronex40dj.i(A_0);
	}
	public string d(int A_0) {
		return telronex40dj.n(A_0);
	}
	public string b(int A_0) {
		return telronex40dj.o(A_0);
	}
	public string e(int A_0) {
		return telronex40dj.m(A_0);
	}
	/// <summary>
	/// Maps the internal service type to the carrier's two-digit code. Several types share a code
	/// (45 and 46 give "08"), and 41 and 50 also depend on the origin and destination countries. An
	/// unknown type yields an empty string.
	/// </summary>
	private static string GetServiceCode(int A_0, string A_1, string A_2) {
		telronex40be origin = new telronex40be();
		telronex40be destination = new telronex40be();
		origin.m(A_1);
		destination.m(A_2);
		switch (A_0) {
			case 40: {
				return "01";
			}
			case 41: {
				// Type 41 sends "01" from Canada and "07" from anywhere else.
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
				// Type 50 is "13" only when both ends are Canada; every other route gets "65".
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
	private static string GetServiceDescription(int A_0) {
		switch (A_0) {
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
	/// The constructor ignores the reset's error so construction never fails on it.
	/// </summary>
	public telronex40b1(object A_0, object A_1) : base(A_0, A_1) {
		if (A_0 is telronex40bc) {
			awk = (telronex40bc)A_0;
		}
		try {
			cw();
		} catch (telronex40eh) {}
	}

	private void WriteShipperExportDetails(telronex40eu A_0) {
		A_0.a("Name", auo.i());
		A_0.a("AttentionName", auo.d());
		A_0.a("ShipperNumber", arm.d(), true);
		A_0.a("TaxIdentificationNumber", avy.i(), true);
		A_0.a("PhoneNumber", auo.a());
		A_0.a("EMailAddress", auo.e());
	}

	private void WriteShipFromExportDetails(telronex40eu A_0) {
		A_0.a("CompanyName", aup.i());
		A_0.a("AttentionName", aup.d());
		A_0.a("TaxIdentificationNumber", avy.i(), true);
		A_0.a("PhoneNumber", aup.a());
		A_0.a("EMailAddress", aup.e());
	}

	private void WriteSoldToContact(telronex40eu A_0) {
		// When all four sold-to contact fields are empty, the ship-to contact is used in its
		// place. This replaces the field itself, so later reads see the ship-to contact object.
		if ((bd(soldToContact.i()) == 0 && bd(soldToContact.d()) == 0 && bd(soldToContact.a()) == 0) && bd(soldToContact.e()) == 0) {
			soldToContact = auq;
		}
		A_0.a("CompanyName", soldToContact.i(), true);
		A_0.a("AttentionName", soldToContact.d(), true);
		A_0.a("PhoneNumber", soldToContact.a(), true);
		A_0.a("EMailAddress", soldToContact.e());
	}

	private void WriteSoldToAddress(telronex40eu A_0) {
		// Same fallback for the address: an empty sold-to address takes the ship-to address
		// object.
		if ((bd(soldToAddress.g()) == 0 && bd(soldToAddress.c()) == 0 && bd(soldToAddress.j()) == 0) && bd(soldToAddress.d()) == 0) {
			soldToAddress = aro;
		}
		A_0.k("<Address>\r\n");
		A_0.a("AddressLine1", soldToAddress.g(), true);
		A_0.a("AddressLine2", soldToAddress.h());
		A_0.a("City", soldToAddress.c(), true);
		A_0.a("StateProvinceCode", soldToAddress.j());
		A_0.a("PostalCode", soldToAddress.d());
		A_0.a("CountryCode", soldToAddress.e(), true);
		A_0.k("</Address>\r\n");
	}

	private void WriteShipmentCharge(telronex40eu A_0, telronex40ax A_1, string A_2) {
		A_0.k("<ShipmentCharge>\r\n");
		A_0.a("Type", A_2);
		// Payor type 0 bills the shipper and copies the shipper account into the payor so later
		// reads see it. Types 1 and 2 bill the receiver and a third party. Any other value writes
		// a ShipmentCharge holding only its Type.
		if (A_1.g() == 0) {
			A_1.e(arm.d());
			A_0.k("<BillShipper>\r\n");
			A_0.a("AccountNumber", arm.d());
			A_0.k("</BillShipper>\r\n");
		}
		else if (A_1.g() == 1) {
			A_0.k("<BillReceiver>\r\n");
			A_0.a("AccountNumber", A_1.h(), true);
			if (bd(A_1.c()) != 0) {
				A_0.k("<Address>\r\n");
				A_0.a("PostalCode", A_1.c());
				A_0.k("</Address>\r\n");
			}
			A_0.k("</BillReceiver>\r\n");
		}
		else if (A_1.g() == 2) {
			A_0.k("<BillThirdParty>\r\n<BillThirdPartyShipper>\r\n");
			A_0.a("AccountNumber", A_1.h(), true);
			A_0.k("<ThirdParty>\r\n<Address>\r\n");
			A_0.a("PostalCode", A_1.c());
			A_0.a("CountryCode", A_1.d(), true);
			A_0.k("</Address>\r\n</ThirdParty>\r\n");
			A_0.k("</BillThirdPartyShipper>\r\n</BillThirdParty>\r\n");
		}
		A_0.k("</ShipmentCharge>\r\n");
	}

	/// <summary>
	/// Writes InvoiceLineTotal only when no package has type 2, the origin is US and the
	/// destination is Canada or Puerto Rico; otherwise nothing is written.
	/// </summary>
	private void WriteInvoiceLineTotal(telronex40eu A_0) {
		telronex40be unitValue = new telronex40be();
		int total = 0;
		bool skipTotal = false;
		for (int index = 0; index < aut.a(); index++) {
			telronex40de package = (telronex40de) (aut.d(index));
			if (package.n() == 2) {
				skipTotal = true;
			}
		}
		if (skipTotal) {
			return;
		}
		if (f(arp.e(), "US") != 0 || (f(aro.e(), "CA") != 0 && f(aro.e(), "PR") != 0)) {
			return;
		}
		// An empty or "0" total is rebuilt from the products. This sums unit value times quantity,
		// with the scale base.c applies to the value, and stores the sum divided by 100 with
		// integer division. For example, 1250 and 3 give 3750, stored as 37.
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
		// Cuts the value at the first "." so only the whole-number part is sent.
		if (invoiceLineTotal.g(".") > 0) {
			monetaryValue.a(0, invoiceLineTotal.g("."));
		}
		A_0.k("<InvoiceLineTotal>\r\n");
		A_0.a("CurrencyCode", bd(), true);
		A_0.a("MonetaryValue", monetaryValue.a(), true);
		A_0.k("</InvoiceLineTotal>\r\n");
	}

	private void WriteServiceOptions(telronex40eu A_0) {
		o(A_0);
		t(A_0);
		p(A_0);
		l(A_0);
	}

	protected internal void l(telronex40eu A_0) {
        
		if (awi > 0) {
			A_0.k("<InternationalForms>\r\n");
			// Return shipments with a commercial invoice send form type "05" instead of the
			// per-form codes.
			if (awl && (auw || aux || auy || ((arz & telronex40h.ab) != 0))) {
				A_0.a("FormType", "05", true);
			}
			else {
				if (awl) {
					A_0.a("FormType", "01", true);
				}
				if (awm) {
					A_0.a("FormType", "02", true);
				}
				if (u) {
					A_0.a("FormType", "03", true);
				}
				if (t) {
					A_0.a("FormType", "04", true);
				}
			}
			if (awm) {
				// SEDFilingOption "02" or "01" follows the export-filing flag on avy.
				if (avy.g()) {
					A_0.a("SEDFilingOption", "02");
				}
				else {
					A_0.a("SEDFilingOption", "01");
				}
			}
			WriteProducts(A_0);
			if (awl) {
				WriteInvoiceDetails(A_0);
			}
			if (t) {
				WriteBlanketPeriod(A_0);
			}
			if (awm || u) {
				// An empty export date falls back to w(), and that value is stored in exportDate,
				// so it stays set for later reads.
				if (bd(f()) == 0) {
					e(w());
				}
				A_0.a("ExportDate", f(), true);
				A_0.a("ExportingCarrier", e(), true);
				if (awm) {
					WriteSedDetails(A_0);
				}
			}
			if (awm || t) {
				WriteContacts(A_0);
			}
			A_0.k("</InternationalForms>\r\n");
		}
	}

	private void WriteProducts(telronex40eu A_0) {
		for (int index = 0; index < aus.a(); index++) {
			telronex40b7 product = (telronex40b7) (aus.d(index));
			A_0.k("<Product>\r\n");
			A_0.a("Description", product.n(), true);
			if (awl) {
				A_0.k("<Unit>\r\n");
				A_0.a("Number", product.q(), awl);
				A_0.a("Value", product.k(), awl);
				A_0.k("<UnitOfMeasurement>\r\n");
				A_0.a("Code", product.i(), true);
				A_0.k("</UnitOfMeasurement>\r\n</Unit>\r\n");
			}
			A_0.a("CommodityCode", product.j(), awm);
			if (awl || u || t) {
				A_0.a("OriginCountryCode", product.b(), true);
			}
			if (t) {
				A_0.a("NetCostCode", "NC");
				A_0.a("PreferenceCriteria", preferenceCriteria.a());
				A_0.a("ProducerInfo", d(awj));
			}
			if (u) {
				A_0.a("NumberOfPackagesPerCommodity", product.e(), u);
			}
			if (u || awm) {
				A_0.k("<ProductWeight>\r\n");
				A_0.k("<UnitOfMeasurement>\r\n");
				A_0.a("Code", bm(), true);
				A_0.a("Description", bm(), true);
				A_0.k("</UnitOfMeasurement>\r\n");
				A_0.a("Weight", product.g(), true);
				A_0.k("</ProductWeight>\r\n");
			}
			if (awm) {
				A_0.k("<ScheduleB>\r\n");
				A_0.a("Number", product.h(), true);
				A_0.k("<UnitOfMeasurement>\r\n");
				A_0.a("Code", "X");
				A_0.a("Description", "No quantity required");
				A_0.k("</UnitOfMeasurement>\r\n");
				A_0.k("</ScheduleB>\r\n");
				// SEDTotalValue is unit value times quantity, passed through b to format it.
				A_0.a("ExportType", i(product.c()), true);
				telronex40be totalValue = new telronex40be();
				totalValue.m(product.k());
				int total = base.c(totalValue) * product.q();
				b(total, totalValue);
				A_0.a("SEDTotalValue", totalValue.a(), true);
			}
			A_0.k("</Product>\r\n");
		}
	}

	private void WriteInvoiceDetails(telronex40eu A_0) {
		A_0.a("InvoiceNumber", commercialInvoice.b());
		if (bd(commercialInvoice.g()) == 0) {
			commercialInvoice.a(w());
		}
		A_0.a("InvoiceDate", commercialInvoice.g());
		A_0.a("TermsOfShipment", e(commercialInvoice.d()));
		A_0.a("ReasonForExport", b(commercialInvoice.e()));
		A_0.a("Comments", commercialInvoice.a());
		// Freight and insurance are written only when the value is non-empty and not "0.00". A
		// value such as "0" still passes this check.
		if (f(commercialInvoice.f(), "0.00") != 0 && bd(commercialInvoice.f()) > 0) {
			A_0.k("<FreightCharges>\r\n");
			A_0.a("MonetaryValue", commercialInvoice.f(), true);
			A_0.k("</FreightCharges>\r\n");
		}
		if (f(commercialInvoice.c(), "0.00") != 0 && bd(commercialInvoice.c()) > 0) {
			A_0.k("<InsuranceCharges>\r\n");
			A_0.a("MonetaryValue", commercialInvoice.c(), true);
			A_0.k("</InsuranceCharges>\r\n");
		}
		A_0.a("CurrencyCode", bd(), true);
	}

	/// <summary>
	/// blanketPeriod is expected as "begin-end" split at the first hyphen. With no hyphen, g
	/// returns a negative index, so the begin part and the remainder are not well defined.
	/// </summary>
	private void WriteBlanketPeriod(telronex40eu A_0) {
		telronex40be beginDate = new telronex40be();
		telronex40be endDate = new telronex40be();
		int separator = 0;
		separator = blanketPeriod.g("-");
		beginDate.a(blanketPeriod);
		beginDate.a(0, separator);
		endDate.a(blanketPeriod);
		endDate.b((separator + 1));
		A_0.k("<BlanketPeriod>\r\n");
		A_0.a("BeginDate", beginDate.a(), true);
		A_0.a("EndDate", endDate.a(), true);
		A_0.k("</BlanketPeriod>\r\n");
	}

	private void WriteSedDetails(telronex40eu A_0) {
		A_0.a("InBondCode", h(avy.c()), true);
		if (avy.c() != 0) {
			A_0.a("EntryNumber", avy.h(), true);
		}
		A_0.a("PointOfOrigin", avy.b(), true);
		A_0.a("ModeOfTransport", avy.f(), true);
		A_0.a("PartiesToTransaction", "N", true);
		A_0.k("<License>\r\n");
		if (avy.d() == 0) {
			A_0.a("Number", avy.k(), true);
			A_0.a("Date", avy.e(), true);
		}
		else {
			A_0.a("ExceptionCode", j(avy.d()), true);
			// An ECCN number is written only for license exception codes 6, 7, 8, 12 and 13.
			if (avy.d() == 6 || avy.d() == 7 || avy.d() == 8 || avy.d() == 12 || avy.d() == 13) {
				A_0.a("ECCNNumber", avy.j(), true);
			}
		}
		A_0.k("</License>\r\n");
	}

	private void WriteContacts(telronex40eu A_0) {
		A_0.k("<Contacts>\r\n");
		if (awm) {
			A_0.k("<UltimateConsignee>\r\n");
			// An empty company name falls back to the ship-to company. If that is empty too, the
			// ship-to attention name is used.
			if (bd(soldToContact.i()) == 0) {
				soldToContact.e(auq.i());
			}
			if (bd(soldToContact.i()) == 0) {
				soldToContact.e(auq.d());
			}
			A_0.a("CompanyName", soldToContact.i(), true);
			WriteSoldToAddress(A_0);
			A_0.k("</UltimateConsignee>\r\n");
		}
		if (t) {
			A_0.k("<Producer>\r\n");
			A_0.a("Option", "01");
			A_0.k("</Producer>\r\n");
		}
		A_0.k("</Contacts>\r\n");
	}

	/// <summary>
	/// Decodes the form bit mask awi into flags (1 commercial invoice, 2 export declaration, 4
	/// origin certificate, 8 trade-agreement certificate) and rejects combinations the request
	/// cannot carry. Must run before any writer, because every writer reads these flags rather than
	/// awi.
	/// </summary>
	private void ValidateForms() {
		// Flags are cleared first so a second call with a smaller mask does not keep stale forms
		// from an earlier call.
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
		// On a return shipment only the commercial invoice is allowed; any of the other three
		// flags throws.
		if ((auw || aux || auy || ((arz & telronex40h.ab) != 0)) && (awm || t || u)) {
			throw(new telronex40eh(528, "The selected international form type(s) are not valid for return shipments."));
		}
		// Payor types 1 and 2 bill a receiver or third party account, so an empty account number
		// is rejected here rather than producing an incomplete request.
		if ((aur.g() == 1 || aur.g() == 2) && bd(aur.h()) == 0) {
			throw(new telronex40eh(528, "UPS Account Number is missing for the selected Payor type."));
		}
		if ((dutiesPayor.g() == 1 || dutiesPayor.g() == 2) && bd(dutiesPayor.h()) == 0) {
			throw(new telronex40eh(528, "UPS Account Number is missing for the selected Duties Payor type."));
		}
	}

	/// <summary>
	/// Resets every international field. invoiceLineTotal resets to "1", so WriteInvoiceLineTotal
	/// keeps that value rather than summing products until it is cleared or set to "0".
	/// </summary>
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
		invoiceLineTotal.m("1");
		aus.Clear();
	}

	/// <summary>
	/// Validation runs first so a bad form mask or missing account throws before any request is
	/// sent.
	/// </summary>
	public virtual void o() {
        
		ValidateForms();
		ab();
		ah();
		// The graphic image is read from the response into awh, then written out using the form
		// file name, so formFile must be set before this call if the image is wanted on disk.
		g(m("/Form/Image/GraphicImage"));
		d(p(), awh);
	}

	protected internal override void af(telronex40eu A_0) {
        
		// The access credentials form a separate XML document placed before the
		// ShipmentConfirmRequest document, and both are sent together in one body.
		A_0.k("<?xml version=\"1.0\"?>\r\n<AccessRequest xml:lang=\"en-US\">\r\n");
		A_0.a("AccessLicenseNumber", arm.e());
		A_0.a("UserId", arm.b());
		A_0.a("Password", arm.f());
		A_0.k("</AccessRequest>\r\n");
		A_0.k("<?xml version=\"1.0\"?>\r\n<ShipmentConfirmRequest xml:lang=\"en-US\">\r\n");
		A_0.k("<Request>\r\n<RequestAction>ShipConfirm</RequestAction>\r\n<RequestOption>validate</RequestOption>\r\n");
		A_0.k("<TransactionReference>\r\n<CustomerContext>Ship Confirm Request</CustomerContext>\r\n");
		A_0.k("<XpciVersion>1.0001</XpciVersion>\r\n</TransactionReference>\r\n</Request>\r\n<Shipment>\r\n");
		// Description is written only when origin and destination countries differ.
		if (f(arp.e(), aro.e()) != 0) {
			A_0.k("<Description>");
			A_0.k(i());
			A_0.k("</Description>\r\n");
		}
		if (auw || aux || auy || ((arz & telronex40h.ab) != 0)) {
			n(A_0);
		}
		if (a1()) {
			A_0.k("<DocumentsOnly/>\r\n");
		}
		A_0.k("<Shipper>\r\n");
		// Empty shipper contact or address falls back to the ship-from values. This must happen
		// before the Shipper element is written.
		if ((bd(auo.i()) == 0 && bd(auo.d()) == 0 && bd(auo.a()) == 0) && bd(auo.e()) == 0) {
			auo = aup;
		}
		if ((bd(arn.g()) == 0 && bd(arn.c()) == 0 && bd(arn.j()) == 0) && bd(arn.d()) == 0) {
			arn = arp;
		}
		if (awm) {
			WriteShipperExportDetails(A_0);
		}
		else {
			this.a(A_0, auo, true);
		}
		this.a(A_0, arn, aua.a());
		A_0.k("</Shipper>\r\n<ShipTo>\r\n");
		this.a(A_0, auq);
		this.a(A_0, aro, true, base.i.a());
		A_0.k("</ShipTo>\r\n<ShipFrom>\r\n");
		if (awm) {
			WriteShipFromExportDetails(A_0);
		}
		else {
			this.a(A_0, aup);
		}
		this.a(A_0, arp, aue.a());
		A_0.k("</ShipFrom>\r\n");
		if (awl || t) {
			A_0.k("<SoldTo>\r\n");
			WriteSoldToContact(A_0);
			WriteSoldToAddress(A_0);
			A_0.k("</SoldTo>\r\n");
		}
		// A single payment block is used when freight and duties payors match, or for domestic
		// routes other than US to Puerto Rico or Puerto Rico to US. Otherwise freight "01" and
		// duties "02" are itemized.
		if (aur.g() == dutiesPayor.g() || (f(arp.e(), aro.e()) == 0 && (f(arp.e(), "US") != 0 || f(aro.e(), "PR") == 0) && (f(arp.e(), "PR") != 0 || f(aro.e(), "US") == 0))) {
			m(A_0);
		}
		else {
			A_0.k("<ItemizedPaymentInformation>\r\n");
			WriteShipmentCharge(A_0, aur, "01");
			WriteShipmentCharge(A_0, dutiesPayor, "02");
			A_0.k("</ItemizedPaymentInformation>\r\n");
		}
		A_0.k("<RateInformation>\r\n<NegotiatedRatesIndicator/>\r\n</RateInformation>\r\n");
		if (bd(c()) > 0) {
			this.a(A_0, c());
        }
		A_0.k("<Service>\r\n");
		A_0.k("<Code>");
		A_0.k(GetServiceCode(ary, arp.e(), aro.e()));
		A_0.k("</Code>\r\n");
		A_0.k("<Description>");
		A_0.k(GetServiceDescription(ary));
		A_0.k("</Description>\r\n</Service>\r\n");
		WriteInvoiceLineTotal(A_0);
		A_0.k("<ShipmentServiceOptions>\r\n");
		WriteServiceOptions(A_0);
		A_0.k("</ShipmentServiceOptions>\r\n");
		r(A_0);
		A_0.k("</Shipment>\r\n");
		s(A_0);
		A_0.k("</ShipmentConfirmRequest>");
	}

	/// <summary>
	/// Handles the extra configuration settings. A getter returns the value; a setter stores it and
	/// falls through to the shared return value.
	/// </summary>
	protected internal override string dv(telronex40aa A_0) {
		if (A_0.a("Documents")) {
			if (A_0.b()) {
				return (arv) ? "True" : "False";
			}
			else {
				arv = A_0.h();
			}
		}
		else if (A_0.a("ExportDate")) {
			if (A_0.b()) {
				return f();
			}
			else {
				e(A_0.c());
			}
		}
		else if (A_0.a("ExportingCarrier")) {
			if (A_0.b()) {
				return e();
			}
			else {
				c(A_0.c());
			}
		}
		else if (A_0.a("CurrencyCode")) {
			if (A_0.b()) {
				return bd();
			}
			else {
				x(A_0.c());
			}
		}
		else {
			return base.dv(A_0);
		}
		return telronex40i0.io;
	}
    
		
}
}
