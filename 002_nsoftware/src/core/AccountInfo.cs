/*
 * Holds one account's text details and an option bit field, each text value in its own TextBuffer
 * behind paired get/set methods. The constructor runs Clear, so a new instance starts with empty
 * text, options zero and country "US". setSCAC also fills the marketing and agreement buffers from
 * its input.
 */
using System;
using TextBuffer = nsoftware.core.telronex40be;

namespace nsoftware.core
{
	class AccountInfo : ICloneable
	{
		protected TextBuffer fCompanyName = new TextBuffer();
		protected TextBuffer fPhone = new TextBuffer();
		/// <summary>
		/// Bit 0x1 is read by isDataAlsoCached and bit 0x2 by isNonBillable; setOptions replaces
		/// every bit at once.
		/// </summary>
		protected int fOptions;
		protected TextBuffer fWebSite = new TextBuffer();
		protected TextBuffer fCountry = new TextBuffer();
		protected TextBuffer fFEIN = new TextBuffer();
		protected TextBuffer fSCAC = new TextBuffer();
		protected TextBuffer fMarketingInformation = new TextBuffer();
		protected TextBuffer fAgreementDescription = new TextBuffer();
		protected int fEnhancements;

		public AccountInfo()
		{
			Clear();
		}

		public string getCompanyName()
		{
			return fCompanyName.get();
		}

		public string getPhone()
		{
			return fPhone.get();
		}

		public int getOptions()
		{
			return fOptions;
		}

		public string getWebSite()
		{
			return fWebSite.get();
		}

		public string getCountry()
		{
			return fCountry.get();
		}

		public string getFEIN()
		{
			return fFEIN.get();
		}

		public string getSCAC()
		{
			return fSCAC.get();
		}

		public string getMarketingInformation()
		{
			return fMarketingInformation.get();
		}

		public string getAgreementDescription()
		{
			return fAgreementDescription.get();
		}

		public bool isDataAlsoCached()
		{
			return (fOptions & 0x00000001) != 0;
		}

		public bool isNonBillable()
		{
			return (fOptions & 0x00000002) != 0;
		}

		public void setCompanyName(string sCompanyName)
		{
			fCompanyName.assign(sCompanyName);
		}

		public void setPhone(string sPhone)
		{
			fPhone.assign(sPhone);
		}

		public void setOptions(int iOptions)
		{
			fOptions = iOptions;
		}

		public void setWebSite(string sWebSite)
		{
			fWebSite.assign(sWebSite);
		}

		public void setCountry(string sCountry)
		{
			fCountry.assign(sCountry);
		}

		public void setFEIN(string sFEIN)
		{
			fFEIN.assign(sFEIN);
		}

		public void setSCAC(string sSCAC)
		{
			fSCAC.assign(sSCAC);
			// Marketing starts as a full copy of the value. Only a dash found at a positive
			// position splits it with subset(0, p) and fills the agreement buffer through remove(p
			// + 1). Any other result leaves marketing holding the whole value and empties the
			// agreement buffer.
			fMarketingInformation.assign(sSCAC);
			int p = fMarketingInformation.findString("-");
			if ( p > 0 )
			{
				fMarketingInformation.subset(0, p);
				fAgreementDescription.assign(sSCAC);
				fAgreementDescription.remove(p + 1);
			}
			else
				fAgreementDescription.clear();
		}

		public void setNonBillable(bool bNonBillable)
		{
			// Touches only bit 0x2: with options 1, true gives 3 and false gives 1 again.
			if (bNonBillable)
				fOptions |= 0x00000002;
			else
				fOptions &= ~0x00000002;
		}

		public void Clear()
		{
			fCompanyName.clear();
			fPhone.clear();
			fOptions = 0;
			fWebSite.clear();
			fCountry.assign("US");
			fFEIN.clear();
			fSCAC.clear();
			fMarketingInformation.clear();
			fAgreementDescription.clear();
			fEnhancements = 0;
		}

		public object Clone()
		{
			// Shallow copy: the clone refers to the same TextBuffer objects, so a buffer changed
			// in place through one object changes in both.
			return this.MemberwiseClone();
		}
	}
}
