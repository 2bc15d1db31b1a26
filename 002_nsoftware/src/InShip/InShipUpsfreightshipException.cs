using System;
using System.Security.Permissions;
using System.Runtime.Serialization;

using nsoftware.core;

namespace nsoftware.InShip {
/// <summary>
/// Serializable so the exception can cross app domain or remoting boundaries; the protected
/// constructor below rebuilds it from serialized data.
/// </summary>
[Serializable]
public class InShipUpsfreightshipException : InShipException {

  public InShipUpsfreightshipException() {
  }
  public InShipUpsfreightshipException(String msg) : base(msg) {
  }
  public InShipUpsfreightshipException(String msg, Exception e) : base(msg, e) {
  }
  protected InShipUpsfreightshipException(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) : base(info, context) {
  }

  /// <summary>
  /// Overridden only to carry the formatter permission demand; all state is written by the base
  /// class.
  /// </summary>
  [SecurityPermission( SecurityAction.Demand, SerializationFormatter=true)]
  public override void GetObjectData( SerializationInfo info, StreamingContext context ) {
    base.GetObjectData( info, context );
  }

  /// <summary>
  /// Wraps an internal core error so callers only ever catch this public type.
  /// </summary>
  internal InShipUpsfreightshipException(telronex40eh e) : base (e) {
  }
}
}
