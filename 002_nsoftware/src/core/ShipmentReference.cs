/*
 * Holds one shipment reference: text identifiers, company and place details, discount and amount
 * text, and integer type codes. Every parameterized constructor forwards to the ten-argument one,
 * each supplying fixed defaults for what it omits. That constructor also resets the waybill date,
 * confirmation number, CXI number, options and export flag. Postal code is set only through
 * setPostalCode. The accessors are plain pairs, apart from getDiscountDecimals, which asks the
 * discount buffer.
 */
using System;
using TextBuffer = nsoftware.core.telronex40be;

namespace nsoftware.core
{
	class ShipmentReference : ICloneable
	{
		protected TextBuffer fTransportControlNumber = new TextBuffer();
		protected TextBuffer fCompanyName = new TextBuffer();
		protected TextBuffer fCity = new TextBuffer();
		protected TextBuffer fCountry = new TextBuffer();
		/// <summary>
		/// A plain integer stored and returned as given; this class gives its bits no meaning.
		/// </summary>
		protected int fOptions;
		protected int fBillingType;
		protected int fReferenceQualifier;
		protected TextBuffer fReferenceNumber = new TextBuffer();
		protected TextBuffer fPO = new TextBuffer();
		protected TextBuffer fDiscountPercent = new TextBuffer();
		protected TextBuffer fPostalCode = new TextBuffer();
		protected TextBuffer fWayBillDate = new TextBuffer();
		protected TextBuffer fConfirmationNumber = new TextBuffer();
		protected TextBuffer fCXINumber = new TextBuffer();
		protected TextBuffer fMiscellaneousNote = new TextBuffer();
		protected int fBookType;
		protected bool fExportCertificate;

		/// <summary>
		/// Defaults: country "US", discount "0.00", qualifier 1, reference number "EA", PO "1.00",
		/// billing type 1 and book type 0. Transport control number, company, city and postal code
		/// keep their initial buffer content.
		/// </summary>
		public ShipmentReference()
		{
			fCountry.assign("US");
			fDiscountPercent.assign("0.00");
			fReferenceQualifier = 1;
			fReferenceNumber.assign("EA");
			fPO.assign("1.00");
			fBillingType = 1;
			fBookType = 0;
			fWayBillDate.clear();
			fConfirmationNumber.clear();
			fCXINumber.clear();
			fOptions = 0;
			fExportCertificate = false;
		}

		/// <summary>
		/// Uses the parameterless constructor's defaults for everything except the three given
		/// values, and sets company and city to "". So ("T1", "CA", "5.00") gives qualifier 1,
		/// reference number "EA", PO "1.00", billing type 1 and book type 0.
		/// </summary>
		public ShipmentReference(string sTransportControlNumber, string sCountry, string sDiscountPercent)
			: this(sTransportControlNumber, sCountry, "", "", sDiscountPercent, 1, "EA", 
			"1.00", 1, 0)
		{
		}

		/// <summary>
		/// Leaves city empty and sets discount to "0.00", billing type to 1 and book type to 0.
		/// </summary>
		public ShipmentReference(string sTransportControlNumber, string sCountry, string sCompanyName, int iReferenceQualifier, 
			string sReferenceNumber, string sPO)
			: this(sTransportControlNumber, sCountry, sCompanyName, "", "0.00", iReferenceQualifier, sReferenceNumber, 
			sPO, 1, 0)
		{
		}

		/// <summary>
		/// Same as the previous overload, but with a city.
		/// </summary>
		public ShipmentReference(string sTransportControlNumber, string sCountry, string sCompanyName, string sCity,
			int iReferenceQualifier, string sReferenceNumber, string sPO)
			: this(sTransportControlNumber, sCountry, sCompanyName, sCity, "0.00", iReferenceQualifier, sReferenceNumber, 
			sPO, 1, 0)
		{
		}

		public ShipmentReference(string sTransportControlNumber, string sCountry, string sCompanyName, string sCity,
			string sDiscountPercent, int iReferenceQualifier, string sReferenceNumber, string sPO)
			: this(sTransportControlNumber, sCountry, sCompanyName, sCity, sDiscountPercent, iReferenceQualifier, 
			sReferenceNumber, sPO, 1, 0)
		{
		}

		/// <summary>
		/// Defaults only the book type, to 0.
		/// </summary>
		public ShipmentReference(string sTransportControlNumber, string sCountry, string sCompanyName, string sCity,
			string sDiscountPercent, int iReferenceQualifier, string sReferenceNumber, string sPO, 
			int iBillingType)
			: this(sTransportControlNumber, sCountry, sCompanyName, sCity, sDiscountPercent, 
			iReferenceQualifier, sReferenceNumber, sPO, iBillingType, 0)
		{
		}

