/*
 * Runs a shipment tracking query and keeps the parsed results so they can be read one shipment and
 * one package at a time. f(identifier) writes an access block with the credentials from arm, then
 * a track request whose identifier element depends on the identifier type. It passes the text to
 * t, collects one CandidateBookmark per Shipment and loads shipment 0. LoadShipment fills the
 * addresses, the weight unit, the shipment fields, the activity list awn for the first package and
 * the per-package arrays sized by LoadPackages. The package getters read those arrays at
 * packageIndex; a(index) moves that index and rebuilds awn, and setting ShipmentIndex reloads
 * everything for another shipment.
 */
using System;
using nsoftware.core.j2cs;

namespace nsoftware.core
{
internal class telronex40hg: telronex40c5
{
  
  

  /// <summary>
  /// Chooses the identifier element WriteIdentifier writes; b(int) keeps it in 0 to 16, and only 0
  /// to 3 produce an identifier element.
  /// </summary>
  private int identifierType;

  /// <summary>
  /// Count of Package elements in the current shipment, and the zero-based package that all package
  /// getters read.
  /// </summary>
  private int packageCount;
  private int packageIndex;



  /// <summary>
  /// Count of Shipment elements in the reply, and the zero-based shipment LoadShipment reads; the
  /// ShipmentIndex key sets the latter.
  /// </summary>
  private int shipmentCount;
  private int shipmentIndex;


  /// <summary>
  /// Activities of the current package, cleared and rebuilt by LoadActivities.
  /// </summary>
  protected internal telronex40j awn = new telronex40j();

  /// <summary>
  /// Per-package values with one slot per package, sized by LoadPackages and reset by cw().
  /// </summary>
  private telronex40jm packageStatus = new telronex40jm();
  private telronex40jm packageReferences = new telronex40jm();
  private telronex40jm packageRescheduledDate = new telronex40jm();
  private telronex40jm packageRescheduledTime = new telronex40jm();
  private telronex40jm packageReturnAddress1 = new telronex40jm();
  private telronex40jm packageReturnAddress2 = new telronex40jm();
  private telronex40jm packageReturnAddress3 = new telronex40jm();
  private telronex40jm packageReturnCity = new telronex40jm();
  private telronex40jm packageReturnCountryCode = new telronex40jm();
  private telronex40jm packageReturnState = new telronex40jm();
  private telronex40jm packageReturnZipCode = new telronex40jm();
  private telronex40jm packageSignedBy = new telronex40jm();
  private telronex40jm packageSignatureImage = new telronex40jm();
  private telronex40jm packageSignatureFile = new telronex40jm();
  private telronex40jm packagePODImage = new telronex40jm();
  private telronex40jm packagePODFile = new telronex40jm();
  private telronex40jm packageTrackingNumber = new telronex40jm();
  private telronex40jm packageWeight = new telronex40jm();
  /// <summary>
  /// CandidateBookmark of every shipment, filled by f and read by the ShipmentBookmark key at index
  /// config.d().
  /// </summary>
  private telronex40jm shipmentBookmarks = new telronex40jm();
  private telronex40be shipmentIdentificationNumber = new telronex40be();
  /// <summary>
  /// Text sent as RequestOption; cw() sets it to Activity and the RequestOption key can replace it.
  /// </summary>
  private telronex40be requestOption = new telronex40be();
  private telronex40be serviceDescription = new telronex40be();
  /// <summary>
  /// Shipment-level values, filled by LoadShipment for the current shipment or set by the callers
  /// below, and reset by cw().
  /// </summary>
  private telronex40be scheduledDeliveryDate = new telronex40be();
  private telronex40be scheduledDeliveryTime = new telronex40be();
  private telronex40be pickupDate = new telronex40be();
  private telronex40be pickupEndDate = new telronex40be();
  private telronex40be pickupBeginDate = new telronex40be();
  private telronex40be shipmentReference = new telronex40be();
  private telronex40be shipperNumber = new telronex40be();
  private telronex40be shipmentWeight = new telronex40be();

  /// <summary>
  /// Buffers reused by the signature (ak) and proof-of-delivery (al) methods; each call overwrites
  /// what the last one put there.
  /// </summary>
  internal telronex40be ak = new telronex40be();
  internal telronex40be al = new telronex40be();
  

