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
	}
}
