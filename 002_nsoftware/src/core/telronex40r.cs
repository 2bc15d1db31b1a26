namespace nsoftware.core
{
	/// <summary>
	/// Three-state codes, set by TriStateCodes' static constructor.
	/// </summary>
	internal class telronex40r : telronex40i0
	{
		public static int a;
		public static int b;
		public static int c;
	}
}