  public telronex40hg(object parent, object context)
    : base(parent, context)
  {
    try
    {
      // Construction resets everything through cw(); a telronex40eh thrown there is swallowed, so
      // the object is still created.
      cw();
    }
    catch (telronex40eh
    ) {}
  }














  public telronex40j y()
  {
    return awn;
  }

  public int r()
  {
    return identifierType;
  }
  
  public string n()
  {
    return shipmentIdentificationNumber.a();
  }
  
  public int j()
  {
    return packageCount;
  }
  
  public int z()
  {
    return packageIndex;
  }



  /// <summary>
  /// Each package getter reads the slot at packageIndex, so a(index) must come first to read any
  /// package but the first.
  /// </summary>
  public string u()
  {
    return packageStatus.a(packageIndex);
  }

  public string e()
  {
    return packageReferences.a(packageIndex);
  }

  public string p()
  {
    return packageRescheduledDate.a(packageIndex);
  }

  public string ae()
  {
    return packageRescheduledTime.a(packageIndex);
  }

  public string d()
  {
    return packageReturnAddress1.a(packageIndex);
  }

  public string f()
  {
    return packageReturnAddress2.a(packageIndex);
  }

  public string t()
  {
    return packageReturnCity.a(packageIndex);
  }

  public string w()
  {
    return packageReturnCountryCode.a(packageIndex);
  }

  public string ag()
  {
    return packageReturnState.a(packageIndex);
  }

  public string aa()
  {
    return packageReturnZipCode.a(packageIndex);
  }

  public string af()
  {
    return packageSignedBy.a(packageIndex);
  }

  public string i()
  {
    return packageSignatureFile.a(packageIndex);
  }

  public string k()
  {
    return packagePODFile.a(packageIndex);
  }
  
  public string x()
  {
    return packageTrackingNumber.a(packageIndex);
  }

  public string ab()
  {
    return packageWeight.a(packageIndex);
  }

  public string ad()
  {
    return scheduledDeliveryDate.a();
  }

  public string ah()
  {
    return scheduledDeliveryTime.a();
  }

  public string ac()
  {
    return serviceDescription.a();
  }

  public string s()
  {
    return pickupDate.a();
  }

  public string l()
  {
    return pickupEndDate.a();
  }

  public string m()
  {
    return pickupBeginDate.a();
  }

  public string h()
  {
    return shipmentReference.a();
  }

  public string q()
  {
    return shipperNumber.a();
  }

  public string v()
  {
    return shipmentWeight.a();
  }
  
  


  public byte[] g()
  {
    // g() and o() return the stored image of the current package as the result of ak.c() or
    // al.c().
    ak.m(packageSignatureImage.a(packageIndex));
    return ak.c();
  }

  public byte[] o()
  {
    al.m(packagePODImage.a(packageIndex));
    return al.c();
  }

  public void e(string fileName)
  {
    // Writes the signature image of the current package through d(fileName, ak), then records the
    // name so i() returns it; if d throws, no name is recorded. g(string) does the same for the
    // POD image with al and k().
    ak.m(packageSignatureImage.a(packageIndex));
    ak.f();
    d(fileName, ak);
    packageSignatureFile.a(packageIndex, fileName);
  }

  public void g(string fileName)
  {
    al.m(packagePODImage.a(packageIndex));
    al.f();
    d(fileName, al);
    packagePODFile.a(packageIndex, fileName);
  }

  public void b(int type)
  {
    // Accepts 0 to 16; 17, for example, throws telronex40eh with code 528 and leaves the type
    // unchanged.
    if(!(type < 0?false:type < 17))
    {
      throw new telronex40eh(528, "Identifier Type is invalid.");
    }

    identifierType = type;
  }



  public void a(int index)
  {
    // Moves to another package of the current shipment and rebuilds awn for it; a(2) loads the
    // activities of the third Package element. The per-package arrays are already filled, so
    // nothing else is reloaded.
    packageIndex = index;
    
    telronex40be shipmentPath = new telronex40be();
    shipmentPath.k("/TrackResponse/Shipment[");
    // Element positions are one-based, so shipmentIndex 0 selects Shipment[1].
    shipmentPath.f(shipmentIndex + 1);
    shipmentPath.k("]/");
    LoadActivities(shipmentPath);
  }

