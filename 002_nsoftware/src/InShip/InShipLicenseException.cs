using System;
using System.Security.Permissions;
using System.Runtime.Serialization;

namespace nsoftware.InShip {
/// <summary>
/// Raised when a component method is called without a valid licence.
/// </summary>
[Serializable]
public class InShipLicenseException : InShipException {

  public InShipLicenseException() {
  }
  public InShipLicenseException(int code, String msg) : base(code, msg) {
  }
  protected InShipLicenseException(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) : base(info, context) {
  }

  [SecurityPermission( SecurityAction.Demand, SerializationFormatter=true)]
  public override void GetObjectData( SerializationInfo info, StreamingContext context ) {
    base.GetObjectData( info, context );
  }
}
}
