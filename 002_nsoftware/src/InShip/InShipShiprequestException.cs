using System;

using nsoftware.core;

namespace nsoftware.InShip {
[Serializable]
public class InShipShiprequestException : InShipException {

  /// <summary>
  /// Wraps an internal core error so callers only ever catch this public type.
  /// </summary>
  internal InShipShiprequestException(telronex40eh e) : base (e) {
  }
}
}
