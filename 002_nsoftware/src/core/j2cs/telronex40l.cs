namespace nsoftware.core.j2cs
{
	/// <summary>
	/// Output stream: writes bytes to the stream fj and closes it.
	/// </summary>
	internal class telronex40l
	{
		protected internal System.IO.Stream fj;

		public void bc(byte[] data)
		{
			fj.Write(data, 0, data.Length);
		}

		public void b6()
		{
			fj.Close();
		}
	}
}
