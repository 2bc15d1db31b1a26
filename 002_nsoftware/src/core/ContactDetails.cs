/*
 * Holds contact text such as phone, fax, e-mail and creator fields in separate TextBuffers reached
 * through paired get/set methods. The buffers are created with the object and never replaced.
 * Setters assign into them and Clear empties all seven, so one instance can be reused for another
 * contact.
 */
using System;
using TextBuffer = nsoftware.core.telronex40be;
using System.Runtime.CompilerServices;

namespace nsoftware.core
{
	class ContactDetails : ICloneable
	{
		private TextBuffer TempPhone = new TextBuffer();
		private TextBuffer TempFax = new TextBuffer();
		private TextBuffer TempEMail = new TextBuffer();
		private TextBuffer TempCreator = new TextBuffer();
		private TextBuffer TempCreatorCode = new TextBuffer();
		private TextBuffer TempCreatorDate = new TextBuffer();
		private TextBuffer TempXmlCreator = new TextBuffer();

		/// <summary>
		/// Adds no setup, because the field initializers already create every buffer.
		/// </summary>
		public ContactDetails()
		{
		}

		public string getPhone()
		{
			return TempPhone.get();
		}

		public string getFax()
		{
			return TempFax.get();
		}

		public string getEMail()
		{
			return TempEMail.get();
		}

		public string getCreator()
		{
			return TempCreator.get();
		}

		public string getCreatorCode()
		{
			return TempCreatorCode.get();
		}

		public string getCreatorDate()
		{
			return TempCreatorDate.get();
		}

		public string getXmlCreator()
		{
			return TempXmlCreator.get();
		}

		public void setPhone(string sPhone)
		{
			TempPhone.assign(sPhone);
		}

		public void setFax(string sFax)
		{
			TempFax.assign(sFax);
		}

		public void setEMail(string sEMail)
		{
			TempEMail.assign(sEMail);
		}

		public void setCreator(string sCreator)
		{
			TempCreator.assign(sCreator);
		}

		public void setCreatorCode(string sCreatorCode)
		{
			TempCreatorCode.assign(sCreatorCode);
		}

		public void setCreatorDate(string sCreatorDate)
		{
			TempCreatorDate.assign(sCreatorDate);
		}

		public void setXmlCreator(string sXmlCreator)
		{
			TempXmlCreator.assign(sXmlCreator);
		}

		public void Clear()
		{
			// Resets every buffer the class owns; the class holds no other state.
			TempPhone.clear();
			TempFax.clear();
			TempEMail.clear();
			TempCreator.clear();
			TempCreatorCode.clear();
			TempCreatorDate.clear();
			TempXmlCreator.clear();
		}

		public object Clone()
		{
			// Shallow copy: the clone refers to the same seven buffers, so a setter that changes a
			// buffer in place affects both objects.
			return this.MemberwiseClone();
		}
	}
}
