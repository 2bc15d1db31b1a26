/*
 * License provider for Uspsshipintl. At run time, a key saved in the LicenseContext becomes a
 * telronex40ae License and is copied into the instance's RuntimeLicense, so instance must be a
 * Uspsshipintl. Otherwise a key is fetched with code 43 and saved into the context, and a License
 * built from null is returned. Only a null context yields null.
 */
using System;
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip {
  internal class UspsshipintlExtraValues : System.ComponentModel.LicenseProvider {
    public override System.ComponentModel.License GetLicense(System.ComponentModel.LicenseContext context, System.Type type, object instance, bool allowExceptions) {
      int msgid = 0;
      telronex40ae lic = null;
      string key;
      if (null == context) return null;
      if (context.UsageMode == System.ComponentModel.LicenseUsageMode.Runtime) {
        key = context.GetSavedLicenseKey(type, null);
        if ((key != null)) {
          lic = new telronex40ae(System.Text.Encoding.Default.GetBytes(key + "\x0"));
          Uspsshipintl instUS = (Uspsshipintl)instance;
          instUS.RuntimeLicense = key;
        }
        if (lic != null) return lic;
      }
      if (lic == null) {
        key = null;
        try {
          key = telronex40g5.a(43, type, ref msgid);
        } catch (Exception ex) {}
        if (key != null) {
          context.SetSavedLicenseKey(type, key);
        }
      }
      return new telronex40ae(null);
    }
  }
}
