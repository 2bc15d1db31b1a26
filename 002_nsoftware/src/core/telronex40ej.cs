using System;

namespace nsoftware.core
{
	/// <summary>
	/// Commercial invoice details of an international shipment.
	/// </summary>
	internal class telronex40ej : ICloneable
	{
		private string comments = "";
		private string date = "";
		private string freightCharge = "";
		private string insurance = "";
		private string number = "";
		private int purpose;
		private int terms;

		public telronex40ej()
		{
		}

		public telronex40ej(string comments, string freightCharge, string insurance, int purpose, string number, int terms)
		{
			this.comments = comments;
			this.freightCharge = freightCharge;
			this.insurance = insurance;
			this.purpose = purpose;
			this.number = number;
			this.terms = terms;
		}

		public string getComments() { return comments; }
		public void setComments(string value) { comments = value; }
		public string getDate() { return date; }
		public void setDate(string value) { date = value; }
		public string getFreightCharge() { return freightCharge; }
		public void setFreightCharge(string value) { freightCharge = value; }
		public string getInsurance() { return insurance; }
		public void setInsurance(string value) { insurance = value; }
		public string getNumber() { return number; }
		public void setNumber(string value) { number = value; }
		public int getPurpose() { return purpose; }
		public void setPurpose(int value) { purpose = value; }
		public int getTerms() { return terms; }
		public void setTerms(int value) { terms = value; }

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
