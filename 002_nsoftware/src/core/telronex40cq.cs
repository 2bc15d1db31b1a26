namespace nsoftware.core
{
	/// <summary>
	/// What the engine calls back on its Upsaddress owner.
	/// </summary>
	internal interface telronex40cq : telronex40bj
	{
	}
}
