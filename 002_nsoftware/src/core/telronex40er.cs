namespace nsoftware.core
{
	/// <summary>
	/// One reference of a freight shipment: its type, number, cartons and weight.
	/// </summary>
	internal class telronex40er : System.ICloneable
	{
		private int referenceType;
		private string number = "";
		private int cartons;
		private string weight = "";

		public int b() { return referenceType; }
		public void b(int value) { referenceType = value; }
		public string d() { return number; }
		public void d(string value) { number = value; }
		public int c() { return cartons; }
		public void c(int value) { cartons = value; }
		public string a() { return weight; }
		public void a(string value) { weight = value; }

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
