namespace nsoftware.core
{
	/// <summary>
	/// What the Uspsmgr engine calls on its component (besides the SSL callbacks).
	/// </summary>
	internal interface telronex40ec : telronex40bj
	{
		void c(int errorCode, string description);
		void c(string message);
	}
}
