namespace nsoftware.core
{
	/// <summary>
	/// Named only by the interfaces in InShip.3.cs; nothing else uses it.
	/// </summary>
	internal interface telronex40bl
	{
	}
}
