/*
 * Builds and sends international shipment requests as XML, one request per package. Settings are
 * held in the fields and in inherited members, filled through the short getter/setter pairs or by
 * name through dv, and reset to defaults by dh. h or e(int) first runs ValidateShipment, which may
 * rewrite package packaging types or throw. BuildShipRequest then writes the shared shipment
 * sections (parties, payment, special services, customs clearance, commodities) and a single
 * RequestedPackageLineItems block for the chosen index. Several writer helpers also change state
 * as they run (package weights and service bits, commodity weight and price, total customs value,
 * export compliance), so later sections and later calls see those changes.
 */
namespace nsoftware.core
{
  internal class FedExIntlShipCore : telronex40bn
  {
    private int clearanceBrokerage;
    private bool documentsOnly;
    /// <summary>
    /// Set by the constructor only when the owner is a telronex40ed; di forwards messages to it.
    /// </summary>
    internal telronex40ed eventTarget;
    private telronex40ej commercialInvoice = new telronex40ej();
    private telronex40hp broker = new telronex40hp();
    private telronex40at brokerAddress = new telronex40at();
    private telronex40ax dutiesPayor = new telronex40ax();
    private nsoftware.core.j2cs.telronex40j commodities = new nsoftware.core.j2cs.telronex40j();
    private telronex40be admissibilityPackageType = new telronex40be();
    /// <summary>
    /// The telronex40be fields hold strings: .a() reads the value, .m(value) sets it, and dh resets
    /// the ones without a default through .g().
    /// </summary>
    private telronex40be b13AFiling = new telronex40be();
    private telronex40be codType = new telronex40be();
    private telronex40be destinationControlStatement = new telronex40be();
    private telronex40be exportCompliance = new telronex40be();
    private telronex40be permitNumber = new telronex40be();
    private telronex40be regulatoryControlType = new telronex40be();
    private telronex40be totalCustomsValue = new telronex40be();
    private telronex40be senderTinType = new telronex40be();
    private telronex40be senderTinNumber = new telronex40be();

    /// <summary>
    /// If the owner is a telronex40ed it becomes the event target. Defaults are then applied
    /// through dh, and a telronex40eh thrown while doing so is swallowed so construction still
    /// completes.
    /// </summary>
    public FedExIntlShipCore(object owner, object host) : base(owner, host)
    {
      if (owner is telronex40ed)
      {
        eventTarget = (telronex40ed)owner;
      }
      try
      {
        dh();
      }
      catch (telronex40eh)
      {
      }
    }

    /// <summary>
    /// Maps a package packaging code to its request keyword; any code not listed falls through to
    /// "FEDEX_ENVELOPE". Code 31 is the YOUR_PACKAGING value that ValidateShipment forces.
    /// </summary>
    private static string GetPackagingType(int packagingType)
    {
      switch (packagingType)
      {
        case 11:
          return "FEDEX_PAK";
        case 12:
          return "FEDEX_BOX";
        case 28:
          return "FEDEX_TUBE";
        case 13:
          return "FEDEX_10KG_BOX";
        case 14:
          return "FEDEX_25KG_BOX";
        case 31:
          return "YOUR_PACKAGING";
      }
      return "FEDEX_ENVELOPE";
    }

    /// <summary>
    /// Maps a service code to its request keyword, returning "" for any code not listed; 15 maps to
    /// FEDEX_GROUND and 21 (the dh default) to INTERNATIONAL_ECONOMY.
    /// </summary>
    private static string GetServiceType(int serviceType)
    {
      switch (serviceType)
      {
        case 20:
          return "INTERNATIONAL_PRIORITY";
        case 21:
          return "INTERNATIONAL_ECONOMY";
        case 22:
          return "INTERNATIONAL_FIRST";
        case 15:
          return "FEDEX_GROUND";
        case 23:
          return "INTERNATIONAL_PRIORITY_FREIGHT";
        case 24:
          return "INTERNATIONAL_ECONOMY_FREIGHT";
        case 25:
          return "EUROPE_FIRST_INTERNATIONAL_PRIORITY";
        case 29:
          return "INTERNATIONAL_GROUND";
        default:
          return "";
      }
    }

    /// <summary>
    /// Returns the live commodity collection itself, so callers add or remove commodities in place;
    /// dh clears it.
    /// </summary>
    public nsoftware.core.j2cs.telronex40j s()
    {
      return commodities;
    }

    public telronex40hp k()
    {
      return broker;
    }

    public void a(telronex40hp value)
    {
      broker = value;
    }

    public telronex40at n()
    {
      return brokerAddress;
    }

