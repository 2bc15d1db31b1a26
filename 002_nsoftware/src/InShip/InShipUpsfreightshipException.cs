using System;

using nsoftware.core;

namespace nsoftware.InShip {
[Serializable]
public class InShipUpsfreightshipException : InShipException {

  /// <summary>
  /// Wraps an internal core error so callers only ever catch this public type.
  /// </summary>
  internal InShipUpsfreightshipException(telronex40eh e) : base (e) {
  }
}
}