  public void b(string endDate)
  {
    pickupEndDate.m(endDate);
  }

  public void c(string beginDate)
  {
    pickupBeginDate.m(beginDate);
  }
  
  public void d(string number)
  {
    shipperNumber.m(number);
  }

  private void LoadShipperAddress()
  {
    // Copies address lines, city, state, postal and country codes of the current shipment's
    // shipper into arp; LoadShipToAddress does the same for the ship-to address into aro.
    arp.d(this.GetShipmentValue("/Shipper/Address/AddressLine1"));
    arp.f(this.GetShipmentValue("/Shipper/Address/AddressLine2"));
    arp.b(this.GetShipmentValue("/Shipper/Address/City"));
    arp.c(this.GetShipmentValue("/Shipper/Address/StateProvinceCode"));
    arp.e(this.GetShipmentValue("/Shipper/Address/PostalCode"));
    arp.a(this.GetShipmentValue("/Shipper/Address/CountryCode"));
  }
  
  private void LoadShipToAddress()
  {
    aro.d(this.GetShipmentValue("/ShipTo/Address/AddressLine1"));
    aro.f(this.GetShipmentValue("/ShipTo/Address/AddressLine2"));
    aro.b(this.GetShipmentValue("/ShipTo/Address/City"));
    aro.c(this.GetShipmentValue("/ShipTo/Address/StateProvinceCode"));
    aro.e(this.GetShipmentValue("/ShipTo/Address/PostalCode"));
    aro.a(this.GetShipmentValue("/ShipTo/Address/CountryCode"));
  }

  
  
  /// <summary>
  /// Looks path up under the current shipment; path starts with "/", so the prefix stops at the
  /// closing bracket.
  /// </summary>
  private string GetShipmentValue(string path)
  {
    telronex40be shipmentPath = new telronex40be();
    shipmentPath.k("/TrackResponse/Shipment[");
    shipmentPath.f(shipmentIndex + 1);
    shipmentPath.k("]");
    return this.b(shipmentPath.a(), path);
  }
  
    private string GetPackageValue(string path, int package)
    {
      telronex40be shipmentPath = new telronex40be();
      shipmentPath.k("/TrackResponse/Shipment[");
      shipmentPath.f(shipmentIndex + 1);
      shipmentPath.k("]/");
      
      // The package number is passed one-based to c, and the result is turned back to zero-based
      // with -1 before the lookup.
      return a(shipmentPath.a(), c(shipmentPath.a(), "Package", package + 1) - 1, path);
    }
    
    private string GetReferenceValue(string path, int reference, int package)
    {
      telronex40be shipmentPath = new telronex40be();
      shipmentPath.k("/TrackResponse/Shipment[");
      shipmentPath.f(shipmentIndex + 1);
      shipmentPath.k("]/");
      // Finds the package position, gives ap the shipment prefix and then the "[position]"
      // selector, and asks q for the one-based reference number; the result is made zero-based
      // again for the lookup.
      int  packagePosition = c(shipmentPath.a(), "Package", package + 1);
      ap.o(shipmentPath.a());
      telronex40be packageSelector = new telronex40be();
      packageSelector.m("[");
      packageSelector.f(packagePosition);
      packageSelector.k("]");
      ap.o(packageSelector.a());

      return a(shipmentPath.a(), packagePosition - 1, q(packagePosition, "ReferenceNumber", reference + 1) - 1, path);
    }
    
    private string GetActivityValue(string path, int activity, int package)
    {
      telronex40be shipmentPath = new telronex40be();
      shipmentPath.k("/TrackResponse/Shipment[");
      shipmentPath.f(shipmentIndex + 1);
      shipmentPath.k("]/");
      // Same steps as GetReferenceValue, with q counting Activity elements of that package.
      int  packagePosition = c(shipmentPath.a(), "Package", package + 1);
      ap.o(shipmentPath.a());
      telronex40be packageSelector = new telronex40be();
      packageSelector.m("[");
      packageSelector.f(packagePosition);
      packageSelector.k("]");
      ap.o(packageSelector.a());

      return a(shipmentPath.a(), packagePosition - 1, q(packagePosition, "Activity", activity + 1) - 1, path);
    }

