/*
 * Declares an internal class that is built from an integer code and a message.
 */
using System.Windows.Forms;
using System.Configuration.Assemblies;

namespace nsoftware
{
using nsoftware.core;

	namespace core {
		
		internal class CodedComponentException : telronex40eh
		{
			/// <summary>
			/// Passes both values unchanged to the base constructor and adds no state of its own.
			/// </summary>
			public CodedComponentException(int code, string message) : base(code, message)
			{
			}
		}
	}
}
