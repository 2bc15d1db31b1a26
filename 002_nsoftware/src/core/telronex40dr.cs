/*
 * Input holder that adds nothing to telronex40c4 and passes both constructor arguments through.
 */
namespace nsoftware.core
{
	internal class telronex40dr : telronex40c4
	{
		public telronex40dr(object owner, object context) : base(owner, context)
		{
		}
	} //main class
}