    public void a(telronex40at value)
    {
      brokerAddress = value;
    }

    public telronex40ax g()
    {
      return dutiesPayor;
    }

    public void a(telronex40ax value)
    {
      dutiesPayor = value;
    }

    public telronex40ej m()
    {
      return commercialInvoice;
    }

    public void a(telronex40ej value)
    {
      commercialInvoice = value;
    }

    public string e()
    {
      return admissibilityPackageType.a();
    }

    public string c()
    {
      return b13AFiling.a();
    }

    public int o()
    {
      return clearanceBrokerage;
    }

    public string j()
    {
      return codType.a();
    }

    public string q()
    {
      return destinationControlStatement.a();
    }

    public bool b()
    {
      return documentsOnly;
    }

    public string i()
    {
      return exportCompliance.a();
    }

    public string r()
    {
      return permitNumber.a();
    }

    public string l()
    {
      return regulatoryControlType.a();
    }

    public string d()
    {
      return totalCustomsValue.a();
    }

    public string p()
    {
      return senderTinType.a();
    }

    public string f()
    {
      return senderTinNumber.a();
    }

    public void a(string value)
    {
      admissibilityPackageType.m(value);
    }

    public void e(string value)
    {
      b13AFiling.m(value);
    }

    public void h(string value)
    {
      senderTinType.m(value);
    }

    public void g(string value)
    {
      senderTinNumber.m(value);
    }

    /// <summary>
    /// Accepts only 0 to 4; any other value throws error 528 and leaves the previous setting
    /// unchanged.
    /// </summary>
    public void d(int value)
    {
      if (value < 0 || value >= 5)
      {
        throw new telronex40eh(528, "Clearance Brokerage type is invalid.");
      }
      clearanceBrokerage = value;
    }

    public void d(string value)
    {
      codType.m(value);
    }

    public void f(string value)
    {
      exportCompliance.m(value);
    }

    public void b(string value)
    {
      permitNumber.m(value);
    }

    public void c(string value)
    {
      regulatoryControlType.m(value);
    }

    /// <summary>
    /// Accepts the service codes 20–25, 29 and 15, the ones GetServiceType names apart from the
    /// default; any other code throws 528 before anything is stored. Code 15 also sets the
    /// inherited d flag to 1 and the rest set it to 0, then the code is kept in agt.
    /// </summary>
    public void c(int value)
    {
      bool valid;
      switch (value)
      {
        case 20:
        case 21:
        case 22:
        case 23:
        case 24:
        case 25:
        case 29:
          valid = true;
          break;
        default:
          valid = value == 15;
          break;
      }
      if (!valid)
      {
        throw new telronex40eh(528, "FedEx International service type is invalid.");
      }
      if (value == 15)
      {
        ((telronex40gk)this).d = 1;
      }
      else
      {
        ((telronex40gk)this).d = 0;
      }
      agt = value;
    }

    public void i(string value)
    {
      totalCustomsValue.m(value);
    }

    /// <summary>
    /// Writes the dangerous-goods block for one package. When aq() is not 15, accessibility comes
    /// from the package flag m(). When aq() is 15, a certificate block is written instead, with the
    /// emergency contact number taken from ahu.
    /// </summary>
    private void WriteDangerousGoodsDetail(telronex40eu writer, int index)
    {
      writer.k("<DangerousGoodsDetail>\r\n");
      if (aq() != 15)
      {
        telronex40de package = (telronex40de)agc.d(index);
        writer.a("Accessibility", package.m() ? "ACCESSIBLE" : "INACCESSIBLE");
      }
      if (aq() == 15)
      {
        writer.k("<HazMatCertificateData>\r\n");
        writer.a("DotProperShippingName", "");
        writer.a("DotHazardClassOrDivision", "");
        writer.a("DotIdNumber", "");
        writer.a("DotLabelType", "");
        writer.a("TwentyFourHourEmergencyResponseContactNumber", ahu.a());
        writer.k("</HazMatCertificateData>\r\n");
      }
      writer.k("</DangerousGoodsDetail>\r\n");
    }

