namespace nsoftware.core
{
	/// <summary>
	/// One charge of a freight rate or booking reply: its code, description and value.
	/// </summary>
	internal class telronex40g4 : System.ICloneable
	{
		private string code = "";
		private string description = "";
		private string value = "";

		public string a() { return code; }
		public void a(string v) { code = v; }
		public string c() { return description; }
		public void c(string v) { description = v; }
		public string b() { return value; }
		public void b(string v) { value = v; }

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
