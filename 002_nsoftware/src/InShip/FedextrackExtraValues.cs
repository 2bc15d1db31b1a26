/*
 * Answers LicenseManager for Fedextrack. At runtime, a key saved in the context is copied into the
 * instance and returned as a license. Otherwise a key is generated and stored in the context.
 */
using System;
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip {
  /// <summary>
  /// Licence provider of Fedextrack: works as the other components' providers, with code 24.
  /// </summary>
  internal class FedextrackExtraValues : LicenseProvider {
    public override License GetLicense(LicenseContext context, Type type, object instance, bool allowExceptions) {
      int msgid = 0;
      string key;
      if (null == context) return null;
      if (context.UsageMode == LicenseUsageMode.Runtime) {
        key = context.GetSavedLicenseKey(type, null);
        if (key != null) {
          ((Fedextrack)instance).RuntimeLicense = key;
          return new telronex40ae(System.Text.Encoding.Default.GetBytes(key + "\0"));
        }
      }
      key = null;
      try {
        key = telronex40g5.a(24, type, ref msgid);
      } catch (Exception) {}
      if (key != null) {
        context.SetSavedLicenseKey(type, key);
      }
      // Reached whenever no saved key was used, and returns a license even if no key was
      // generated.
      return new telronex40ae(null);
    }
  }
}