    /// <summary>
    /// Writes the line item for the package at index. Example: with 3 packages, index 1 gets
    /// SequenceNumber 2; with one package no sequence number is written at all.
    /// </summary>
    private void WritePackageLineItem(telronex40eu writer, int index)
    {
      telronex40de package = (telronex40de)agc.d(index);
      writer.k("<RequestedPackageLineItems>\r\n");
      if (agc.a() > 1)
      {
        writer.a("SequenceNumber", index + 1);
      }
      // Insured value goes out only when package.j() is non-empty by bd and is not "0.00" by f.
      if (bd(package.j()) != 0 && f(package.j(), "0.00") != 0)
      {
        writer.k("<InsuredValue>\r\n");
        writer.a("Currency", af());
        writer.a("Amount", package.j());
        writer.k("</InsuredValue>\r\n");
      }
      writer.k("<Weight>\r\n");
      writer.a("Units", bm());
      // For a lone package with an empty or zero weight, the shipment total be() (also sent as
      // TotalWeight) is copied into the package before it is written.
      if (agc.a() == 1 && (bd(package.p()) == 0 || f(package.p(), "0.0") == 0))
      {
        package.t(be());
      }
      writer.a("Value", package.p(), true);
      writer.k("</Weight>\r\n");
      if (package.n() == 31)
      {
        e(writer, index);
      }
      if (bd(package.w()) > 0)
      {
        writer.a("EmailLabelItemDescription", package.w());
      }
      if (bd(package.d()) > 0)
      {
        f(writer, index);
      }
      // Service bits used here: 2 dangerous goods, 4 dry ice, 16 non-standard container, 128
      // signature option. The dry-ice and signature bits are added from shipment settings and
      // stored back on the package, so they stay set for later calls.
      long services = package.h();
      if ((((telronex40gk)this).i & telronex40h.h) != 0L && agc.a() == 1)
      {
        services |= 4L;
        package.a(services);
      }
      if (package.a() != 0)
      {
        services |= 128L;
        package.a(services);
      }
      // The special-services block is opened when any package bit is set or the shipment-level COD
      // flag (afj) is on, even if the COD part below then writes nothing.
      if (services != 0L || (((telronex40gk)this).i & telronex40h.afj) != 0L)
      {
        writer.k("<SpecialServicesRequested>\r\n");
        if ((services & 2L) != 0L)
        {
          writer.k("<SpecialServiceTypes>DANGEROUS_GOODS</SpecialServiceTypes>\r\n");
        }
        if ((services & 4L) != 0L)
        {
          writer.k("<SpecialServiceTypes>DRY_ICE</SpecialServiceTypes>\r\n");
        }
        if ((services & 16L) != 0L)
        {
          writer.k("<SpecialServiceTypes>NON_STANDARD_CONTAINER</SpecialServiceTypes>\r\n");
        }
        if ((services & 128L) != 0L)
        {
          writer.k("<SpecialServiceTypes>SIGNATURE_OPTION</SpecialServiceTypes>\r\n");
        }
        if ((((telronex40gk)this).i & telronex40h.afj) != 0L)
        {
          // Package-level COD is written only when agt is 15 or 16; WriteShipmentCod covers the
          // opposite case, so the COD type is never written at both levels.
          if (agt == 15 || agt == 16)
          {
            writer.k("<SpecialServiceTypes>COD</SpecialServiceTypes>\r\n");
            writer.k("<CodDetail>\r\n");
            if (bd(package.z()) != 0 && f(package.z(), "0.00") != 0)
            {
              writer.k("<CodCollectionAmount>\r\n");
              // The collection currency is "CAD" when the recipient country (ao) compares equal to
              // "CA" by f; otherwise the shipment currency af() is used.
              if (f(ao.e(), "CA") == 0)
              {
                writer.a("Currency", "CAD");
              }
              else
              {
                writer.a("Currency", af());
              }
              writer.a("Amount", package.z(), true);
              writer.k("</CodCollectionAmount>\r\n");
            }
            writer.a("CollectionType", aa(package.q()));
            writer.a("ReferenceIndicator", am(base.h));
            writer.k("</CodDetail>\r\n");
          }
        }
        // These checks read package.h() after the bits were stored back above, so a dry-ice bit
        // added from the shipment flag also brings in its detail block through g.
        if ((package.h() & 2L) != 0L)
        {
          WriteDangerousGoodsDetail(writer, index);
        }
        if ((package.h() & 4L) != 0L)
        {
          g(writer, index);
        }
        if ((services & 128L) != 0L)
        {
          writer.k("<SignatureOptionDetail>\r\n");
          writer.a("OptionType", an(package.a()));
          writer.k("</SignatureOptionDetail>\r\n");
        }
        writer.k("</SpecialServicesRequested>\r\n");
      }
      writer.k("</RequestedPackageLineItems>\r\n");
    }

