using System;
using System.IO;

namespace nsoftware.core
{
	/// <summary>
	/// Input taken for parsing: a(data) hands bytes in, c4() gives what is held.
	/// </summary>
	internal class telronex40c4
	{
		/// <summary>
		/// Each input is added to what is held; off, each input replaces it.
		/// </summary>
		protected internal bool ls;
		private MemoryStream input = new MemoryStream();

		public telronex40c4(object owner, object context)
		{
		}

		public void a(byte[] data)
		{
			if (!ls) input.SetLength(0);
			input.Write(data, 0, data.Length);
		}

		public byte[] c4()
		{
			return input.ToArray();
		}

		/// <summary>
		/// Ordinal comparison of the text with the expected one: 0 when equal.
		/// </summary>
		public int f(object text, string expected)
		{
			return string.CompareOrdinal(Convert.ToString(text), expected ?? "");
		}
	}
}
