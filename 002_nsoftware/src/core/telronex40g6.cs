namespace nsoftware.core
{
	/// <summary>
	/// Connection settings layer of the carrier engines: the firewall to pass and the server
	/// certificate to accept whatever its chain says.
	/// </summary>
	internal class telronex40g6 : telronex40i0
	{
		protected internal telronex40ga afa = new telronex40ga();
		protected internal telronex40a5 afb;

		public telronex40ga d7()
		{
			return afa;
		}

		public void a(telronex40ga firewall)
		{
			afa = firewall;
		}

		public telronex40a5 d4()
		{
			return afb;
		}

		public void a(telronex40a5 certificate)
		{
			afb = certificate;
		}
	}
}