    private void LoadPackages(telronex40be shipmentPath)
    {
        // Every per-package array is sized to the count before the loop fills it slot by slot.
        packageCount = c(shipmentPath.a(), "Package");
        packageStatus.b(packageCount);
        packageReferences.b(packageCount);
        packageRescheduledDate.b(packageCount);
        packageRescheduledTime.b(packageCount);
        packageReturnAddress1.b(packageCount);
        packageReturnAddress2.b(packageCount);
        packageReturnAddress3.b(packageCount);
        packageReturnCity.b(packageCount);
        packageReturnCountryCode.b(packageCount);
        packageReturnState.b(packageCount);
        packageReturnZipCode.b(packageCount);
        packageSignedBy.b(packageCount);
        packageSignatureImage.b(packageCount);
        packageSignatureFile.b(packageCount);
        packagePODImage.b(packageCount);
        packagePODFile.b(packageCount);
        packageTrackingNumber.b(packageCount);
        packageWeight.b(packageCount);
      
        int package = 0;
        while (package < packageCount)
        {
          // When bd of the description is 0, codes 01, 02 and 03 map to fixed status sentences;
          // otherwise the description itself is stored. With no description and any other code, no
          // status is set.
          if (bd(GetPackageValue("/Message/Description", package)) == 0)
          {
            if (f(GetPackageValue("/Message/Code", package), "01") == 0)
            {
              packageStatus.a(package, "On Time: Your package is in the UPS system and is On-Time with a scheduled delivery date.");
            }
            else if (f(GetPackageValue("/Message/Code", package), "02") == 0)
            {
              packageStatus.a(package, "Rescheduled: Your package is in the UPS system and has a rescheduled delivery date.");
            }
            else if (f(GetPackageValue("/Message/Code", package), "03") == 0)
            {
              packageStatus.a(package, "Returned: Your package has been returned to shipper.");
            }
          }
          else
          {
            packageStatus.a(package, GetPackageValue("/Message/Description", package));
          }

          // Dates and times go through w and v, the same converters used for shipment dates and
          // activity times.
          packageRescheduledDate.a(package, w(GetPackageValue("/RescheduledDeliveryDate", package)));
          packageRescheduledTime.a(package, v(GetPackageValue("/RescheduledDeliveryTime", package)));
          packageReturnAddress1.a(package, GetPackageValue("/ReturnTo/Address/AddressLine1", package));
          packageReturnAddress2.a(package, GetPackageValue("/ReturnTo/Address/AddressLine2", package));
          packageReturnAddress3.a(package, GetPackageValue("/ReturnTo/Address/AddressLine3", package));
          packageReturnCity.a(package, GetPackageValue("/ReturnTo/Address/City", package));
          packageReturnCountryCode.a(package, GetPackageValue("/ReturnTo/Address/CountryCode", package));
          packageReturnState.a(package, GetPackageValue("/ReturnTo/Address/StateProvinceCode", package));
          packageReturnZipCode.a(package, GetPackageValue("/ReturnTo/Address/PostalCode", package));
          // Signed-by name, signature image and POD letter all come from activity 0 of each
          // package, which is its first Activity element.
          packageSignedBy.a(package, GetActivityValue("/ActivityLocation/SignedForByName", 0, package));
          packageSignatureImage.a(package, GetActivityValue("/ActivityLocation/SignatureImage/GraphicImage", 0, package));
          packagePODImage.a(package, GetActivityValue("/ActivityLocation/PODLetter/HTMLImage", 0, package));
          packageTrackingNumber.a(package, GetPackageValue("/TrackingNumber", package));
          packageWeight.a(package, GetPackageValue("/PackageWeight/Weight", package));
          


          telronex40be packagePath = new telronex40be();
          packagePath.m(shipmentPath.a());
          packagePath.k("Package[");
          packagePath.f(package + 1);
          packagePath.k("]");
          // References are joined with ", " between entries and none after the last, so values A,
          // B and C give "A, B, C".
          int referenceCount = c(packagePath.a(), "ReferenceNumber");
          telronex40be references = new telronex40be();
          
          for (int reference = 0; reference < referenceCount; reference++)
          {
            references.k(GetReferenceValue("/Value", reference, package));
            if (reference < referenceCount - 1)
            {
              references.k(", ");
            }
          }
          
          packageReferences.a(package, references.a());
          package++;
        }
    }
    
