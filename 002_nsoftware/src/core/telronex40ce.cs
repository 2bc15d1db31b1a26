namespace nsoftware.core
{
	/// <summary>
	/// What the engine calls back on its Upsrates owner.
	/// </summary>
	internal interface telronex40ce : telronex40bj
	{
	}
}
