using System;

namespace nsoftware.core
{
	/// <summary>
	/// One commodity of an international or freight shipment.
	/// </summary>
	internal class telronex40b7 : ICloneable
	{
		private string description = "";
		private int exportType;
		private string freightClass = "";
		private bool freightIsHazardous;
		private string freightNMFC = "";
		private string freightNMFCSub = "";
		private int freightPackagingType;
		private string harmonizedCode = "";
		private string manufacturer = "US";
		private int numberOfPieces = 1;
		private int quantity = 1;
		private string quantityUnit = "EA";
		private string scheduleBCode = "";
		private string unitPrice = "1.00";
		private string value = "";
		private string weight = "0.00";

		public telronex40b7()
		{
		}

		public telronex40b7(string description, string manufacturer, string weight)
		{
			this.description = description;
			this.manufacturer = manufacturer;
			this.weight = weight;
		}

		public telronex40b7(string description, string manufacturer, string harmonizedCode, int quantity, string quantityUnit, string unitPrice)
		{
			this.description = description;
			this.manufacturer = manufacturer;
			this.harmonizedCode = harmonizedCode;
			this.quantity = quantity;
			this.quantityUnit = quantityUnit;
			this.unitPrice = unitPrice;
		}

		public telronex40b7(string description, string manufacturer, string harmonizedCode, string scheduleBCode, int quantity, string quantityUnit, string unitPrice)
			: this(description, manufacturer, harmonizedCode, quantity, quantityUnit, unitPrice)
		{
			this.scheduleBCode = scheduleBCode;
		}

		public telronex40b7(string description, string manufacturer, string harmonizedCode, string scheduleBCode, string weight, int quantity, string quantityUnit, string unitPrice)
			: this(description, manufacturer, harmonizedCode, scheduleBCode, quantity, quantityUnit, unitPrice)
		{
			this.weight = weight;
		}

		public telronex40b7(string description, string manufacturer, string harmonizedCode, string scheduleBCode, string weight, int quantity, string quantityUnit, string unitPrice, int numberOfPieces)
			: this(description, manufacturer, harmonizedCode, scheduleBCode, weight, quantity, quantityUnit, unitPrice)
		{
			this.numberOfPieces = numberOfPieces;
		}

		public telronex40b7(string description, string manufacturer, string harmonizedCode, string scheduleBCode, string weight, int quantity, string quantityUnit, string unitPrice, int numberOfPieces, int exportType)
			: this(description, manufacturer, harmonizedCode, scheduleBCode, weight, quantity, quantityUnit, unitPrice, numberOfPieces)
		{
			this.exportType = exportType;
		}

		public string getDescription() { return description; }
		public void setDescription(string v) { description = v; }
		public int getExportType() { return exportType; }
		public void setExportType(int v) { exportType = v; }
		public string getFreightClass() { return freightClass; }
		public void setFreightClass(string v) { freightClass = v; }
		public bool getFreightIsHazardous() { return freightIsHazardous; }
		public void setFreightIsHazardous(bool v) { freightIsHazardous = v; }
		public string getFreightNMFC() { return freightNMFC; }
		public void setFreightNMFC(string v) { freightNMFC = v; }
		public string getFreightNMFCSub() { return freightNMFCSub; }
		public void setFreightNMFCSub(string v) { freightNMFCSub = v; }
		public int getFreightPackagingType() { return freightPackagingType; }
		public void setFreightPackagingType(int v) { freightPackagingType = v; }
		public string getHarmonizedCode() { return harmonizedCode; }
		public void setHarmonizedCode(string v) { harmonizedCode = v; }
		public string getManufacturer() { return manufacturer; }
		public void setManufacturer(string v) { manufacturer = v; }
		public int getNumberOfPieces() { return numberOfPieces; }
		public void setNumberOfPieces(int v) { numberOfPieces = v; }
		public int getQuantity() { return quantity; }
		public void setQuantity(int v) { quantity = v; }
		public string getQuantityUnit() { return quantityUnit; }
		public void setQuantityUnit(string v) { quantityUnit = v; }
		public string getScheduleBCode() { return scheduleBCode; }
		public void setScheduleBCode(string v) { scheduleBCode = v; }
		public string getUnitPrice() { return unitPrice; }
		public void setUnitPrice(string v) { unitPrice = v; }
		public string getValue() { return value; }
		public void setValue(string v) { value = v; }
		public string getWeight() { return weight; }
		public void setWeight(string v) { weight = v; }

		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
