using System.Security;

namespace nsoftware.core
{
	/// <summary>
	/// Request text being built: k() appends raw markup, a(name, value) appends one element with
	/// the value escaped.
	/// </summary>
	internal class telronex40eu : telronex40be
	{
		/// <summary>
		/// Starts the request, with the XML declaration first when declaration is set.
		/// </summary>
		public void a(bool declaration)
		{
			m(declaration ? "<?xml version=\"1.0\" encoding=\"utf-8\"?>\r\n" : "");
		}

		/// <summary>
		/// An empty value writes nothing.
		/// </summary>
		public void a(string name, string value)
		{
			a(name, value, false);
		}

		public void a(string name, int value)
		{
			a(name, value.ToString(), true);
		}

		/// <summary>
		/// With required set the element is written even when the value is empty.
		/// </summary>
		public void a(string name, string value, bool required)
		{
			if (!required && string.IsNullOrEmpty(value)) return;
			k("<" + name + ">" + SecurityElement.Escape(value ?? "") + "</" + name + ">\r\n");
		}

		public void a(string name, int value, bool required)
		{
			a(name, value.ToString(), required);
		}

		/// <summary>
		/// Opens an element on a line of its own.
		/// </summary>
		public void b(string name)
		{
			a(name, true);
		}

		/// <summary>
		/// Opens an element; with newline false the value follows on the same line.
		/// </summary>
		public void a(string name, bool newline)
		{
			k("<" + name + ">" + (newline ? "\r\n" : ""));
		}

		public void c(string name)
		{
			k("</" + name + ">\r\n");
		}

		/// <summary>
		/// An empty element, such as a flag.
		/// </summary>
		public void d(string name)
		{
			k("<" + name + "/>\r\n");
		}
	}
}