    /// <summary>
    /// Writes nothing when no shipment-level flag in i is set. Otherwise the order inside the block
    /// is: service type tags, shipment COD, hold-at-location detail, email notification detail,
    /// then m.
    /// </summary>
    private void WriteShipmentSpecialServices(telronex40eu writer)
    {
      if (((telronex40gk)this).i != 0L)
      {
        writer.k("<SpecialServicesRequested>\r\n");
        WriteSpecialServiceTypes(writer);
        WriteShipmentCod(writer);
        if ((((telronex40gk)this).i & telronex40h.p) != 0L)
        {
          writer.k("<HoldAtLocationDetail>\r\n");
          writer.a("PhoneNumber", ahd.a(), true);
          writer.k("<LocationContactAndAddress>\r\n");
          this.a(writer, aht);
          this.a(writer, ahs, "Address");
          writer.k("</LocationContactAndAddress>\r\n");
          writer.k("</HoldAtLocationDetail>\r\n");
        }
        if ((((telronex40gk)this).i & telronex40h.k) != 0L)
        {
          k(writer);
        }
        m(writer);
        writer.k("</SpecialServicesRequested>\r\n");
      }
    }

    private void WriteSpecialServiceTypes(telronex40eu writer)
    {
      if ((((telronex40gk)this).i & telronex40h.afh) != 0L)
      {
        writer.k("<SpecialServiceTypes>BROKER_SELECT_OPTION</SpecialServiceTypes>\r\n");
      }
      if ((((telronex40gk)this).i & telronex40h.k) != 0L)
      {
        writer.k("<SpecialServiceTypes>EMAIL_NOTIFICATION</SpecialServiceTypes>\r\n");
      }
      if ((((telronex40gk)this).i & telronex40h.o) != 0L)
      {
        writer.k("<SpecialServiceTypes>FUTURE_DAY_SHIPMENT</SpecialServiceTypes>\r\n");
      }
      // Besides writing the tag, hold-at-location calls ao.a(false) on the recipient each time
      // this runs.
      if ((((telronex40gk)this).i & telronex40h.p) != 0L)
      {
        ao.a(false);
        writer.k("<SpecialServiceTypes>HOLD_AT_LOCATION</SpecialServiceTypes>\r\n");
      }
      if ((((telronex40gk)this).i & telronex40h.ac) != 0L)
      {
        writer.k("<SpecialServiceTypes>SATURDAY_DELIVERY</SpecialServiceTypes>\r\n");
      }
      if ((((telronex40gk)this).i & telronex40h.ad) != 0L)
      {
        writer.k("<SpecialServiceTypes>SATURDAY_PICKUP</SpecialServiceTypes>\r\n");
      }
    }

    /// <summary>
    /// Shipment-level COD for services other than 15/16, using codType (default "ANY") as the
    /// collection type.
    /// </summary>
    private void WriteShipmentCod(telronex40eu writer)
    {
      bool groundService = agt == 15 || agt == 16;
      if ((((telronex40gk)this).i & telronex40h.afj) != 0L && !groundService)
      {
        writer.k("<SpecialServiceTypes>COD</SpecialServiceTypes>\r\n");
        writer.k("<CodDetail>\r\n");
        writer.a("CollectionType", j());
        writer.a("ReferenceIndicator", am(base.h));
        writer.k("</CodDetail>\r\n");
      }
    }

    /// <summary>
    /// Freight detail is written only when aq() is 23 or 24, the two freight services in
    /// GetServiceType.
    /// </summary>
    private void WriteExpressFreightDetail(telronex40eu writer)
    {
      if (aq() == 23 || aq() == 24)
      {
        writer.k("<ExpressFreightDetail>\r\n");
        writer.a("ShippersLoadAndCount", a1(), true);
        writer.a("BookingConfirmationNumber", a3());
        writer.k("</ExpressFreightDetail>\r\n");
      }
    }

    /// <summary>
    /// Writes broker contact and address, both street lines included even if empty; it is called
    /// only when the BROKER_SELECT_OPTION flag (afh) is set.
    /// </summary>
    private void WriteBroker(telronex40eu writer)
    {
      writer.k("<Broker>\r\n<Contact>\r\n");
      writer.a("PersonName", broker.d());
      writer.a("CompanyName", broker.i());
      writer.a("PhoneNumber", broker.a());
      writer.a("EMailAddress", broker.e());
      writer.k("</Contact>\r\n<Address>\r\n");
      writer.a("StreetLines", brokerAddress.g());
      writer.a("StreetLines", brokerAddress.h());
      writer.a("City", brokerAddress.c());
      writer.a("StateOrProvinceCode", brokerAddress.j());
      writer.a("PostalCode", brokerAddress.d());
      writer.a("CountryCode", brokerAddress.e());
      writer.a("Residential", brokerAddress.l() ? "true" : "false");
      writer.k("</Address>\r\n</Broker>\r\n");
    }

