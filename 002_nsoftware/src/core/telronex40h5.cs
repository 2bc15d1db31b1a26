using System.Text;
using System.Text.RegularExpressions;

namespace nsoftware.core
{
	/// <summary>
	/// The matches of a pattern in a text.
	/// </summary>
	internal class telronex40h5
	{
		private string input;
		private MatchCollection matches;

		public telronex40h5(string input, MatchCollection matches)
		{
			this.input = input;
			this.matches = matches;
		}

		public bool d()
		{
			return matches.Count > 0;
		}

		/// <summary>
		/// The text with every match replaced by the replacement, in which $1, $2 ... stand for
		/// the match's groups.
		/// </summary>
		public string a(string replacement)
		{
			StringBuilder text = new StringBuilder();
			int at = 0;
			foreach (Match match in matches)
			{
				text.Append(input, at, match.Index - at).Append(match.Result(replacement));
				at = match.Index + match.Length;
			}
			return text.Append(input.Substring(at)).ToString();
		}
	}
}
