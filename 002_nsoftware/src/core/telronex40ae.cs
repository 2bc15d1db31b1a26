using System.ComponentModel;

namespace nsoftware.core
{
	/// <summary>
	/// Licence handed out by the components' licence providers; it holds the saved runtime key,
	/// if any.
	/// </summary>
	internal class telronex40ae : License
	{
		private byte[] key;

		public telronex40ae(byte[] key)
		{
			this.key = key;
		}

		public override string LicenseKey
		{
			get { return key == null ? null : System.Text.Encoding.Default.GetString(key).TrimEnd('\0'); }
		}

		public override void Dispose()
		{
			key = null;
		}
	}
}
