using System;

namespace nsoftware.core
{
	/// <summary>
	/// Error raised inside the engine: a() is its code, b() its text. The public components turn
	/// it into their own exception types.
	/// </summary>
	internal class telronex40eh : Exception
	{
		private int code;

		public telronex40eh(int code, string message) : base(message)
		{
			this.code = code;
		}

		public telronex40eh(Exception inner, int code, string message) : base(message, inner)
		{
			this.code = code;
		}

		/// <summary>
		/// The same error raised again.
		/// </summary>
		public telronex40eh(telronex40eh error) : base(error.Message, error)
		{
			code = error.code;
		}

		public int a()
		{
			return code;
		}

		public string b()
		{
			return Message;
		}
	}
}
