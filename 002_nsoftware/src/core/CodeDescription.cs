/*
 * Holds three text values, each in its own TextBuffer, with paired get/set methods that read from
 * or assign into that buffer and add no checks.
 */
using System;
using TextBuffer = nsoftware.core.telronex40be;

namespace nsoftware.core
{
	class CodeDescription : ICloneable
	{
		protected TextBuffer fExpandedCode = new TextBuffer();
		protected TextBuffer fDescription = new TextBuffer();
		protected TextBuffer fExpandedDescription = new TextBuffer();

		public string getExpandedCode()
		{
			return fExpandedCode.get();
		}

		public string getDescription()
		{
			return fDescription.get();
		}

		public string getExpandedDescription()
		{
			return fExpandedDescription.get();
		}

		public void setExpandedCode(string sExpandedCode)
		{
			fExpandedCode.assign(sExpandedCode);
		}

		public void setDescription(string sDescription)
		{
			fDescription.assign(sDescription);
		}

		public void setExpandedDescription(string sExpandedDescription)
		{
			fExpandedDescription.assign(sExpandedDescription);
		}

		public object Clone()
		{
			// Shallow copy, so the clone and the original share the same three buffers.
			return this.MemberwiseClone();
		}
	}
}
