using System;
using System.Security.Permissions;
using System.Runtime.Serialization;

using nsoftware.core;

namespace nsoftware.InShip {
/// <summary>
/// Error raised by the components; Code carries the component's error number.
/// </summary>
[Serializable]
public class InShipException : Exception {
  private int code = 0;

  public InShipException() {
  }
  public InShipException(String msg) : base(msg) {
  }
  public InShipException(String msg, Exception e) : base(msg, e) {
  }
  public InShipException(int code, String msg) : base(msg) {
    this.code = code;
  }
  protected InShipException(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) : base(info, context) {
    code = info.GetInt32("Code");
  }

  [SecurityPermission( SecurityAction.Demand, SerializationFormatter=true)]
  public override void GetObjectData( SerializationInfo info, StreamingContext context ) {
    base.GetObjectData( info, context );
    info.AddValue("Code", code);
  }

  /// <summary>
  /// Carries the code and text of an internal core error.
  /// </summary>
  internal InShipException(telronex40eh e) : base(e.b(), e) {
    code = e.a();
  }

  /// <summary>
  /// The error number.
  /// </summary>
  public int Code {
    get { return code; }
  }
}
}
