namespace nsoftware.core.j2cs
{
	/// <summary>
	/// What the address engine calls back on its Fedexaddress owner: warnings from the reply.
	/// </summary>
	internal interface telronex40ib : telronex40bj
	{
		void l(string message);
	}
}
