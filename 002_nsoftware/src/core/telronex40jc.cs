namespace nsoftware.core
{
	/// <summary>
	/// Base of the engine records that copy themselves.
	/// </summary>
	internal class telronex40jc : System.ICloneable
	{
		public virtual object Clone()
		{
			return MemberwiseClone();
		}
	}
}
