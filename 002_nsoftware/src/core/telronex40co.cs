namespace nsoftware.core
{
	/// <summary>
	/// What the account engine calls back on its Fedexmgr owner: errors and warnings.
	/// </summary>
	internal interface telronex40co : telronex40bj
	{
		void c(int errorCode, string description);

		void b(string message);
	}
}
