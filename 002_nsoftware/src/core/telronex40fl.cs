namespace nsoftware.core
{
	/// <summary>
	/// What the Uspsaddress engine calls on its component (besides the SSL callbacks).
	/// </summary>
	internal interface telronex40fl : telronex40bj
	{
	}
}