    /// <summary>
    /// Sums the total customs value with the invoice freight (f()) and insurance (c()) charges,
    /// adding each charge only when it is not "0.00". The integer form comes from base.c and is
    /// written back to text through b. Example: total "100.00", freight "10.00", insurance "0.00"
    /// gives total plus freight only. The same telronex40be is reused as scratch, refilled through
    /// m before each conversion.
    /// </summary>
    private void WriteCustomsValue(telronex40eu writer)
    {
      telronex40be amount = new telronex40be();
      writer.k("<CustomsValue>\r\n");
      writer.a("Currency", af());
      amount.m(d());
      int total = base.c(amount);
      if (f(commercialInvoice.f(), "0.00") != 0)
      {
        amount.m(commercialInvoice.f());
        total += base.c(amount);
      }
      if (f(commercialInvoice.c(), "0.00") != 0)
      {
        amount.m(commercialInvoice.c());
        total += base.c(amount);
      }
      this.b(total, amount);
      writer.a("Amount", amount.a(), true);
      writer.k("</CustomsValue>\r\n");
    }

    /// <summary>
    /// Section order here is fixed: broker, brokerage, duties payment, document content, customs
    /// value, insurance, commercial invoice, commodities, export detail, regulatory controls.
    /// </summary>
    private void WriteCustomsClearanceDetail(telronex40eu writer)
    {
      writer.k("<CustomsClearanceDetail>\r\n");
      if ((((telronex40gk)this).i & telronex40h.afh) != 0L)
      {
        WriteBroker(writer);
      }
      writer.a("ClearanceBrokerage", q(o()));
      writer.k("<DutiesPayment>\r\n");
      writer.a("PaymentType", ai(dutiesPayor.g()));
      writer.k("<Payor>\r\n");
      // Payor type 0 takes the account from v and the country from the shipper address (ahv); any
      // other type writes the duties payor's own account and country.
      if (dutiesPayor.g() == 0)
      {
        writer.a("AccountNumber", ((telronex40gk)this).v.d());
        writer.a("CountryCode", ahv.e());
      }
      else
      {
        writer.a("AccountNumber", dutiesPayor.h(), true);
        if (bd(dutiesPayor.h()) == 0)
        {
          dutiesPayor.h("");
        }
        writer.a("CountryCode", dutiesPayor.d(), true);
      }
      writer.k("</Payor>\r\n");
      writer.k("</DutiesPayment>\r\n");
      writer.a("DocumentContent", documentsOnly ? "DOCUMENTS_ONLY" : "NON_DOCUMENTS");
      WriteCustomsValue(writer);
      // Insurance charges are written when insurance is non-zero, or when terms of sale are 4 or 5
      // even at zero.
      if (f(commercialInvoice.c(), "0.00") != 0 || commercialInvoice.d() == 4 || commercialInvoice.d() == 5)
      {
        writer.k("<InsuranceCharges>\r\n");
        writer.a("Currency", af());
        writer.a("Amount", commercialInvoice.c(), true);
        writer.k("</InsuranceCharges>\r\n");
      }
      // Document-only shipments carry no commercial invoice. Otherwise freight is written when it
      // is non-zero or the terms are 3, 4, 5 or 6.
      if (!documentsOnly)
      {
        writer.k("<CommercialInvoice>\r\n");
        writer.a("Comments", commercialInvoice.a());
        int terms = commercialInvoice.d();
        if (f(commercialInvoice.f(), "0.00") != 0 || terms == 3 || terms == 6 || terms == 4 || terms == 5)
        {
          writer.k("<FreightCharge>\r\n");
          writer.a("Currency", af());
          writer.a("Amount", commercialInvoice.f(), true);
          writer.k("</FreightCharge>\r\n");
        }
        writer.a("Purpose", ae(commercialInvoice.e()));
        writer.a("CustomerInvoiceNumber", commercialInvoice.b());
        writer.a("TermsOfSale", af(commercialInvoice.d()));
        writer.k("</CommercialInvoice>\r\n");
      }
      WriteCommodities(writer);
      // The total is read again here, after WriteCommodities, so a correspondence commodity that
      // reset it to "0.00" makes this check see zero.
      telronex40be customsValue = new telronex40be();
      customsValue.m(d());
      writer.k("<ExportDetail>\r\n");
      // needsB13A holds for a documents shipment from a CA shipper to a recipient outside CA, US
      // and PR whose base.c(...)/100 is at least 2000. Non-document shipments always write the
      // option. Documents write it only when needsB13A holds and the recipient is not VI: to GB at
      // 2500 it is written, at 1999 or to VI it is not.
      bool needsB13A = documentsOnly && base.c(customsValue) / 100 >= 2000 && f(ahv.e(), "CA") == 0 && f(ao.e(), "CA") != 0 && f(ao.e(), "US") != 0 && f(ao.e(), "PR") != 0;
      bool skipB13A = documentsOnly && (!needsB13A || f(ao.e(), "VI") == 0);
      if (!skipB13A)
      {
        writer.a("B13AFilingOption", c());
      }
      // A MANUALLY_ATTACHED filing clears the export compliance statement before it is written,
      // and it stays cleared on this object afterward.
      if (f(c(), "MANUALLY_ATTACHED") == 0)
      {
        f("");
      }
      writer.a("ExportComplianceStatement", i());
      // The permit number is sent only for non-document shipments whose shipper country is CA.
      if (!documentsOnly && f(ahv.e(), "CA") == 0)
      {
        writer.a("PermitNumber", r());
      }
      if (bd(q()) != 0)
      {
        writer.k("<DestinationControlDetail>\r\n");
        writer.a("StatementTypes", q());
        writer.k("</DestinationControlDetail>\r\n");
      }
      writer.k("</ExportDetail>\r\n");
      writer.a("RegulatoryControls", l());
      writer.k("</CustomsClearanceDetail>\r\n");
    }

