namespace nsoftware.core
{
	/// <summary>
	/// What the shipping engine calls back on its Upsship owner.
	/// </summary>
	internal interface telronex40bt : telronex40bj
	{
	}
}
