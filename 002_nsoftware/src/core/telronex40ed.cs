namespace nsoftware.core
{
	/// <summary>
	/// What the FedEx international ship engine calls back on its owner: warnings from the reply.
	/// </summary>
	internal interface telronex40ed
	{
		void d(string message);
	}
}
