namespace nsoftware.core
{
	/// <summary>
	/// A name and its value: a request parameter, a reply header or a namespace prefix and URI.
	/// </summary>
	internal class telronex40bu : System.ICloneable
	{
		private string name = "";
		private string value = "";

		public string b()
		{
			return name;
		}

		public void b(string name)
		{
			this.name = name ?? "";
		}

		public string a()
		{
			return value;
		}

		public void a(string value)
		{
			this.value = value ?? "";
		}

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
