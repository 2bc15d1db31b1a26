namespace nsoftware.InShip {
	using System;
	using System.Text;
	using System.Runtime.InteropServices;
	using System.ComponentModel;
	using System.Windows.Forms;
	using System.Runtime.CompilerServices;

    using nsoftware.core;
    using nsoftware.core.j2cs;


    internal class ShiprequestExtraValues : System.ComponentModel.LicenseProvider
    {

        /// <summary>
        /// Returns null when no context is given. At run time, a saved key is copied onto the
        /// instance and wrapped with a trailing NUL byte. Otherwise the key comes from telronex40g5 and
        /// is saved back to the context. Failures there are swallowed, so design-time lookup never
        /// throws.
        /// </summary>
        public override System.ComponentModel.License GetLicense(System.ComponentModel.LicenseContext context, System.Type type, object instance, bool allowExceptions)
        {
            int result = 0;
            telronex40ae runtimeLicense = null;
            if (null == context)
                return null;

            if (context.UsageMode == System.ComponentModel.LicenseUsageMode.Runtime)
            {
                string license = context.GetSavedLicenseKey(type, null);
                if (license != null)
                {
                    runtimeLicense = new telronex40ae(Encoding.Default.GetBytes(license + "\0"));
                    // The instance is cast without a check, so this provider only works for
                    // Shiprequest instances.
                    Shiprequest c = (Shiprequest)instance;
                    c.RuntimeLicense = license;
                }
                if (runtimeLicense != null)
                    return runtimeLicense;
            }

            if (runtimeLicense == null)
            {
                string license = null;
                try { license = telronex40g5.a(50, type, ref result); }
                catch (Exception e) { }
                if (license != null)
                    context.SetSavedLicenseKey(type, license);
            }
            // Reached at design time, or at run time when no key was saved. An telronex40ae built from
            // null is returned rather than null.
            return new telronex40ae(null);
        }
    }

	[ComVisibleAttribute(false)]
	public class AboutShiprequestTypeEditor : telronex40av
	{
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			return base.a(50, context, provider, value);
		}
	}
}
