namespace nsoftware.core
{
	/// <summary>
	/// What the engine calls back on its Upsshipintl owner: errors and notifications besides the
	/// SSL callbacks.
	/// </summary>
	internal interface telronex40bc : telronex40bj
	{
		void f0(int errorCode, string description);

		void f1(string message);
	}
}
