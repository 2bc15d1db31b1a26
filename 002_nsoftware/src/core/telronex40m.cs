namespace nsoftware.core
{
	/// <summary>
	/// Owner of the Ezship engine: its error event besides the SSL ones.
	/// </summary>
	internal interface telronex40m : telronex40bj
	{
		void a(int errorCode, string description);
	}
}