    /// <summary>
    /// Rebuilds awn for package z() of the current shipment. It clears the list, takes that
    /// package's activity count and, for each activity, builds a telronex40d5 with date (through
    /// w), time (through v), location and status descriptions and address parts.
    /// </summary>
    private void LoadActivities(telronex40be shipmentPath)
    {
      int packagePosition = 0;
      int activityIndex = 0;
      int packageOffset = 0;
      // c gives the one-based position of package z(); nextPackage - 1 is that same position,
      // which b uses to count its Activity elements.
      int nextPackage = c(shipmentPath.a(), "Package", z() + 1) + 1;
      int activityCount = b(shipmentPath.a(), "Activity", nextPackage - 1);
      awn.Clear();
      for (int index = 0; index < activityCount; index++)
      {
        packagePosition = c(shipmentPath.a(), "Package", z() + 1);
        packageOffset = packagePosition - 1;
        ap.o(shipmentPath.a());
        telronex40be packageSelector = new telronex40be();
        packageSelector.m("[");
        packageSelector.f(packagePosition);
        packageSelector.k("]");
        ap.o(packageSelector.a());
        // The activity number goes one-based to q, and the result is made zero-based for the
        // lookups below.
        activityIndex = q(packagePosition, "Activity", index + 1) - 1;

        telronex40d5 activity = new telronex40d5();
        activity.m(w(a(shipmentPath.a(), packageOffset, activityIndex, "/Date")));
        activity.i(v(a(shipmentPath.a(), packageOffset, activityIndex, "/Time")));
        activity.e(a(shipmentPath.a(), packageOffset, activityIndex, "/ActivityLocation/Description"));
        activity.b(a(shipmentPath.a(), packageOffset, activityIndex, "/Status/StatusType/Description"));
        
        activity.c(a(shipmentPath.a(), packageOffset, activityIndex, "/ActivityLocation/Address/AddressLine1"));
        activity.f(a(shipmentPath.a(), packageOffset, activityIndex, "/ActivityLocation/Address/AddressLine2"));
        activity.a(a(shipmentPath.a(), packageOffset, activityIndex, "/ActivityLocation/Address/City"));
        activity.h(a(shipmentPath.a(), packageOffset, activityIndex, "/ActivityLocation/Address/StateProvinceCode"));
        activity.l(a(shipmentPath.a(), packageOffset, activityIndex, "/ActivityLocation/Address/CountryCode"));
        activity.k(a(shipmentPath.a(), packageOffset, activityIndex, "/ActivityLocation/Address/PostalCode"));
        awn.Add(activity);
      }
    }

  public override void cw()
  {
    // base.cw() runs first, then every field here is reset; the request option is set to Activity
    // rather than emptied.
    base.cw();
    identifierType = 0;
    shipmentIdentificationNumber.g();
    requestOption.m("Activity");
    
    // Counts and indexes all go back to 0, so getters read the first slot until a new query runs.
    shipmentIndex = shipmentCount = packageIndex = packageCount = 0;
    packageStatus.a();
    packageReferences.a();
    packageRescheduledDate.a();
    packageRescheduledTime.a();
    packageReturnAddress1.a();
    packageReturnAddress2.a();
    packageReturnAddress3.a();
    packageReturnCity.a();
    packageReturnCountryCode.a();
    packageReturnState.a();
    packageReturnZipCode.a();
    packageSignedBy.a();
    packageSignatureImage.a();
    packageSignatureFile.a();
    packagePODImage.a();
    packagePODFile.a();
    packageTrackingNumber.a();
    packageWeight.a();
    
    serviceDescription.g();
    scheduledDeliveryDate.g();
    scheduledDeliveryTime.g();
    pickupDate.g();
    pickupEndDate.g();
    pickupBeginDate.g();
    shipmentBookmarks.a();
    shipmentReference.g();
    shipperNumber.g();
    awn.Clear();
    shipmentWeight.g();

  }
  

