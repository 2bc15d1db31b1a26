namespace nsoftware.core
{
	/// <summary>
	/// Owner of the Ezrates engine: its error event besides the SSL ones.
	/// </summary>
	internal interface telronex40ak : telronex40bj
	{
		void b(int errorCode, string description);
	}
}
