/*
 * Holds dimension and weight unit codes and decimal counts, plus a byte buffer and a text buffer
 * that callers fill and read back. The boolean and string methods take their answers from the
 * decimal counts only, never from the unit codes.
 */
using System;
using TextBuffer = nsoftware.core.telronex40be;
using System.Runtime.CompilerServices;

namespace nsoftware.core
{
	class UnitSettings : ICloneable
	{
		protected int iDimensionUnit;
		protected int iWeightUnit;
		protected int iDimensionDecimals;
		protected int iWeightDecimals;
		protected TextBuffer TempCurByteArray = new TextBuffer();
		protected TextBuffer TempOutput = new TextBuffer();

		public UnitSettings()
		{
			iWeightDecimals = 0;
			iDimensionDecimals = 0;
		}

		public byte[] getCurrentByteArray()
		{
			return TempCurByteArray.getBytes();
		}

		public string getCurrentXmlCreator()
		{
			return TempOutput.get();
		}

		public int getDimensionUnit()
		{
			return iDimensionUnit;
		}

		public int getWeightUnit()
		{
			return iWeightUnit;
		}

		public int getDimensionDecimals()
		{
			return iDimensionDecimals;
		}

		public int getWeightDecimals()
		{
			return iWeightDecimals;
		}

		/// <summary>
		/// Returns whatever the buffer's byte-array assign returns.
		/// </summary>
		public int putCurrentByteArray(byte[] mCurByteArray)
		{
			return TempCurByteArray.assign(mCurByteArray);
		}

		public void putCurrentXmlCreator(string sCurXmlCreator)
		{
			TempOutput.assign(sCurXmlCreator);
		}

		public void setDimensionUnit(int iUnit)
		{
			iDimensionUnit = iUnit;
		}

		public void setWeightUnit(int iUnit)
		{
			iWeightUnit = iUnit;
		}

		public void setDimensionDecimals(int iDecimals)
		{
			iDimensionDecimals = iDecimals;
		}

		public void setWeightDecimals(int iDecimals)
		{
			iWeightDecimals = iDecimals;
		}

		// ********************
		//   Boolean methods 
		// ********************

		public bool isInpounds()
		{
			// Both checks read iDimensionDecimals: 0 makes this true, and 4 makes isMaximum true.
			return (iDimensionDecimals == 0);
		}

		public bool isMaximum()
		{
			return (iDimensionDecimals == 4);
		}

		public string getDimensionStringUnit()
		{
			// Maps iDimensionDecimals 1, 2 and 3 to "10", "20" and "21"; 0 and every other value,
			// such as 4, give "30".
			switch (iDimensionDecimals)
			{
				case 1: 
					return "10"; 
				case 2: 
					return "20"; 
				case 3: 
					return "21"; 
				case 0: 
					return "30"; 
			}
			return "30";
		}

		public string getDimensionStringDecimal()
		{
			// Maps iWeightDecimals 0 to "1" and 1 to "2"; 2 and any other value, negatives
			// included, give "4".
			switch (iWeightDecimals)
			{
				case 0: 
					return "1"; 
				case 1: 
					return "2"; 
				case 2: 
					return "4"; 
			}
			return "4";
		}

		public object Clone()
		{
			return this.MemberwiseClone();
		}
	}
}
