/*
 * Holds a person's name parts, company and contact details in TextBuffers with paired accessors.
 * Most getters return stored text. getLastFirstName rebuilds its buffer from three others on each
 * call, while TempFirstLastName holds only what setFirstLastName stored.
 */
using System;
using TextBuffer = nsoftware.core.telronex40be;
using System.Runtime.CompilerServices;

namespace nsoftware.core
{
	class PersonName : ICloneable
	{
		protected TextBuffer TempFirstName = new TextBuffer();
		protected TextBuffer TempLastName = new TextBuffer();
		protected TextBuffer TempCompany = new TextBuffer();
		protected TextBuffer TempFirstLastName = new TextBuffer();
		protected TextBuffer TempLastFirstName = new TextBuffer();
		protected TextBuffer TempContactTitle = new TextBuffer();
		protected TextBuffer TempContactName = new TextBuffer();
		protected TextBuffer TempContactCompany = new TextBuffer();

		public PersonName()
		{
		}

		public PersonName(string sFirstName, string sLastName, string sCompanyName)
			: this(sFirstName, sLastName, sCompanyName, "", "")
		{
		}

		public PersonName(string sFirstName, string sLastName, string sCompanyName, string sContactCompany)
			: this(sFirstName, sLastName, sCompanyName, sContactCompany, "")
		{
		}

		/// <summary>
		/// Argument order differs from field order: the third argument is the company name and the
		/// fourth is the contact company. The shorter overloads pass "" for an omitted contact
		/// company and title. Contact name and the two combined buffers keep their initial content.
		/// </summary>
		public PersonName(string sFirstName, string sLastName, string sCompanyName, string sContactCompany, 
			string sContactTitle)
		{
			TempFirstName.assign(sFirstName);
			TempLastName.assign(sLastName);
			TempContactCompany.assign(sContactCompany);
			TempCompany.assign(sCompanyName);
			TempContactTitle.assign(sContactTitle);
		}

		public string getContactTitle()
		{
			return TempContactTitle.get();
		}

		public string getContactCompany()
		{
			return TempContactCompany.get();
		}

		public string getFirstName()
		{
			return TempFirstName.get();
		}

		public string getLastName()
		{
			return TempLastName.get();
		}

		public string getCompanyName()
		{
			return TempCompany.get();
		}

		public string getContactName()
		{
			return TempContactName.get();
		}

		public string getFirstLastName()
		{
			return TempFirstLastName.get();
		}

		public string getLastFirstName()
		{
			// Starts from the first name even when it is empty, then appends a space and each
			// non-empty contact name and last name. First "A", contact "" and last "C" give "A C";
			// with contact "B" the result is "A B C"; an empty first name with last "C" gives "
			// C".
			TempLastFirstName.assign(TempFirstName.get());
			if (TempContactName.size() > 0)
			{
				TempLastFirstName.append(" ");
				TempLastFirstName.append(TempContactName.get());
			}
			if (TempLastName.size() > 0)
			{
				TempLastFirstName.append(" ");
				TempLastFirstName.append(TempLastName.get());
			}
			return TempLastFirstName.get();
		}

		public void setContactTitle(string sContactTitle)
		{
			TempContactTitle.assign(sContactTitle);
		}

		public void setContactCompany(string sContactCompany)
		{
			TempContactCompany.assign(sContactCompany);
		}

		public void setFirstLastName(string sFirstLastName)
		{
			TempFirstLastName.assign(sFirstLastName);
		}

		public void setFirstName(string sFirstName)
		{
			TempFirstName.assign(sFirstName);
		}

		public void setLastName(string sLastName)
		{
			TempLastName.assign(sLastName);
		}

		public void setCompanyName(string sCompanyName)
		{
			TempCompany.assign(sCompanyName);
		}

		public void setContactName(string sContactName)
		{
			TempContactName.assign(sContactName);
		}

		public void Clear()
		{
			// TempLastFirstName is left out here; getLastFirstName overwrites it before every
			// read.
			TempContactTitle.clear();
			TempContactCompany.clear();
			TempFirstName.clear();
			TempLastName.clear();
			TempCompany.clear();
			TempContactName.clear();
			TempFirstLastName.clear();
		}

		public object Clone()
		{
			// Shallow copy: the clone shares every buffer, including the one getLastFirstName
			// rewrites.
			return this.MemberwiseClone();
		}
	}
}
