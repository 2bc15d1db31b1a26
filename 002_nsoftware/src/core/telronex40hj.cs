namespace nsoftware.core
{
	/// <summary>
	/// One document asked of a freight booking (label, air waybill, bill of lading, packing list):
	/// how it is to be printed, the file it is written to and the image the reply carried.
	/// </summary>
	internal class telronex40hj : System.ICloneable
	{
		private int documentType;
		private string fileName = "";
		private int labelsPerPage;
		private int printFormat;
		private int printSize;
		private byte[] file;

		public int j() { return documentType; }
		public void j(int value) { documentType = value; }
		public string a() { return fileName; }
		public void a(string value) { fileName = value; }
		public byte[] g() { return file; }
		public void a(byte[] value) { file = value; }
		public int f() { return labelsPerPage; }
		public void f(int value) { labelsPerPage = value; }
		public int c() { return printFormat; }
		public void c(int value) { printFormat = value; }
		public int d() { return printSize; }
		public void d(int value) { printSize = value; }

		/// <summary>
		/// The packing list comes back among the forms, not the images, so no Image is asked for it.
		/// </summary>
		public bool i() { return documentType == 4; }

		/// <summary>
		/// Labels carry the print options (labels per page, format, size).
		/// </summary>
		public bool b() { return documentType == 0; }

		/// <summary>
		/// The document type as the request's Image/Type/Code: label 30, air waybill 20, UPS bill of
		/// lading 21, VICS bill of lading 22, packing list 02.
		/// </summary>
		public string h()
		{
			switch (documentType)
			{
				case 0: return "30";
				case 1: return "20";
				case 2: return "21";
				case 3: return "22";
				case 4: return "02";
				default: return "";
			}
		}

		/// <summary>
		/// Labels per page as the request writes it: 1, 2 or 4.
		/// </summary>
		public string e()
		{
			return labelsPerPage == 1 ? "2" : labelsPerPage == 2 ? "4" : "1";
		}

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
