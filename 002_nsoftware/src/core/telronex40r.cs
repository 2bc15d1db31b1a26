using System.Reflection;

namespace nsoftware.core
{
	/// <summary>
	/// Base of the engines that hand each call to one of three carrier engines (FedEx, UPS,
	/// USPS): the timeout they all share. The static a, b and c are the three-state codes
	/// TriStateCodes sets.
	/// </summary>
	internal class telronex40r : telronex40i0
	{
		public static int a;
		public static int b;
		public static int c;

		private int timeout = 60;

		public telronex40r(object context = null)
		{
		}

		public int ei()
		{
			return timeout;
		}

		/// <summary>
		/// Timeout in seconds, handed on to every carrier engine this one holds.
		/// </summary>
		public void b0(int seconds)
		{
			timeout = seconds;
			foreach (FieldInfo field in GetType().GetFields(BindingFlags.Instance | BindingFlags.NonPublic))
			{
				telronex40g6 carrier = field.GetValue(this) as telronex40g6;
				if (carrier != null) carrier.b0(seconds);
			}
		}

		public void Dispose()
		{
		}
	}
}
