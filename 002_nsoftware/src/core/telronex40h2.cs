namespace nsoftware.core
{
	/// <summary>
	/// Owner of the Eztrack engine: its error event besides the SSL ones.
	/// </summary>
	internal interface telronex40h2 : telronex40bj
	{
		void h(int errorCode, string description);
	}
}
