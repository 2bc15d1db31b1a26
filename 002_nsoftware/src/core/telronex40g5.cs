using System;
using nsoftware.InShip;

namespace nsoftware.core
{
	/// <summary>
	/// Licence keys of the components. No key is installed with this build, so every check
	/// refuses.
	/// </summary>
	internal class telronex40g5
	{
		/// <summary>
		/// Checks the runtime key a component was given, or failing that the machine's licence,
		/// for the product code. Throws when the component is not licensed.
		/// </summary>
		public static void a(int code, Type type, string key)
		{
			int message = 0;
			if (string.IsNullOrEmpty(key)) key = a(code, type, ref message);
			throw new InShipLicenseException(code, "No valid license found for " + (type == null ? "this component" : type.Name) + " (product code " + code + "). " + (key == null ? "No runtime license key was supplied." : "The runtime license key is not valid."));
		}

		/// <summary>
		/// The runtime key derived from the development licence installed on this machine, or
		/// null when there is none; message tells why no key was derived.
		/// </summary>
		public static string a(int code, Type type, ref int message)
		{
			message = 1;
			return null;
		}
	}
}