    /// <summary>
    /// Writes one Commodities block per commodity; harmonized codes are left out for document-only
    /// shipments.
    /// </summary>
    private void WriteCommodities(telronex40eu writer)
    {
      for (int index = 0; index < commodities.a(); index++)
      {
        telronex40b7 commodity = (telronex40b7)commodities.d(index);
        writer.k("<Commodities>\r\n");
        writer.k("<NumberOfPieces>");
        writer.f(commodity.e());
        writer.k("</NumberOfPieces>\r\n");
        writer.k("<Description>");
        writer.k(commodity.n());
        writer.k("</Description>\r\n");
        writer.k("<CountryOfManufacture>");
        writer.k(commodity.b());
        writer.k("</CountryOfManufacture>\r\n");
        if (!documentsOnly)
        {
          writer.k("<HarmonizedCode>");
          writer.k(commodity.j());
          writer.k("</HarmonizedCode>\r\n");
        }
        // Exactly one commodity, one package and one piece: the commodity takes the shipment total
        // weight be(), and its customs value is the whole total customs value instead of unit
        // price times quantity.
        bool singleItem = commodities.a() == 1 && agc.a() == 1 && commodity.e() == 1;
        if (singleItem)
        {
          commodity.f(be());
        }
        writer.k("<Weight>\r\n");
        writer.k("<Units>");
        writer.k(bm());
        writer.k("</Units>\r\n");
        writer.k("<Value>");
        writer.k(commodity.g());
        writer.k("</Value>\r\n");
        writer.k("</Weight>\r\n");
        writer.k("<Quantity>");
        writer.f(commodity.q());
        writer.k("</Quantity>\r\n");
        writer.k("<QuantityUnits>");
        writer.k(commodity.i());
        writer.k("</QuantityUnits>\r\n");
        // A "Correspondence/No Commercial Value" description forces both the shipment total
        // customs value and this unit price to "0.00", and its per-commodity CustomsValue block is
        // skipped below.
        if (f(commodity.n(), "Correspondence/No Commercial Value") == 0)
        {
          i("0.00");
          commodity.k("0.00");
        }
        writer.k("<UnitPrice>\r\n");
        writer.k("<Currency>");
        writer.k(af());
        writer.k("</Currency>\r\n");
        writer.k("<Amount>");
        writer.k(commodity.k());
        writer.k("</Amount>\r\n");
        writer.k("</UnitPrice>\r\n");
        if (f(commodity.n(), "Correspondence/No Commercial Value") != 0)
        {
          writer.k("<CustomsValue>\r\n");
          writer.k("<Currency>");
          writer.k(af());
          writer.k("</Currency>\r\n");
          writer.k("<Amount>");
          telronex40be amount = new telronex40be();
          if (singleItem)
          {
            amount.m(d());
          }
          else
          {
            // Multi-item value: unit price converted by base.c, times quantity q(), then written
            // back into the cleared amount through b; for example unit price "5.00" with quantity
            // 3 yields three times that converted value.
            amount.m(commodity.k());
            int value = base.c(amount) * commodity.q();
            amount.g();
            this.b(value, amount);
          }
          writer.k(amount.a());
          writer.k("</Amount>\r\n");
          writer.k("</CustomsValue>\r\n");
        }
        writer.k("</Commodities>\r\n");
      }
    }

