using System;
using System.Runtime.Serialization;
using System.Security.Permissions;
using nsoftware.core;

namespace nsoftware.InShip {
  /// <summary>
  /// What Fedextrack throws: a core error handed on as the public type.
  /// </summary>
  [Serializable]
  public class InShipFedextrackException : InShipException {
    public InShipFedextrackException() {
    }
    public InShipFedextrackException(String msg) : base(msg) {
    }
    public InShipFedextrackException(String msg, Exception e) : base(msg, e) {
    }
    protected InShipFedextrackException(SerializationInfo info, StreamingContext context) : base(info, context) {
    }

    [SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
    public override void GetObjectData(SerializationInfo info, StreamingContext context) {
      base.GetObjectData(info, context);
    }

    internal InShipFedextrackException(telronex40eh e) : base(e) {
    }
  }
}
