namespace nsoftware.core
{
	/// <summary>
	/// Splits a text into tokens: a(text, delimiters) starts, d() tells whether a token is left,
	/// c() hands out the next one. Runs of delimiters count as one.
	/// </summary>
	internal class telronex40eg
	{
		private string[] tokens = new string[0];
		private int next;

		public void a(string text, string delimiters)
		{
			tokens = (text ?? "").Split((delimiters ?? "").ToCharArray(), System.StringSplitOptions.RemoveEmptyEntries);
			next = 0;
		}

		public bool d()
		{
			return next < tokens.Length;
		}

		public string c()
		{
			return next < tokens.Length ? tokens[next++] : "";
		}
	}
}