    /// <summary>
    /// Only the first package's packaging is inspected. If it is not 31 under service 15, 23 or 24,
    /// or under dry ice, every package is switched to 31 and a notice goes out through di. COD with
    /// aq() other than 15 throws 528 after those changes.
    /// </summary>
    private void ValidateShipment()
    {
      telronex40de firstPackage = (telronex40de)agc.d(0);
      if ((agt == 15 || agt == 24 || agt == 23) && firstPackage.n() != 31)
      {
        for (int index = 0; index < agc.a(); index++)
        {
          ((telronex40de)agc.d(index)).c(31);
        }
        afx.k("Packaging type was automatically changed to 'Your Packaging' type as the only option for selected service type. \r\r\n");
        di(afx.a());
      }
      if ((((telronex40gk)this).i & telronex40h.h) != 0L && firstPackage.n() != 31)
      {
        for (int index = 0; index < agc.a(); index++)
        {
          ((telronex40de)agc.d(index)).c(31);
        }
        afx.k("Packaging type was automatically changed to 'Your Packaging' type as the only option for Dry Ice shipment(s). \r\r\n");
        di(afx.a());
      }
      if ((((telronex40gk)this).i & telronex40h.afj) != 0L && aq() != 15)
      {
        throw new telronex40eh(528, "In international shipments, COD special service is available for FedEx Ground only.");
      }
    }

    /// <summary>
    /// Restores defaults after base.dh: packaging "PKG", B13A "NOT_REQUIRED", COD "ANY", service
    /// agt 21, total customs value "0.00". Broker, addresses, invoice and commodities are cleared
    /// and the remaining strings emptied.
    /// </summary>
    public override void dh()
    {
      base.dh();
      admissibilityPackageType.m("PKG");
      agn = false;
      clearanceBrokerage = 0;
      broker.h();
      brokerAddress.a();
      b13AFiling.m("NOT_REQUIRED");
      codType.m("ANY");
      commercialInvoice.h();
      commodities.Clear();
      ahb.g();
      destinationControlStatement.g();
      documentsOnly = false;
      dutiesPayor.a();
      exportCompliance.g();
      permitNumber.g();
      regulatoryControlType.g();
      agt = 21;
      totalCustomsValue.m("0.00");
      senderTinType.g();
      senderTinNumber.g();
    }

    /// <summary>
    /// Validates once, then builds and submits one request per package in index order; ab receives
    /// the XML and m(index) is called after each submission.
    /// </summary>
    public void h()
    {
      ValidateShipment();
      for (int index = 0; index < agc.a(); index++)
      {
        telronex40eu writer = new telronex40eu();
        BuildShipRequest(writer, index);
        ab(writer.a());
        m(index);
      }
    }

    /// <summary>
    /// Single-package variant of h: an index outside 0..count-1 throws 432 before any validation or
    /// request building.
    /// </summary>
    public void e(int index)
    {
      if (index < 0 || index >= agc.a())
      {
        throw new telronex40eh(432, "No packages exists for the specified index.");
      }
      telronex40eu writer = new telronex40eu();
      ValidateShipment();
      BuildShipRequest(writer, index);
      ab(writer.a());
      m(index);
    }

