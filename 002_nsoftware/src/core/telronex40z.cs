namespace nsoftware.core
{
	/// <summary>
	/// What the FedEx ship engine calls back on its owner: warnings from the reply.
	/// </summary>
	internal interface telronex40z
	{
		void a(string message);
	}
}
