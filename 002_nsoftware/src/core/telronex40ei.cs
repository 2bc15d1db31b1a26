using System.ComponentModel;

namespace nsoftware.core
{
	/// <summary>
	/// Runtime licence context with no saved keys, used while a component validates inside a web
	/// host.
	/// </summary>
	internal class telronex40ei : LicenseContext
	{
	}
}
