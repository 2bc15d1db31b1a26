using System.Collections.Generic;

namespace nsoftware.core
{
	/// <summary>
	/// List of strings: b(s) appends, b(n) sizes the list to n empty entries, a(i)/a(i, s) read
	/// and write entry i, a(s) finds an entry (-1 when absent), b() counts, a() clears.
	/// </summary>
	internal class telronex40jm
	{
		private List<string> items = new List<string>();

		public void a()
		{
			items.Clear();
		}

		public int b()
		{
			return items.Count;
		}

		public void b(string value)
		{
			items.Add(value ?? "");
		}

		public void b(int count)
		{
			items.Clear();
			for (int i = 0; i < count; i++) items.Add("");
		}

		/// <summary>
		/// Entry i, or "" when i is outside the list.
		/// </summary>
		public string a(int index)
		{
			return index >= 0 && index < items.Count ? items[index] : "";
		}

		public void a(int index, string value)
		{
			while (items.Count <= index) items.Add("");
			items[index] = value ?? "";
		}

		public int a(string value)
		{
			return items.IndexOf(value ?? "");
		}
	}
}
