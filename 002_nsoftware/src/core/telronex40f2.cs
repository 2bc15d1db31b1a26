namespace nsoftware.core
{
	/// <summary>
	/// What the Uspstrack engine calls on its component (besides the SSL callbacks).
	/// </summary>
	internal interface telronex40f2 : telronex40bj
	{
	}
}
