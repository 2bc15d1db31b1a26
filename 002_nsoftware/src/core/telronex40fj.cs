namespace nsoftware.core
{
	/// <summary>
	/// Base of interfaces in InShip.3.cs; nothing else uses it.
	/// </summary>
	internal interface telronex40fj
	{
	}
}
