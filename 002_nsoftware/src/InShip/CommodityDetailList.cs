using System;
using nsoftware.core;

namespace nsoftware.InShip
{
	/// <summary>
	/// Typed list view over a core list of commodity records (telronex40b7): values are unwrapped on
	/// the way in and wrapped on the way out; a read-only view refuses every change.
	/// </summary>
	public sealed class CommodityDetailList : WrappedList<CommodityDetail>
	{
		internal CommodityDetailList(System.Collections.IList list, bool readOnly)
			: base(list, readOnly, delegate(object o) { return new CommodityDetail((telronex40b7)o); }, delegate(object o) { return ((CommodityDetail)o).Unwrap(); })
		{
		}
	}
}
