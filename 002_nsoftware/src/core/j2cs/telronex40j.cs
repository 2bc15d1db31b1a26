namespace nsoftware.core.j2cs
{
	/// <summary>
	/// List of engine records (packages, notifications...) that the public list types wrap.
	/// </summary>
	internal class telronex40j : System.Collections.ArrayList
	{
		public int a()
		{
			return Count;
		}

		public object d(int index)
		{
			return this[index];
		}
	}
}
