namespace nsoftware.core
{
	internal class telronex40l
	{
		/// <summary>
		/// The text from start up to, not including, end, clipped to the text's length.
		/// </summary>
		public static string a(string text, int start, int end)
		{
			text = text ?? "";
			start = System.Math.Max(0, System.Math.Min(start, text.Length));
			end = System.Math.Max(start, System.Math.Min(end, text.Length));
			return text.Substring(start, end - start);
		}

		/// <summary>
		/// The bytes as text, one char per byte (the engines keep request and reply text so).
		/// </summary>
		public static string b(byte[] data)
		{
			return data == null ? "" : System.Text.Encoding.GetEncoding(28591).GetString(data);
		}

		/// <summary>
		/// The reply bytes as text; null gives "".
		/// </summary>
		public static string c(byte[] data)
		{
			return b(data);
		}

		/// <summary>
		/// The XML text laid out one element a line, each level indented by indent spaces; text
		/// that is not XML comes back as it is.
		/// </summary>
		public static string c(int indent, string xml)
		{
			try
			{
				System.Xml.XmlDocument document = new System.Xml.XmlDocument();
				document.LoadXml(xml);
				System.Text.StringBuilder output = new System.Text.StringBuilder();
				System.Xml.XmlWriterSettings settings = new System.Xml.XmlWriterSettings();
				settings.Indent = true;
				settings.IndentChars = new string(' ', indent);
				settings.OmitXmlDeclaration = true;
				using (System.Xml.XmlWriter writer = System.Xml.XmlWriter.Create(output, settings))
				{
					document.Save(writer);
				}
				return output.ToString();
			}
			catch (System.Xml.XmlException)
			{
				return xml;
			}
		}

		public static byte[] i(byte[] data)
		{
			return data == null ? null : (byte[])data.Clone();
		}

		/// <summary>
		/// A copy of length bytes from offset.
		/// </summary>
		public static byte[] i(byte[] data, int offset, int length)
		{
			byte[] part = new byte[length];
			System.Array.Copy(data, offset, part, 0, length);
			return part;
		}
	}
}
