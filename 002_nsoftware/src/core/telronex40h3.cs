namespace nsoftware.core
{
	internal class telronex40h3
	{
		/// <summary>
		/// Waits the given milliseconds while an event handler runs on another thread.
		/// </summary>
		public static void a(object owner, int milliseconds)
		{
			System.Threading.Thread.Sleep(milliseconds);
		}
	}
}
