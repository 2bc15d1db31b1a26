namespace nsoftware.core
{
	/// <summary>
	/// Named only by the interfaces in EnumsAndEventSinks.cs; nothing else uses it.
	/// </summary>
	internal interface telronex40bl
	{
	}
}
