using System;
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip {
  /// <summary>
  /// Works the same way as the other component's provider, using code 42 and the Uspsship type.
  /// </summary>
  internal class UspsshipExtraValues : System.ComponentModel.LicenseProvider {
    public override System.ComponentModel.License GetLicense(System.ComponentModel.LicenseContext context, System.Type type, object instance, bool allowExceptions) {
      int msgid = 0;
      telronex40ae lic = null;
      string key;
      if (null == context) return null;
      if (context.UsageMode == System.ComponentModel.LicenseUsageMode.Runtime) {
        key = context.GetSavedLicenseKey(type, null);
        if ((key != null)) {
          lic = new telronex40ae(System.Text.Encoding.Default.GetBytes(key + "\x0"));
          // The cast assumes the instance being licensed is a Uspsship; any other instance throws
          // here.
          Uspsship inst = (Uspsship)instance;
          inst.RuntimeLicense = key;
        }
        if (lic != null) return lic;
      }
      // Also reached at runtime when no key was saved; any key obtained here is stored for later
      // runs.
      if (lic == null) {
        key = null;
        try {
          key = telronex40g5.a(42, type, ref msgid);
        } catch (Exception ex) {}
        if (key != null) {
          context.SetSavedLicenseKey(type, key);
        }
      }
      // This is reached whenever no saved runtime key was found, even if a key was just saved.
      return new telronex40ae(null);
    }
  }
}
