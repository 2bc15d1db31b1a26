/*
 * Supplies LicenseManager with licenses for Ezship and gives the About property its designer
 * editor. At runtime a key saved in the license context is handed to the component and used;
 * otherwise a key is fetched through telronex40g5.a and saved in the context.
 */
using System;
using System.ComponentModel;
using System.Text;
using System.Data;
using System.Windows.Forms;

using nsoftware.InShip;

namespace nsoftware.InShip {
class EzshipExtraValues : LicenseProvider {

	/// <summary>
	/// A null context gives null. A saved runtime key is encoded with the default encoding plus a
	/// trailing NUL and also set as RuntimeLicense, so instance must be an Ezship or the cast
	/// throws. Without one, any fetched key is saved in the context and a license built from null
	/// is returned.
	/// </summary>
	public override License GetLicense(LicenseContext context, Type type, object instance, bool allowExceptions) {

		int needed = 0;
		nsoftware.core.telronex40ae license = null;
		if (null == context) {
			return null;
		}
		if (context.UsageMode == LicenseUsageMode.Runtime) {
			string key = context.GetSavedLicenseKey(type, null);
			if (key != null) {
				license = new nsoftware.core.telronex40ae(System.Text.Encoding.Default.GetBytes(key+"\0"));
				Ezship component = (Ezship) instance;
				component.RuntimeLicense = key;
			}
			if (license != null) {
				return license;
			}
		}
		if (license == null) {
			string key = null;
			try {
				key = nsoftware.core.telronex40g5.a(12, type, ref needed);
			}
			catch (System.Exception e) {
			}

                        if (key != null) {
                                context.SetSavedLicenseKey(type, key);
                        }

		}

		return new nsoftware.core.telronex40ae(null);
	}
}

[System.Runtime.InteropServices.ComVisible(false)]
public class AboutEzshipTypeEditor : nsoftware.core.telronex40av {

	/// <summary>
	/// Forwards to the base editor's a with the same 12 that Ezship passes to telronex40g5.a.
	/// </summary>
	public override object EditValue(System.ComponentModel.ITypeDescriptorContext context, System.IServiceProvider provider, object value) {
		return a(12, context, provider, value);
	}
}

}