  public void f(string identifier)
  {
    telronex40eu request = new telronex40eu();
    
    // The text holds two XML documents one after another: an AccessRequest with the license
    // number, user id and password from arm, then the TrackRequest.
    request.k("<?xml version=\"1.0\"?>\r\n<AccessRequest xml:lang=\"en-US\">\r\n");
    request.a("AccessLicenseNumber", arm.e());
    request.a("UserId", arm.b());
    request.a("Password", arm.f());
    request.k("</AccessRequest>\r\n");

    request.k("<?xml version=\"1.0\"?>\r\n<TrackRequest xml:lang=\"en-US\">\r\n<Request>\r\n");
    request.k("<TransactionReference>\r\n<CustomerContext>Track</CustomerContext>\r\n");
    request.k("<XpciVersion>1.0001</XpciVersion>\r\n</TransactionReference>\r\n");
    request.k("<RequestAction>Track</RequestAction>\r\n<RequestOption>");
    request.k(requestOption.a());
    request.k("</RequestOption>\r\n");
    request.k("</Request>\r\n");
    WriteIdentifier(request, identifier);
    // IncludeFreight 02 always comes after the identifier and the filters.
    request.k("<IncludeFreight>02</IncludeFreight>\r\n</TrackRequest>");
    
    // After t returns, s gets the response path, and then the Shipment count sizes
    // shipmentBookmarks.
    t(request.a());

    s("/TrackResponse/Response/");
    shipmentCount = c("/TrackResponse/", "Shipment");
    shipmentBookmarks.b(shipmentCount);
    
    for (int shipment = 0; shipment < shipmentCount; shipment++ )
    {
      // Each bookmark is read from the Shipment that c finds for the one-based number, made
      // zero-based for a.
      shipmentBookmarks.a(shipment, a("/TrackResponse/", c("/TrackResponse/", "Shipment", shipment + 1) - 1, "/CandidateBookmark"));
    }
    
    // A new query always starts at the first shipment.
    shipmentIndex = 0;
    
    this.LoadShipment();
  }
  
  /// <summary>
  /// Reloads every shipment-level and package-level value for shipmentIndex; f calls it, and so
  /// does a set of the ShipmentIndex key.
  /// </summary>
  private void LoadShipment()
  {
    telronex40be shipmentPath = new telronex40be();
    shipmentPath.k("/TrackResponse/Shipment[");
    shipmentPath.f(shipmentIndex + 1);
    shipmentPath.k("]/");
    
    shipperNumber.m(this.GetShipmentValue("/Shipper/ShipperNumber"));

    LoadShipperAddress();
    LoadShipToAddress();
    
    ars.m(this.GetShipmentValue("/ShipmentWeight/UnitOfMeasurement/Code"));

    // If bd of the unit from bm() is 0, the first package's weight unit is used instead.
    if (bd(bm()) == 0)
    {
      ars.m(GetPackageValue("/PackageWeight/UnitOfMeasurement/Code", 0));
    }

    // Activities load before packages, for the shipment's first package.
    packageIndex = 0;
    LoadActivities(shipmentPath);
    // LoadPackages resizes and refills the per-package arrays, so the package getters read the new
    // shipment's values.
    LoadPackages(shipmentPath);
    serviceDescription.m(this.GetShipmentValue("/Service/Description"));
    pickupDate.m(w(this.GetShipmentValue("/PickupDate")));
    scheduledDeliveryDate.m(w(this.GetShipmentValue("/ScheduledDeliveryDate")));
    scheduledDeliveryTime.m(v(this.GetShipmentValue("/ScheduledDeliveryTime")));
    shipmentWeight.m(this.GetShipmentValue("/ShipmentWeight/Weight"));
    shipmentIdentificationNumber.m(this.GetShipmentValue("/ShipmentIdentificationNumber"));
    shipmentReference.m(this.GetShipmentValue("/ReferenceNumber/Value"));
  }
  
