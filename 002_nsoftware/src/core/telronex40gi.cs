namespace nsoftware.core
{
	/// <summary>
	/// What the rates engine calls back on its Fedexrates owner: warnings from the reply.
	/// </summary>
	internal interface telronex40gi : telronex40bj
	{
		void j(string message);
	}
}
