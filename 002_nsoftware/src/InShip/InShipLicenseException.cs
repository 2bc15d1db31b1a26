using System;

namespace nsoftware.InShip {
/// <summary>
/// Raised when a component method is called without a valid licence.
/// </summary>
[Serializable]
public class InShipLicenseException : InShipException {

  public InShipLicenseException(int code, String msg) : base(code, msg) {
  }

}
}
