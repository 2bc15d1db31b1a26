namespace nsoftware.core
{
	/// <summary>
	/// Look-ups in a reply held by the XML reader: the text at a path, at a path with "%i" for an
	/// index, or of the first element found under a path; and the grouping of repeated reply
	/// elements under one parent so they can be counted and indexed.
	/// </summary>
	internal class telronex40cc
	{
		/// <summary>
		/// Text at the path, "" when the reply has no such element.
		/// </summary>
		public string a(telronex40k doc, string path)
		{
			if (!doc.h(path)) return "";
			doc.o(path);
			return doc.u();
		}

		/// <summary>
		/// "%i" in the path becomes index + 1 (paths count from 1); the reader's cursor is left on
		/// the element found, so its attributes can be read next.
		/// </summary>
		public string a(telronex40k doc, string path, int index)
		{
			return a(doc, path.Replace("%i", (index + 1).ToString()));
		}

		/// <summary>
		/// Text of the first element matching name (a relative path such as "/Status" or
		/// "/Commitment/Days") at any depth under path; "" for path means the whole reply.
		/// </summary>
		public string a(telronex40k doc, string path, string name)
		{
			string relative = name.TrimStart('/');
			if (path.Length == 0)
			{
				if (doc.h("/" + relative)) return a(doc, "/" + relative);
				path = "/";
			}
			if (!doc.h(path)) return "";
			doc.o(path);
			return Find(doc, relative) ? doc.u() : "";
		}

		private bool Find(telronex40k doc, string relative)
		{
			if (doc.h(relative))
			{
				doc.o(relative);
				return true;
			}
			int count = doc.o();
			for (int index = 1; index <= count; index++)
			{
				doc.o("[" + index + "]");
				if (Find(doc, relative)) return true;
				doc.o("..");
			}
			return false;
		}

		/// <summary>
		/// Writes the reply to output with every element called name, from the first to the end
		/// of the last, wrapped in one element called name + "s" ("Postage" gives "Postages").
		/// A reply without such elements is copied as it is.
		/// </summary>
		public void a(string name, string reply, telronex40be output)
		{
			reply = reply ?? "";
			int start = -1;
			for (int at = reply.IndexOf("<" + name); at >= 0; at = reply.IndexOf("<" + name, at + 1))
			{
				char next = at + name.Length + 1 < reply.Length ? reply[at + name.Length + 1] : ' ';
				if (next == ' ' || next == '>' || next == '/')
				{
					start = at;
					break;
				}
			}
			string close = "</" + name + ">";
			int end = reply.LastIndexOf(close);
			if (start < 0 || end < start)
			{
				output.m(reply);
				return;
			}
			end += close.Length;
			output.m(reply.Substring(0, start) + "<" + name + "s>" + reply.Substring(start, end - start) + "</" + name + "s>" + reply.Substring(end));
		}
	}
}
