/*
 * Holds class and rated-weight text plus two counts, with paired accessors. The default
 * constructor and Clear both put "0.00" into two of the buffers and zero the counts, so a cleared
 * object matches a new one in those fields.
 */
using System;
using TextBuffer = nsoftware.core.telronex40be;

namespace nsoftware.core
{
	class RatedWeightInfo : ICloneable
	{
		protected TextBuffer fClassesDisplay = new TextBuffer();
		protected TextBuffer fClassesData = new TextBuffer();
		/// <summary>
		/// Read by getRatedWeightConstant and written by setRatedWeightConstant; the constructor's
		/// sRatedWeightDecimals argument is stored here.
		/// </summary>
		protected TextBuffer fRatedWeightDecimals = new TextBuffer();
		/// <summary>
		/// Read by getClassesDescription and written by setClassesDescription; the constructor's
		/// sRatedWeightConstant argument is stored here.
		/// </summary>
		protected TextBuffer fRatedWeightConstant = new TextBuffer();
		protected TextBuffer fRatedWeightDescription = new TextBuffer();
		protected int fClassesCount;
		protected int fRatedWeightCount;

		public RatedWeightInfo()
		{
			fRatedWeightDecimals.assign("0.00");
			fRatedWeightConstant.assign("0.00");
			fClassesCount = 0;
			fRatedWeightCount = 0;
		}

		/// <summary>
		/// Sets every field except fClassesData, which keeps its initial content. The counts are
		/// stored as given, with no range check.
		/// </summary>
		public RatedWeightInfo(string sClassesDisplay, string sRatedWeightDecimals, string sRatedWeightConstant,
			int iClassesCount, string sRatedWeightDescription, int iRatedWeightCount)
		{
			fClassesDisplay.assign(sClassesDisplay);
			fRatedWeightDecimals.assign(sRatedWeightDecimals);
			fRatedWeightConstant.assign(sRatedWeightConstant);
			fClassesCount = iClassesCount;
			fRatedWeightDescription.assign(sRatedWeightDescription);
			fRatedWeightCount = iRatedWeightCount;
		}

		public string getClassesDisplay()
		{
			return fClassesDisplay.get();
		}

		public string getClassesData()
		{
			return fClassesData.get();
		}

		public string getRatedWeightConstant()
		{
			return fRatedWeightDecimals.get();
		}

		public string getClassesDescription()
		{
			return fRatedWeightConstant.get();
		}

		public string getRatedWeightDescription()
		{
			return fRatedWeightDescription.get();
		}

		public int getClassesCount()
		{
			return fClassesCount;
		}

		public int getRatedWeightCount()
		{
			return fRatedWeightCount;
		}

		public void setClassesDisplay(string sClassesDisplay)
		{
			fClassesDisplay.assign(sClassesDisplay);
		}

		public void setClassesData(string sClassesData)
		{
			fClassesData.assign(sClassesData);
		}

		public void setRatedWeightConstant(string sRatedWeightDecimals)
		{
			fRatedWeightDecimals.assign(sRatedWeightDecimals);
		}

		public void setClassesDescription(string sClassesDescription)
		{
			fRatedWeightConstant.assign(sClassesDescription);
		}

		public void setRatedWeightDescription(string sRatedWeightDescription)
		{
			fRatedWeightDescription.assign(sRatedWeightDescription);
		}

		public void setClassesCount(int iClassesCount)
		{
			fClassesCount = iClassesCount;
		}

		public void setRatedWeightCount(int iRatedWeightCount)
		{
			fRatedWeightCount = iRatedWeightCount;
		}

		public void Clear()
		{
			fClassesDisplay.clear();
			fClassesData.clear();
			// These two get "0.00" instead of empty text, matching the default constructor.
			fRatedWeightDecimals.assign("0.00");
			fRatedWeightConstant.assign("0.00");
			fRatedWeightDescription.clear();
			fClassesCount = 0;
			fRatedWeightCount = 0;
		}

		public object Clone()
		{
			// Shallow copy: the counts are copied by value and the five buffers are shared.
			return this.MemberwiseClone();
		}
	}
}
