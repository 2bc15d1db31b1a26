namespace nsoftware.core
{
	internal class telronex40v
	{
		/// <summary>
		/// Name of this machine, the node a licence is bound to.
		/// </summary>
		public static string a()
		{
			return System.Environment.MachineName;
		}
	}
}
