using System.Collections;

namespace nsoftware.core
{
	/// <summary>
	/// Walks a list of engine records and hands each one out through the wrap delegate, so
	/// callers see the public wrapper types.
	/// </summary>
	internal class telronex40fa : IEnumerator
	{
		private IEnumerator items;
		private ObjectTransform wrap;

		public telronex40fa(IEnumerator items, ObjectTransform wrap)
		{
			this.items = items;
			this.wrap = wrap;
		}

		public object Current
		{
			get
			{
				object item = items.Current;
				return item == null ? null : wrap(item);
			}
		}

		public bool MoveNext()
		{
			return items.MoveNext();
		}

		public void Reset()
		{
			items.Reset();
		}
	}
}
