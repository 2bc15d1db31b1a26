/*
 * Validates a postal address against a remote address-validation service and turns the reply into
 * a list of match records. e() builds an access block plus a validation request, sends it with
 * t(), checks the response with s(), copies the matching response elements into matchesXml, then
 * calls cv() to fill matches. Every field accessor first re-parses matchesXml through LoadResponse
 * and then picks an element path. The path depends on whether bd(address.g()) is positive
 * (street-level XAV request) or not (AV request with city, state and postal code only). cw()
 * resets the request type, address and stored XML before the base reset.
 */
namespace nsoftware.core {
internal class telronex40ih: telronex40c5 {
  private int requestType;
  internal telronex40cq owner;
  /// <summary>
  /// Maps the RequestType setting to the value sent as RequestOption: 1 gives "2", 2 gives "3", and
  /// anything else, including the reset value 0, gives "1".
  /// </summary>
  private static string GetRequestOption(int type) {
    switch(type) {
      case 1: return "2";
      case 2: return "3";
      default: return "1";
    }
  }
  /// <summary>
  /// Holds the "&lt;ListOfMatches&gt;…&lt;/ListOfMatches&gt;" text that LoadResponse re-parses
  /// before each accessor call.
  /// </summary>
  private telronex40be matchesXml = new telronex40be();
  private telronex40at address = new telronex40at();
  private nsoftware.core.j2cs.telronex40j matches = new nsoftware.core.j2cs.telronex40j();
  private telronex40k parser = new telronex40k(null, new object());
  /// <summary>
  /// owner is set only when the parent is a telronex40cq; otherwise it stays null. Errors from the
  /// initial reset are swallowed so construction always completes.
  /// </summary>
  public telronex40ih(object parent, object state): base(parent, state) {
    if (parent is telronex40cq) owner = (telronex40cq)parent;
    try {
      cw();
    }
    catch (telronex40eh) {
    }
  }
  public nsoftware.core.j2cs.telronex40j b() {
    return matches;
  }
  public int g() {
    return requestType;
  }
  public telronex40at c() {
    return address;
  }
  public virtual void a(telronex40at value) {
    address = value;
  }
  public string f() {
    return matchesXml.a();
  }
  /// <summary>
  /// Stores the match XML and rebuilds matches from it only when value is non-null and bd(value) is
  /// positive.
  /// </summary>
  public void b(string value) {
    matchesXml.m(value);
    if (!(value == null || bd(value) <= 0)) {
      cv();
    }
  }
  /// <summary>
  /// In street mode this counts AddressKeyFormat elements. Otherwise it counts those elements only
  /// when both list checks are nonzero, and counts direct Candidate children of the parsed root
  /// when either is zero.
  /// </summary>
  public int d() {
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
    }
    bool isCityStateRequest = bd(address.g()) <= 0;
    if (!isCityStateRequest) {
      return c("/AddressValidationResponse", "AddressKeyFormat");
    }
    else {
      bool isListResponse = f(parser.ae(), "/TransitFromList") != 0 && f(parser.ae(), "/TransitToList") != 0;
      if (!isListResponse) {
        return CountCandidates("Candidate");
      }
      else {
        return c("/AddressValidationResponse", "AddressValidationResult");
      }
    }
  }
  /// <summary>
  /// Gives "N/A" unless both list checks are nonzero, and "Valid Street Address" when ap.h reports
  /// the indicator, before it falls back to the Quality value.
  /// </summary>
  public string f(int index) {
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
    }
    bool isListResponse = f(parser.ae(), "/TransitFromList") != 0 && f(parser.ae(), "/TransitToList") != 0;
    if (!isListResponse) return "N/A";
    if (ap.h("ValidAddressIndicator/")) return "Valid Street Address";
    return GetMatchValue("/Quality", index);
  }
  public string i(int index) {
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
    }
    return GetMatchValue("/ConsigneeName", index);
  }
  public string g(int index) {
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
    }
    return GetMatchValue("/AddressLine", index);
  }
  public string k(int index) {
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
    }
    // index + 1 turns the zero-based match index into the one-based occurrence passed to c. Both
    // results are then reduced by one for the zero-based a(...) lookup.
    int keyFormat = c("/AddressValidationResponse/", "AddressKeyFormat", index + 1);
    int addressLine = q(keyFormat, "AddressLine", 2);
    return this.a("/AddressValidationResponse/", keyFormat - 1, addressLine - 1, "");
  }
  public string e(int index) {
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
    }
    return GetMatchValue("/AddressClassification/Description", index);
  }
  /// <summary>
  /// The same three-way choice as in d(int), b(int) and j(int): the street-mode field first, then
  /// the artifact-format field when either list check is zero, else the AV Address field.
  /// </summary>
  public string h(int index) {
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
    }
    if (bd(address.g()) > 0) {
      return GetMatchValue("/PoliticalDivision2", index);
    }
    if (!(f(parser.ae(), "/TransitFromList") != 0 && f(parser.ae(), "/TransitToList") != 0)) {
      return GetArtifactValue("/AddressArtifactFormat/PoliticalDivision2", index);
    }
    return GetMatchValue("/Address/City", index);
  }
  public string d(int index) {
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
    }
    if (bd(address.g()) > 0) {
      return GetMatchValue("/PoliticalDivision1", index);
    }
    if (!(f(parser.ae(), "/TransitFromList") != 0 && f(parser.ae(), "/TransitToList") != 0)) {
      return GetArtifactValue("/AddressArtifactFormat/PoliticalDivision1", index);
    }
    return GetMatchValue("/Address/StateProvinceCode", index);
  }
  public string b(int index) {
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
    }
    if (bd(address.g()) > 0) {
      return GetMatchValue("/PostcodePrimaryLow", index);
    }
    if (!(f(parser.ae(), "/TransitFromList") != 0 && f(parser.ae(), "/TransitToList") != 0)) {
      return GetArtifactValue("/AddressArtifactFormat/PostcodePrimaryLow", index);
    }
    return GetMatchValue("/PostalCodeLowEnd", index);
  }
  /// <summary>
  /// In artifact mode the high end comes from PostcodePrimaryHigh, while street mode reads
  /// PostcodeExtendedLow.
  /// </summary>
  public string j(int index) {
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
    }
    if (bd(address.g()) > 0) {
      return GetMatchValue("/PostcodeExtendedLow", index);
    }
    if (!(f(parser.ae(), "/TransitFromList") != 0 && f(parser.ae(), "/TransitToList") != 0)) {
      return GetArtifactValue("/AddressArtifactFormat/PostcodePrimaryHigh", index);
    }
    return GetMatchValue("/PostalCodeHighEnd", index);
  }
  public string c(int index) {
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
    }
    return GetMatchValue("/CountryCode", index);
  }
  /// <summary>
  /// Rebuilds matches from scratch. A count of zero throws error 593 before any record is added, so
  /// a failed run leaves matches empty.
  /// </summary>
  public override void cv() {
    matches.Clear();
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
    }
    int count = d();
    if (count == 0) throw new telronex40eh(593, "Address Not Validated. The Address Matching System was not able to match this address from any other one in the database.");
    for (int index = 0; index < count; index++) {
      telronex40aq match = new telronex40aq();
      telronex40be postalCode = new telronex40be();
      telronex40be aggregate = new telronex40be();
      match.h(f(index));
      match.f(e(index));
      match.e(i(index));
      match.b(g(index));
      match.d(k(index));
      match.a(h(index));
      match.g(d(index));
      postalCode.m(b(index));
      // The two postal code parts are joined with " - " in AV mode and "-" in street mode, so low
      // "10001" and high "10005" give "10001 - 10005" in AV mode.
      if (bd(address.g()) == 0) {
        postalCode.k(" - ");
      }
      else {
        postalCode.k("-");
      }
      postalCode.k(j(index));
      match.c(postalCode.a());
      match.k(c(index));
      // Wraps each match's raw XML in numbered tags. For index 0 this gives
      // "<Match#0>…</Match#0>".
      aggregate.m("<Match#");
      aggregate.f(index);
      aggregate.k(">");
      if (bd(address.g()) == 0) {
        this.a("/AddressValidationResponse/", aggregate, c("/AddressValidationResponse/", "AddressValidationResult", index + 1));
      }
      else {
        this.a("/AddressValidationResponse/", aggregate, c("/AddressValidationResponse/", "AddressKeyFormat", index + 1));
      }
      aggregate.k("</Match#");
      aggregate.f(index);
      aggregate.k(">");
      match.j(aggregate.a());
      matches.Add(match);
    }
  }
  /// <summary>
  /// requestType returns to 0, which GetRequestOption maps to "1".
  /// </summary>
  public override void cw() {
    requestType = 0;
    address.a();
    matchesXml.g();
    base.cw();
  }
  /// <summary>
  /// The order matters: the endpoint is switched before sending, and BuildMatchList must fill
  /// matchesXml before cv(), because cv reads the matches back through LoadResponse.
  /// </summary>
  public void e() {
    telronex40eu request = new telronex40eu();
    // Street mode swaps either of the two known AV endpoints for its XAV counterpart. Any other
    // endpoint is left as configured.
    if (bd(address.g()) > 0) {
      if (f(arm.a(), "https://wwwcie.ups.com/ups.app/xml/AV") == 0) {
        arm.c("https://wwwcie.ups.com/ups.app/xml/XAV");
      }
      else if (f(arm.a(), "https://onlinetools.ups.com/ups.app/xml/AV") == 0) {
        arm.c("https://onlinetools.ups.com/ups.app/xml/XAV");
      }
    }
    request.k("<?xml version=\"1.0\"?>\r\n<AccessRequest xml:lang=\"en-US\">\r\n");
    request.a("AccessLicenseNumber", arm.e());
    request.a("UserId", arm.b());
    request.a("Password", arm.f());
    request.k("</AccessRequest>\r\n");
    request.k("<?xml version=\"1.0\"?>\r\n<AddressValidationRequest xml:lang=\"en-US\">\r\n");
    if (bd(address.g()) == 0) {
      request.k("<Request>\r\n<RequestAction>AV</RequestAction>\r\n</Request>\r\n");
      request.k("<Address>\r\n");
      request.a("City", address.c());
      request.a("StateProvinceCode", address.j());
      request.a("PostalCode", address.d());
      request.k("</Address>\r\n</AddressValidationRequest>");
    }
    else {
      request.k("<Request>\r\n<RequestAction>XAV</RequestAction>\r\n");
      request.a("RequestOption", GetRequestOption(g()));
      request.k("</Request>\r\n");
      // Street mode asks for at most 50 candidates and sends both address lines.
      request.k("<MaximumListSize>50</MaximumListSize>\r\n");
      request.k("<AddressKeyFormat>\r\n");
      request.a("AddressLine", address.g());
      request.a("AddressLine", address.h());
      request.a("PoliticalDivision2", address.c());
      request.a("PoliticalDivision1", address.j());
      request.a("PostalCodePrimaryLow", address.d());
      request.a("CountryCode", address.e());
      request.k("</AddressKeyFormat>\r\n</AddressValidationRequest>");
    }
    t(request.a());
    s("/AddressValidationResponse/Response/");
    if (bd(address.g()) == 0) {
      BuildMatchList("/AddressValidationResponse", "AddressValidationResult");
    }
    else {
      BuildMatchList("/AddressValidationResponse", "AddressKeyFormat");
    }
    cv();
  }
  /// <summary>
  /// Resets the parser on every call. A non-empty matchesXml is re-parsed and the cursor is set to
  /// the root, so each accessor starts from the same position.
  /// </summary>
  private void LoadResponse() {
    parser.ac();
    parser.f(true);
    parser.d(true);
    if (matchesXml.e() > 0) {
      parser.r(matchesXml.a());
      parser.o("/");
    }
  }
  /// <summary>
  /// Walks the current node's children by one-based position and returns to the parent after each
  /// step. Any parser error makes the count 0.
  /// </summary>
  private int CountCandidates(string elementName) {
    int found = 0;
    int childCount = 0;
    try {
      LoadResponse();
      childCount = parser.o();
      for (int child = 1; child <= childCount; child++) {
        string step = "[" + child + "]";
        parser.o(step);
        if (f(parser.r(), elementName) == 0) {
          found++;
        }
        parser.o("..");
      }
      return found;
    }
    catch(telronex40eh) {
      return 0;
    }
  }
  /// <summary>
  /// The "[%i]" prefix is filled with index by afn.a. A load failure gives an empty string instead
  /// of a lookup.
  /// </summary>
  private string GetArtifactValue(string path, int index) {
    try {
      LoadResponse();
    }
    catch (telronex40eh) {
      return "";
    }
    return afn.a(parser, "[%i]" + path, index);
  }
  /// <summary>
  /// The index picks the (index + 1)-th AddressValidationResult or AddressKeyFormat element. For
  /// index 2 that is the third occurrence, passed on as position 2 once the minus one is applied.
  /// </summary>
  private string GetMatchValue(string path, int index) {
    if (bd(address.g()) == 0) {
      return this.a("/AddressValidationResponse/", c("/AddressValidationResponse/", "AddressValidationResult", index + 1) - 1, path);
    }
    else {
      return this.a("/AddressValidationResponse/", c("/AddressValidationResponse/", "AddressKeyFormat", index + 1) - 1, path);
    }
  }
  /// <summary>
  /// Overwrites matchesXml and appends a copy of every direct child of parentPath whose name
  /// matches elementName. The match buffer is cleared before each child so copies do not
  /// accumulate.
  /// </summary>
  private void BuildMatchList(string parentPath, string elementName) {
    matchesXml.m("<ListOfMatches>");
    ap.o(parentPath);
    int childCount = ap.o();
    telronex40be match = new telronex40be();
    for (int child = 1; child <= childCount; child++) {
      match.m("");
      string step = "[" + child + "]";
      ap.o(step);
      if (f(ap.r(), elementName) == 0) {
        c("/AddressValidationResponse/" + step, match);
        matchesXml.k(match.a());
      }
      ap.o("..");
    }
    matchesXml.k("</ListOfMatches>");
  }
  /// <summary>
  /// RequestType can be read and written. The Match settings can only be read, at the index given
  /// by setting.d(). Writes to them fall through and return telronex40i0.io, and unknown names go
  /// to the base class.
  /// </summary>
  protected internal override string dv(telronex40aa setting) {
    if (setting.a("RequestType")) {
      if (setting.b()) {
        return "" + requestType;
      }
      requestType = setting.g();
    }
    else if (setting.a("MatchCompany")) {
      if (setting.b()) {
        return ((telronex40aq)matches.d(setting.d())).k();
      }
    }
    else if (setting.a("MatchAddress1")) {
      if (setting.b()) {
        return ((telronex40aq)matches.d(setting.d())).f();
      }
    }
    else if (setting.a("MatchAddress2")) {
      if (setting.b()) {
        return ((telronex40aq)matches.d(setting.d())).h();
      }
    }
    else if (setting.a("MatchResidentialStatus")) {
      if (setting.b()) {
        return ((telronex40aq)matches.d(setting.d())).e();
      }
    }
    else if (setting.a("MatchCountryCode")) {
      if (setting.b()) {
        return ((telronex40aq)matches.d(setting.d())).d();
      }
    }
    else if (setting.a("MatchAggregate")) {
      if (setting.b()) {
        return ((telronex40aq)matches.d(setting.d())).g();
      }
    }
    else {
      return base.dv(setting);
    }
    return telronex40i0.io;
  }
}

}
