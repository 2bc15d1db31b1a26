namespace nsoftware.core
{
	/// <summary>
	/// What the engine calls back on its Upsfreightrates owner.
	/// </summary>
	internal interface telronex40gx : telronex40bj
	{
	}
}
