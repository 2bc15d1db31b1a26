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

		/// <summary>
		/// Makes room for at least count records; the list itself does not change.
		/// </summary>
		public void a(int count)
		{
			if (Capacity < count) Capacity = count;
		}

		public object d(int index)
		{
			return this[index];
		}
	}
}