		/// <summary>
		/// Every overload ends here. Postal code is not touched, so it keeps its initial content
		/// until setPostalCode is called.
		/// </summary>
		public ShipmentReference(string sTransportControlNumber, string sCountry, string sCompanyName, string sCity,
			string sDiscountPercent, int iReferenceQualifier, string sReferenceNumber, string sPO, 
			int iBillingType, int iBookType)
		{
			fTransportControlNumber.assign(sTransportControlNumber);
			fCountry.assign(sCountry);
			fCompanyName.assign(sCompanyName);
			fCity.assign(sCity);
			fDiscountPercent.assign(sDiscountPercent);
			fReferenceQualifier = iReferenceQualifier;
			fReferenceNumber.assign(sReferenceNumber);
			fPO.assign(sPO);
			fBillingType = iBillingType;
			fBookType = iBookType;
			// These resets run for any arguments, so a new instance never starts with a waybill
			// date, confirmation or CXI number, options or an export flag from the caller.
			fWayBillDate.clear();
			fConfirmationNumber.clear();
			fCXINumber.clear();
			fOptions = 0;
			fExportCertificate = false;
		}

		public string getTransportControlNumber()
		{
			return fTransportControlNumber.get();
		}

		public int getBookType()
		{
			return fBookType;
		}

		public string getCompanyName()
		{
			return fCompanyName.get();
		}

		public string getCountry()
		{
			return fCountry.get();
		}

		public int getBillingType()
		{
			return fBillingType;
		}

		public int getReferenceQualifier()
		{
			return fReferenceQualifier;
		}

		public string getReferenceNumber()
		{
			return fReferenceNumber.get();
		}

		public string getCity()
		{
			return fCity.get();
		}

		public string getPO()
		{
			return fPO.get();
		}

		public string getPostalCode()
		{
			return fPostalCode.get();
		}

		public string getWayBillDate()
		{
			return fWayBillDate.get();
		}

		public string getConfirmationNumber()
		{
			return fConfirmationNumber.get();
		}

		public string getCXINumber()
		{
			return fCXINumber.get();
		}

		public string getDiscountPercent()
		{
			return fDiscountPercent.get();
		}

		public bool isExportCertificateEnabled()
		{
			return fExportCertificate;
		}

		public int getOptions()
		{
			return fOptions;
		}

		/// <summary>
		/// The count comes from the TextBuffer's own getDecimals on the stored discount text, so it
		/// follows whatever string was last assigned there, such as the default "0.00".
		/// </summary>
		public int getDiscountDecimals()
		{
			return fDiscountPercent.getDecimals();
		}

		public void setTransportControlNumber(string sTransportControlNumber)
		{
			fTransportControlNumber.assign(sTransportControlNumber);
		}

		public void setBookType(int iBookType)
		{
			fBookType = iBookType;
		}

		public void setCompanyName(string sCompanyName)
		{
			fCompanyName.assign(sCompanyName);
		}

		public void setCountry(string sCountry)
		{
			fCountry.assign(sCountry);
		}

		public void setBillingType(int iBillingType)
		{
			fBillingType = iBillingType;
		}

		public void setReferenceQualifier(int iReferenceQualifier)
		{
			fReferenceQualifier = iReferenceQualifier;
		}

		public void setReferenceNumber(string sReferenceNumber)
		{
			fReferenceNumber.assign(sReferenceNumber);
		}

		public void setCity(string sCity)
		{
			fCity.assign(sCity);
		}

		public void setPO(string sPO)
		{
			fPO.assign(sPO);
		}

		public void setPostalCode(string sPostalCode)
		{
			fPostalCode.assign(sPostalCode);
		}

		public void setWayBillDate(string sWayBillDate)
		{
			fWayBillDate.assign(sWayBillDate);
		}

		public void setConfirmationNumber(string sConfirmationNumber)
		{
			fConfirmationNumber.assign(sConfirmationNumber);
		}

		public void setCXINumber(string sCXINumber)
		{
			fCXINumber.assign(sCXINumber);
		}

		public void setDiscountPercent(string sDiscountPercent)
		{
			fDiscountPercent.assign(sDiscountPercent);
		}

		public void setExportCertificateEnabled(bool bExportCertificate)
		{
			fExportCertificate = bExportCertificate;
		}

		public void setOptions(int iOptions)
		{
			fOptions = iOptions;
		}

		public object Clone()
		{
			// Shallow copy: the int and bool fields are copied and every TextBuffer is shared with
			// the original.
			return this.MemberwiseClone();
		}
	}
}
