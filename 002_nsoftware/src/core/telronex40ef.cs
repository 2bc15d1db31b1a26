namespace nsoftware.core
{
	/// <summary>
	/// What the Uspsship engine calls on its component (besides the SSL callbacks).
	/// </summary>
	internal interface telronex40ef : telronex40bj
	{
		void a14(int errorCode, string description);
		void b6(string message);
	}
}
