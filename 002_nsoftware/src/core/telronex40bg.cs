namespace nsoftware.core
{
	/// <summary>
	/// What the Uspsrates engine calls on its component (besides the SSL callbacks).
	/// </summary>
	internal interface telronex40bg : telronex40bj
	{
	}
}
