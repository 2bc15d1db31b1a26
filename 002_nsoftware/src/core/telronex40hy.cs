namespace nsoftware.core
{
	/// <summary>
	/// What the engine calls back on its Upstrack owner.
	/// </summary>
	internal interface telronex40hy : telronex40bj
	{
	}
}
