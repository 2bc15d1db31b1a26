using System;
using nsoftware.core;

namespace nsoftware.InShip {
  /// <summary>
  /// What Fedextrack throws: a core error handed on as the public type.
  /// </summary>
  [Serializable]
  public class InShipFedextrackException : InShipException {

    internal InShipFedextrackException(telronex40eh e) : base(e) {
    }
  }
}