    /// <summary>
    /// Each request carries the whole shipment (parties, payment, customs, commodities,
    /// PackageCount) but only the line item for index; the packaging type always comes from the
    /// first package.
    /// </summary>
    private void BuildShipRequest(telronex40eu writer, int index)
    {
      telronex40de firstPackage = (telronex40de)agc.d(0);
      writer.k("<?xml version=\"1.0\" encoding=\"UTF-8\" ?>\r\n");
      writer.k("<ProcessShipmentRequest xmlns=\"http://fedex.com/ws/ship/v9\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\">\r\n");
      n(writer);
      writer.k("<TransactionDetail>\r\n");
      // The transaction id is ar() when agu.e() is positive, otherwise the fixed text "test ship".
      writer.a("CustomerTransactionId", agu.e() > 0 ? ar() : "test ship");
      writer.k("</TransactionDetail>\r\n");
      writer.k("<Version>\r\n<ServiceId>ship</ServiceId>\r\n<Major>9</Major>\r\n<Intermediate>0</Intermediate>\r\n<Minor>0</Minor>\r\n</Version>\r\n");
      writer.k("<RequestedShipment>\r\n");
      this.a(writer, "ShipTimestamp");
      writer.a("DropoffType", w(u()));
      writer.a("ServiceType", GetServiceType(aq()));
      writer.a("PackagingType", GetPackagingType(firstPackage.n()));
      writer.k("<TotalWeight>\r\n");
      writer.a("Units", bm());
      writer.a("Value", be());
      writer.k("</TotalWeight>\r\n");
      if (f(@as(), "0.00") != 0 && f(@as(), "") != 0)
      {
        writer.k("<TotalInsuredValue>\r\n");
        writer.a("Currency", af());
        writer.a("Amount", @as());
        writer.k("\n</TotalInsuredValue>\r\n");
      }
      writer.k("<Shipper>\r\n");
      // The shipper tax id block appears only when a TIN type has been set.
      if (senderTinType.e() > 0)
      {
        writer.k("<Tins>\r\n");
        writer.a("TinType", p());
        writer.a("Number", f());
        writer.k("</Tins>\r\n");
      }
      this.a(writer, ahu);
      this.a(writer, ahv, "Address");
      writer.k("</Shipper>\r\n");
      writer.k("<Recipient>\r\n");
      this.a(writer, ahx);
      this.a(writer, ao, "Address");
      writer.k("</Recipient>\r\n");
      writer.k("<ShippingChargesPayment>\r\n");
      writer.a("PaymentType", ai(ahw.g()));
      i(writer);
      writer.k("</ShippingChargesPayment>\r\n");
      WriteShipmentSpecialServices(writer);
      WriteExpressFreightDetail(writer);
      writer.a("DeliveryInstructions", ap());
      WriteCustomsClearanceDetail(writer);
      if (au())
      {
        writer.a("BlockInsightVisibility", au() ? "1" : "0");
      }
      j(writer);
      writer.a("RateRequestTypes", aj(ae()));
      // A master tracking id is sent only for multi-package shipments once a0() is non-empty.
      if (agc.a() > 1 && bd(a0()) != 0)
      {
        writer.k("<MasterTrackingId>\r\n");
        writer.a("FormId", v());
        writer.a("TrackingNumber", a0());
        writer.k("</MasterTrackingId>\r\n");
      }
      writer.a("PackageCount", agc.a());
      WritePackageLineItem(writer, index);
      writer.k("</RequestedShipment>\r\n</ProcessShipmentRequest>");
    }

    /// <summary>
    /// Handles configuration by name. If property.b() is true the current value is returned;
    /// otherwise the value from property.c() (or h() for the Documents flag) is stored and
    /// telronex40i0.io is returned. Names not listed fall through to base.dv.
    /// </summary>
    protected internal override string dv(telronex40aa property)
    {
      if (property.a("LoadAndCount"))
      {
        if (property.b())
        {
          return ahf.a();
        }
        ahf.m(property.c());
      }
      else if (property.a("AdmissibilityPackageType"))
      {
        if (property.b())
        {
          return e();
        }
        this.a(property.c());
      }
      else if (property.a("RegulatoryControlType"))
      {
        if (property.b())
        {
          return l();
        }
        c(property.c());
      }
      else if (property.a("Documents"))
      {
        if (property.b())
        {
          return documentsOnly ? "True" : "False";
        }
        documentsOnly = property.h();
      }
      else if (property.a("CODType"))
      {
        if (property.b())
        {
          return j();
        }
        d(property.c());
      }
      else if (property.a("PackageCODAmount"))
      {
        // PackageCODAmount uses property.d() as the index into the package collection for both
        // reading and writing.
        if (property.b())
        {
          return ((telronex40de)agc.d(property.d())).z();
        }
        ((telronex40de)agc.d(property.d())).k(property.c());
      }
      else if (property.a("ExportCompliance"))
      {
        if (property.b())
        {
          return i();
        }
        f(property.c());
      }
      else if (property.a("B13AFiling"))
      {
        if (property.b())
        {
          return c();
        }
        e(property.c());
      }
      else if (property.a("PermitNumber"))
      {
        if (property.b())
        {
          return r();
        }
        this.b(property.c());
      }
      else if (property.a("CurrencyCode"))
      {
        if (property.b())
        {
          return af();
        }
        v(property.c());
      }
      else if (property.a("SenderTinType"))
      {
        if (property.b())
        {
          return p();
        }
        h(property.c());
      }
      else if (property.a("SenderTinNumber"))
      {
        if (property.b())
        {
          return f();
        }
        g(property.c());
      }
      else
      {
        return base.dv(property);
      }
      return telronex40i0.io;
    }

    /// <summary>
    /// Messages reach the event target only when the inherited t member is null and an event target
    /// exists; otherwise they are dropped here.
    /// </summary>
    public override void di(string message)
    {
      if (((telronex40i0)this).t == null && eventTarget != null)
      {
        eventTarget.d(message);
      }
    }
  }
}
