namespace nsoftware.core
{
	/// <summary>
	/// Base of interfaces in EnumsAndEventSinks.cs; nothing else uses it.
	/// </summary>
	internal interface telronex40ct
	{
	}
}
