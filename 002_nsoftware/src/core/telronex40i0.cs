using System;

namespace nsoftware.core
{
	/// <summary>
	/// Root of every component engine: the licence test the components run first, the lock
	/// object behind SyncRoot, error reporting and the small text helpers all engines share.
	/// </summary>
	internal class telronex40i0
	{
		/// <summary>
		/// What a configuration setter hands back.
		/// </summary>
		public static readonly string io = "";

		protected internal object w;
		protected internal bool afq;
		/// <summary>
		/// The error an event handler raised during the running operation; engines stop passing
		/// on notifications once there is one.
		/// </summary>
		protected internal object t;
		private int aeo;
		private string aen = "";

		public telronex40i0()
		{
			w = new object();
		}

		/// <summary>
		/// True only when a development licence is installed on this machine, which lets a
		/// component skip its runtime key.
		/// </summary>
		public static bool a()
		{
			int message = 0;
			return telronex40g5.a(0, typeof(telronex40i0), ref message) != null;
		}

		/// <summary>
		/// Whether the connection stays open for the next request; false closes it after each
		/// exchange.
		/// </summary>
		public void o(bool connected)
		{
			afq = connected;
		}

		/// <summary>
		/// A flag as a setting reads it: "True" or "False".
		/// </summary>
		public static string a(bool value)
		{
			return value ? "True" : "False";
		}

		public object et()
		{
			return w;
		}

		public void f(object syncRoot)
		{
			w = syncRoot;
		}

		/// <summary>
		/// Reports an error raised by an event handler to the caller of the running operation.
		/// </summary>
		public void d(telronex40eh error)
		{
			t = error;
			throw error;
		}

		/// <summary>
		/// Same for an error of any kind; one that is no core error keeps its text under code -1.
		/// </summary>
		public void d(Exception error)
		{
			d(error as telronex40eh ?? new telronex40eh(error, -1, error.Message));
		}

		/// <summary>
		/// Option number and option text of the connection that the FedEx engines reset; kept
		/// with the settings.
		/// </summary>
		public void ac(int option)
		{
			aeo = option;
		}

		public void az(string option)
		{
			aen = option;
		}

		/// <summary>
		/// Reads ("Name") or sets ("Name=value") a configuration setting.
		/// </summary>
		public string be(string setting)
		{
			return dv(new telronex40aa(setting));
		}

		protected internal virtual string dv(telronex40aa setting)
		{
			return io;
		}

		/// <summary>
		/// Error event: a failure the engine reports to its owner without stopping.
		/// </summary>
		public virtual void ds(int code, string message)
		{
		}

		/// <summary>
		/// Ordinal comparison: 0 when equal, null counting as empty.
		/// </summary>
		public int f(string left, string right)
		{
			return string.CompareOrdinal(left ?? "", right ?? "");
		}

		public int bd(string text)
		{
			return text == null ? 0 : text.Length;
		}

		/// <summary>
		/// Comparison ignoring case: 0 when equal, null counting as empty.
		/// </summary>
		public static int g(string left, string right)
		{
			return string.Compare(left ?? "", right ?? "", StringComparison.OrdinalIgnoreCase);
		}
	}
}
