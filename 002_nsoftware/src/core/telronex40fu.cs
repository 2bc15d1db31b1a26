namespace nsoftware.core
{
	/// <summary>
	/// Owner of the Ezaddress engine: its error event besides the SSL ones.
	/// </summary>
	internal interface telronex40fu : telronex40bj
	{
		void g(int errorCode, string description);
	}
}
