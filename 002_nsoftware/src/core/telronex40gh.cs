using System;
using System.Text;

namespace nsoftware.core
{
	/// <summary>
	/// HTTP base of the USPS engines: the request goes out as form variables (d(name, value)),
	/// posted by aj(url); the reply is kept for c4(). Also the number parsing and name comparisons
	/// the USPS engines share.
	/// </summary>
	internal class telronex40gh : telronex40h
	{
		private System.Collections.Generic.List<string[]> afs = new System.Collections.Generic.List<string[]>();
		private string aft = "";
		private byte[] afu = new byte[0];

		public telronex40gh(object component, object context) : base(component, context)
		{
		}

		/// <summary>
		/// Keeps the first count form variables and drops the rest (0 starts a new request).
		/// </summary>
		public void ab(int count)
		{
			if (count < afs.Count) afs.RemoveRange(count, afs.Count - count);
		}

		public void d(string name, string value)
		{
			afs.Add(new string[] { name, value ?? "" });
		}

		/// <summary>
		/// Content type of the post. Form-encoded (and unset) sends name=value pairs; any other
		/// type sends the values as they are.
		/// </summary>
		public void @as(string contentType)
		{
			aft = contentType ?? "";
		}

		/// <summary>
		/// Posts the form variables to url; the reply is then read with c4().
		/// </summary>
		public void aj(string url)
		{
			StringBuilder body = new StringBuilder();
			bool form = aft.Length == 0 || aft.IndexOf("x-www-form-urlencoded", StringComparison.OrdinalIgnoreCase) >= 0;
			foreach (string[] field in afs)
			{
				if (form)
				{
					if (body.Length > 0) body.Append('&');
					body.Append(Uri.EscapeDataString(field[0])).Append('=').Append(Uri.EscapeDataString(field[1]));
				}
				else
				{
					body.Append(field[1]);
				}
			}
			telronex40be postData = new telronex40be();
			postData.m(body.ToString());
			afu = postData.c();
			d(postData);
			ca(url);
		}

		public override void a(bool keepConnection, bool keepPostData)
		{
			o(keepConnection);
			if (!keepPostData) ab(0);
		}

		/// <summary>
		/// The reply of the last post.
		/// </summary>
		public byte[] c4()
		{
			telronex40be reply = new telronex40be();
			reply.m(b2());
			return reply.c();
		}

		/// <summary>
		/// The body of the last post.
		/// </summary>
		public byte[] ca()
		{
			return afu;
		}

		/// <summary>
		/// Back to no form variables, no content type and no last exchange.
		/// </summary>
		public void b8()
		{
			ab(0);
			aft = "";
			afu = new byte[0];
			cx();
		}

		/// <summary>
		/// The whole number at the start of the text ("12.50" gives 12); 0 when there is none.
		/// </summary>
		public int bc(string text)
		{
			text = (text ?? "").Trim();
			int end = text.Length > 0 && (text[0] == '-' || text[0] == '+') ? 1 : 0;
			while (end < text.Length && char.IsDigit(text[end])) end++;
			int value;
			return int.TryParse(text.Substring(0, end), out value) ? value : 0;
		}

		/// <summary>
		/// Comparison ignoring case: 0 when equal, null counting as empty.
		/// </summary>
		public int g(string left, string right)
		{
			return string.Compare(left ?? "", right ?? "", StringComparison.OrdinalIgnoreCase);
		}

		/// <summary>
		/// Compares the first length characters of both, ignoring case ("HTTPS://x" and "http"
		/// over 4 give 0).
		/// </summary>
		public int d(string left, string right, int length)
		{
			return string.Compare(left ?? "", 0, right ?? "", 0, length, StringComparison.OrdinalIgnoreCase);
		}
	}
}
