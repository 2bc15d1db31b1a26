using System.Text;

namespace nsoftware.core.j2cs
{
	/// <summary>
	/// Text built by appending.
	/// </summary>
	internal class telronex40c
	{
		private StringBuilder text = new StringBuilder();

		public void a(object value)
		{
			text.Append(value);
		}

		public string a()
		{
			return text.ToString();
		}
	}
}