  private void WriteIdentifier(telronex40eu request, string identifier)
  {


    // Type 0 sends the identifier as TrackingNumber, 1 as ShipmentIdentificationNumber, 2 as Value
    // inside ReferenceNumber, and 3 as CandidateBookmark; types 4 to 16 send no identifier
    // element.
    if (r() == 0)
    {
      request.a("TrackingNumber", identifier, true);
    }
    if (r() == 1)
    {
      request.a("ShipmentIdentificationNumber", identifier, true);
    }
    if (r() == 2)
    {
      request.k("<ReferenceNumber>\r\n");
      request.a("Value", identifier, true);
      request.k("</ReferenceNumber>\r\n");
    }
    if (r() == 3)
    {
      request.a("CandidateBookmark", identifier, true);
    }
    // A pickup date range is included when bd of the begin date is above 0; the end date goes with
    // it without a check of its own.
    if (bd(m()) > 0)
    {
      request.k("<PickupDateRange>\r\n");
      request.a("BeginDate", m(), true);
      request.a("EndDate", l(), true);
      request.k("</PickupDateRange>\r\n");
    }
    // The shipper number filter is added whenever bd of it is not 0.
    if (bd(q()) != 0)
    {
      request.a("ShipperNumber", q(), true);
    }
    // The destination filter is sent only when the ship-to postal code read back by aro.d() is
    // non-empty.
    if (bd(aro.d()) > 0)
    {
      request.a("DestinationPostalCode", aro.d(), true);
      request.a("DestinationCountryCode", aro.e(), true);
    }
  }

  protected internal override string dv(telronex40aa config)
  {
    // Package keys read the slot at packageIndex; read-only keys ignore a set and return
    // telronex40i0.io.
    if (config.a("PackageReturnAddress1"))
    {
      if (config.b())
      {
        return d();
      }
    }
    else if (config.a("PackageReturnAddress2"))
    {
      if (config.b())
      {
        return f();
      }
    }
    else if (config.a("PackageReturnCity"))
    {
      if (config.b())
      {
        return t();
      }
    }
    else if (config.a("PackageReturnState"))
    {
      if (config.b())
      {
        return ag();
      }
    }
    else if (config.a("PackageReturnCountryCode"))
    {
      if (config.b())
      {
        return w();
      }
    }
    else if (config.a("PackageReturnZipCode"))
    {
      if (config.b())
      {
        return aa();
      }
    }
    else if (config.a("PackageRescheduledDeliveryDate"))
    {
      if (config.b())
      {
        return p();
      }
    }
    else if (config.a("PackageRescheduledDeliveryTime"))
    {
      if (config.b())
      {
        return ae();
      }
    }
    else if (config.a("PackageSignature"))
    {
      if (config.b())
      {
        // PackageSignature and PackagePOD return the stored image text as read from the reply, not
        // the bytes from g() or o().
        return packageSignatureImage.a(packageIndex);
      }
    }
    else if (config.a("PackagePOD"))
    {
      if (config.b())
      {
        return packagePODImage.a(packageIndex);
      }
    }
    else if (config.a("PackagePODFile"))
    {
      if (config.b())
      {
        return k();
      }
      
      // Setting PackagePODFile or PackageSignatureFile writes the image to the given file at once.
      g(config.c());
    }
    else if (config.a("PackageSignatureFile"))
    {
      if (config.b())
      {
        return i();
      }
      
      e(config.c());
    }
    else if (config.a("WeightUnit"))
    {
      if (config.b())
      {
        return bm();
      }
    }
    else if (config.a("ShipmentCount"))
    {
      if (config.b())
      {
        // Counts and indexes are returned as decimal strings.
        return "" + shipmentCount;
      }
    }
    else if (config.a("ShipmentIndex"))
    {
      if (config.b())
      {
        return "" + shipmentIndex;
      }
      
      // The new index takes effect at once: LoadShipment reloads addresses, activities and
      // packages, and packageIndex goes back to 0.
      shipmentIndex = config.g();
      this.LoadShipment();
    }
    else if (config.a("ShipmentBookmark"))
    {
      if (config.b())
      {
        return shipmentBookmarks.a(config.d());
      }
    }
    else if (config.a("RequestOption"))
    {
      if (config.b())
      {
        return requestOption.a();
      }
      
      // The new option is used by the next call to f.
      requestOption.m(config.f());
    }
    else
    {
      return base.dv(config);
    }

    return telronex40i0.io;
  }
}
}
