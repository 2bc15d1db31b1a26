namespace nsoftware.core
{
	/// <summary>
	/// What the engine calls back on its Upsfreightship owner.
	/// </summary>
	internal interface telronex40f1 : telronex40bj
	{
	}
}
