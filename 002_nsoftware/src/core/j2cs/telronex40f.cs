namespace nsoftware.core.j2cs
{
	/// <summary>
	/// Byte data as text and back, one char per byte, so binary content such as a label image
	/// survives the round trip.
	/// </summary>
	internal class telronex40f
	{
		public static string a(byte[] data)
		{
			return data == null ? "" : System.Text.Encoding.GetEncoding(28591).GetString(data);
		}

		public static byte[] a(string text)
		{
			return System.Text.Encoding.GetEncoding(28591).GetBytes(text ?? "");
		}
	}
}
