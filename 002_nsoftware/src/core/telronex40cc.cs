namespace nsoftware.core
{
	/// <summary>
	/// Lookups in a reply document by a path that carries "%i" for an index.
	/// </summary>
	internal class telronex40cc
	{
		/// <summary>
		/// Text at the path with "%i" replaced by index + 1, or "" when there is no such element.
		/// </summary>
		public string a(telronex40k document, string path, int index)
		{
			string resolved = path.Replace("%i", (index + 1).ToString());
			if (!document.h(resolved)) return "";
			document.o(resolved);
			return document.u();
		}
	}
}
