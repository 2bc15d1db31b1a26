/*
 * Holds one ground close request as plain values. Every constructor chains down to the
 * parameterless one, so e() lays down the defaults before any argument overwrites them. Calling
 * e() later returns the object to that same state.
 */
using System;

namespace nsoftware.core
{
	/// <summary>
	/// Ground close request: a()/a(s) report date, b()/c(s) pickup time ("19:00:00" unless set),
	/// c()/b(s) tracking number, f()/a(n) report type, d()/d(s) report file; e() clears.
	/// </summary>
	internal class telronex40bx : ICloneable
	{
		private string date;
		private string time;
		private string trackingNumber;
		private int reportType;
		private string reportFile;

		public telronex40bx()
		{
			e();
		}

		/// <summary>
		/// Arguments are stored as given, null included; only e() writes empty strings.
		/// </summary>
		public telronex40bx(string date, string time) : this()
		{
			this.date = date;
			this.time = time;
		}

		public telronex40bx(string date, string time, string trackingNumber, string reportFile) : this(date, time)
		{
			this.trackingNumber = trackingNumber;
			this.reportFile = reportFile;
		}

		/// <summary>
		/// This one sets the report type and leaves the tracking number as e()'s empty string, the
		/// reverse of the string overload above.
		/// </summary>
		public telronex40bx(string date, string time, int reportType, string reportFile) : this(date, time)
		{
			this.reportType = reportType;
			this.reportFile = reportFile;
		}

		public void e()
		{
			date = trackingNumber = reportFile = "";
			time = "19:00:00";
			reportType = 0;
		}

		public string a() { return date; }
		public void a(string value) { date = value; }
		public string b() { return time; }
		public void c(string value) { time = value; }
		public string c() { return trackingNumber; }
		public void b(string value) { trackingNumber = value; }
		public int f() { return reportType; }
		public void a(int value) { reportType = value; }
		public string d() { return reportFile; }
		public void d(string value) { reportFile = value; }

		/// <summary>
		/// A shallow copy is enough, since every field is a string or an int.
		/// </summary>
		public object Clone()
		{
			return MemberwiseClone();
		}
	}
}
