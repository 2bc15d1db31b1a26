/*
 * Holds a location's code, description, country, a second text value and an integer state. Every
 * parameterized constructor forwards to the five-argument one, passing "" for omitted text and 0
 * for an omitted state.
 */
using System;
using TextBuffer = nsoftware.core.telronex40be;

namespace nsoftware.core
{
	class LocationCode : ICloneable
	{
		private TextBuffer fCode = new TextBuffer();
		private TextBuffer fDescription = new TextBuffer();
		private int fState;
		private TextBuffer fCountry = new TextBuffer();
		private TextBuffer fPostalCode = new TextBuffer();

		public LocationCode()
		{
			fState = 0;
		}

		public LocationCode(string sCode, string sCountry)
			: this(sCode, sCountry, "", 0, "")
		{
		}

		public LocationCode(string sCode, string sCountry, string sState, string sDescription)
			: this(sCode, sCountry, sState, 0, sDescription)
		{
		}

		public LocationCode(string sCode, string sCountry, int iState, string sDescription)
			: this(sCode, sCountry, "", iState, sDescription)
		{
		}

		/// <summary>
		/// The string sState argument is stored in fPostalCode, while iState goes to fState. So
		/// LocationCode("X", "CA", 5, "d") yields state 5 and postal code "", and the four-string
		/// overload yields state 0 with its third argument as the postal code.
		/// </summary>
		public LocationCode(string sCode, string sCountry, string sState, int iState, 
			string sDescription)
		{
			fCode.assign(sCode);
			fDescription.assign(sDescription);
			fState = iState;
			fCountry.assign(sCountry);
			fPostalCode.assign(sState);
		}

		public string getCode()
		{
			return fCode.get();
		}

		public string getDescription()
		{
			return fDescription.get();
		}

		public int getState()
		{
			return fState;
		}

		public string getCountry()
		{
			return fCountry.get();
		}

		public string getPostalCode()
		{
			return fPostalCode.get();
		}

		public void setCode(string sCode)
		{
			fCode.assign(sCode);
		}

		public void setDescription(string sDescription)
		{
			fDescription.assign(sDescription);
		}

		public void setState(int iState)
		{
			fState = iState;
		}

		public void setCountry(string sCountry)
		{
			fCountry.assign(sCountry);
		}

		public void setPostalCode(string sPostalCode)
		{
			fPostalCode.assign(sPostalCode);
		}

		public void Clear()
		{
			// Empties country along with the other text and puts no default country back.
			fCode.clear();
			fDescription.clear();
			fState = 0;
			fCountry.clear();
			fPostalCode.clear();
		}

		public object Clone()
		{
			// Shallow copy: the int state is copied and the buffers are shared.
			return this.MemberwiseClone();
		}
	}
}
