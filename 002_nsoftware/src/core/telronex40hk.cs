namespace nsoftware.core
{
	/// <summary>
	/// What the track engine calls back on its Fedextrack owner: warnings from the reply.
	/// </summary>
	internal interface telronex40hk : telronex40bj
	{
		void k(string message);
	}
}
