using System;

namespace nsoftware.core
{
	/// <summary>
	/// One configuration string as the components receive it: "Name" reads a setting,
	/// "Name=value" sets it, and "Name[2]" or "Name[2]=value" address an indexed one.
	/// </summary>
	internal class telronex40aa
	{
		private string name;
		private string value;
		private int index;
		private bool read;

		public telronex40aa(string setting)
		{
			setting = setting ?? "";
			int eq = setting.IndexOf('=');
			read = eq < 0;
			name = (read ? setting : setting.Substring(0, eq)).Trim();
			value = read ? "" : setting.Substring(eq + 1);
			int open = name.IndexOf('[');
			if (open >= 0 && name.EndsWith("]"))
			{
				int.TryParse(name.Substring(open + 1, name.Length - open - 2), out index);
				name = name.Substring(0, open).Trim();
			}
		}

		/// <summary>
		/// True when the setting has this name; case does not matter.
		/// </summary>
		public bool a(string settingName)
		{
			return string.Compare(name, settingName, StringComparison.OrdinalIgnoreCase) == 0;
		}

		/// <summary>
		/// True when the setting is read rather than set.
		/// </summary>
		public bool b()
		{
			return read;
		}

		public string c()
		{
			return value;
		}

		public int d()
		{
			return index;
		}

		/// <summary>
		/// The value as a flag: "true", "yes", "on" or a non-zero number.
		/// </summary>
		public bool h()
		{
			string text = value.Trim().ToLowerInvariant();
			int number;
			if (int.TryParse(text, out number)) return number != 0;
			return text == "true" || text == "yes" || text == "on";
		}
		/// <summary>
		/// The value without the spaces around it.
		/// </summary>
		public string f()
		{
			return value.Trim();
		}

		/// <summary>
		/// The value as a whole number, 0 when it is not one.
		/// </summary>
		public int g()
		{
			int number;
			return int.TryParse(value.Trim(), out number) ? number : 0;
		}
	}
}
