using System;
using nsoftware.core;
using nsoftware.core.j2cs;

namespace nsoftware.InShip
{
	/// <summary>
	/// Public list view over an internal list of core match-detail objects. The inner list stores
	/// unwrapped core objects, and every value is wrapped on the way out and unwrapped on the way
	/// in. When readOnly is set, every mutating member throws NotSupportedException, while reads
	/// still pass through.
	/// </summary>
	public sealed class MatchDetailList : System.ICloneable, System.Collections.Generic.IList<MatchDetail>, System.Collections.IList
	{
		/// <summary>
		/// Holds core objects, or wrapper objects a caller slipped in through the untyped IList
		/// members. Wrap and Unwrap accept both forms.
		/// </summary>
		private System.Collections.IList m_List = null;
		private bool readOnly = false;
		/// <summary>
		/// Shares the given list rather than copying it, so later changes made through either
		/// reference are seen by both.
		/// </summary>
		internal MatchDetailList(System.Collections.IList list, bool readOnly)
		{
			m_List = list;
			this.readOnly = readOnly;
		}
		/// <summary>
		/// A null value is stored as null, because UnwrapHelper passes null through unchanged.
		/// </summary>
		public void Add(MatchDetail value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Add(UnwrapHelper(value)); }
		/// <summary>
		/// Compares unwrapped core objects. Two MatchDetail wrappers around the same core object
		/// therefore count as the same element.
		/// </summary>
		public bool Contains(MatchDetail value) { return m_List.Contains(UnwrapHelper(value)); }
		public int IndexOf(MatchDetail value) { return m_List.IndexOf(UnwrapHelper(value)); }
		public void Insert(int index, MatchDetail value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Insert(index, UnwrapHelper(value)); }
		/// <summary>
		/// The result is taken from Contains before the removal, because the non-generic Remove on
		/// the inner list returns nothing.
		/// </summary>
		public bool Remove(MatchDetail value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); bool retVal = m_List.Contains(UnwrapHelper(value)); m_List.Remove(UnwrapHelper(value)); return retVal; }
		/// <summary>
		/// Stops quietly once the array is full, without throwing. For example, with 5 elements, a
		/// 4-slot array and index 2, only the first 2 elements are copied.
		/// </summary>
		public void CopyTo(MatchDetail[] array, int index) { System.Collections.IEnumerator e = GetEnumerator(); while (e.MoveNext() && index < array.Length) array.SetValue(WrapHelper(e.Current), index++); }
		
		/// <summary>
		/// Each Current read builds a fresh wrapper from the stored core object, so wrappers from
		/// two passes are different instances over the same core object.
		/// </summary>
		public System.Collections.Generic.IEnumerator<MatchDetail> GetEnumerator() { return new MatchDetailEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap)); }
		public int Add(object value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); return m_List.Add(UnwrapHelper(value)); }
		public bool Contains(object value) { return m_List.Contains(UnwrapHelper(value)); }
		public int IndexOf(object value) { return m_List.IndexOf(UnwrapHelper(value)); }
		public void Insert(int index, object value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Insert(index, UnwrapHelper(value)); }
		/// <summary>
		/// The untyped indexer follows the same read-only and wrap rules as the typed one.
		/// </summary>
		object System.Collections.IList.this[int index]	{ get { return WrapHelper(m_List[index]); } set { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List[index] = UnwrapHelper(value); } }
		public void Remove(object value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Remove(UnwrapHelper(value)); }
		/// <summary>
		/// Enumerates the inner list directly and wraps each element itself. The untyped array
		/// receives MatchDetail objects, never core objects, and it also stops once the array is
		/// full.
		/// </summary>
		public void CopyTo(System.Array array, int index) { System.Collections.IEnumerator e = m_List.GetEnumerator(); while (e.MoveNext() && index < array.Length) array.SetValue(WrapHelper(e.Current), index++); }
		
		/// <summary>
		/// Accepts an object that is already a wrapper, so lists holding either form read back
		/// consistently. Anything else must be a telronex40aq, or the cast throws
		/// InvalidCastException.
		/// </summary>
		private static object Wrap(object o) { if (o is MatchDetail) return o; else return new MatchDetail((telronex40aq)o); }
		/// <summary>
		/// The reverse of Wrap. A value that is neither a telronex40aq nor a MatchDetail throws
		/// InvalidCastException.
		/// </summary>
		private static object Unwrap(object o) { if (o is telronex40aq) return o; else return ((MatchDetail)o).Unwrap(); }
		private object WrapHelper(object o) { return o == null ? null : Wrap(o); }
		private object UnwrapHelper(object o) { return o == null ? null : Unwrap(o); }


	/// <summary>
	/// Gets the number of elements actually contained in the specified MatchDetailList.
	/// </summary>
		public int Count { get { return m_List.Count; } }


	/// <summary>
	/// Gets a value indicating whether access to the MatchDetailList is synchronized (thread-safe).
	/// </summary>
		public bool IsSynchronized { get { return m_List.IsSynchronized; } }


		/// <summary>
		/// Locking this object locks the inner list, because the root is shared.
		/// </summary>
		public object SyncRoot { get { return m_List.SyncRoot; } }

		/// <summary>
		/// [DESIGN-ONLY] Adds the contents of the given MatchDetailList to this instance.
		/// </summary>
		public void AddRange(MatchDetailList coll) { foreach (MatchDetail o in coll) Add((MatchDetail)o.Clone()); }



		/// <summary>
		/// Removes all elements from the MatchDetailList.
		/// </summary>

		public void Clear() { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Clear(); }


	/// <summary>
	/// Gets a value indicating whether the MatchDetailList has a fixed size.
	/// </summary>
		public bool IsFixedSize { get { return m_List.IsFixedSize; } }


	/// <summary>
	/// Gets a value indicating whether the MatchDetailList is read-only.
	/// </summary>
		public bool IsReadOnly { get { return readOnly; } }



		/// <summary>
		/// Removes the element at the specified index of the MatchDetailList.
		/// </summary>
		/// <param name="index">The zero-based index of the element to remove.</param>

		public void RemoveAt(int index) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.RemoveAt(index); }




	/// <summary>
	/// Gets or sets the element at the specified index.
	/// </summary>
	/// <param name="index">The zero-based index of the element to get or set.</param>
		public MatchDetail this[int index]
		{ get { return (MatchDetail)WrapHelper(m_List[index]); } set { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List[index] = UnwrapHelper(value); } }



		/// <summary>
		/// Untyped enumeration uses the same Wrap delegate, so foreach without a type still yields
		/// MatchDetail objects.
		/// </summary>
		System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap)); }

		/// <summary>
		/// Creates a copy of the MatchDetailList holding copies of its elements.
		/// </summary>
		public object Clone() { telronex40j retVal = new telronex40j(); for (int i = 0; i < Count; i++) { retVal.Add(UnwrapHelper(this[i].Clone())); } return new MatchDetailList(retVal, readOnly); }
	}

	/// <summary>
	/// Strongly typed enumerator for MatchDetailList.
	/// </summary>
	public class MatchDetailEnumerator : System.Collections.Generic.IEnumerator<MatchDetail>
	{
		/// <summary>
		/// Delegate that turns a stored element into its public wrapper. The owning list supplies
		/// it.
		/// </summary>
		private ObjectTransform Wrap;
		private System.Collections.IEnumerator m_Enumerator = null;
		/// <summary>
		/// Does not take a snapshot. Enumeration follows the live inner list and inherits that
		/// list's behaviour when the list changes mid-walk.
		/// </summary>
		internal MatchDetailEnumerator(System.Collections.IEnumerator enumerator, ObjectTransform wrap) { m_Enumerator = enumerator; this.Wrap = wrap; }
		/// <summary>
		/// A null element stays null instead of being wrapped.
		/// </summary>
		protected object WrapHelper(object o) { return o == null ? null : Wrap(o); }

		/// <summary>
		/// Gets the current element in the MatchDetailList.
		/// </summary>
		public MatchDetail Current { get { return (MatchDetail)WrapHelper(m_Enumerator.Current); } }
		/// <summary>
		/// Gives the same wrapped value as the typed Current.
		/// </summary>
		object System.Collections.IEnumerator.Current { get { return WrapHelper(m_Enumerator.Current); } }
		/// <summary>
		/// Advances the enumerator to the next element in the MatchDetailList.
		/// </summary>
		public bool MoveNext() { return m_Enumerator.MoveNext(); }
		/// <summary>
		/// Sets the enumerator to its initial position, which is before the first element in the MatchDetailList.
		/// </summary>

		public void Reset() { m_Enumerator.Reset(); }
		/// <summary>
		/// Only drops the reference. Later MoveNext or Current calls on this enumerator cannot
		/// reach the inner enumerator.
		/// </summary>
		public void Dispose() { m_Enumerator = null; }
	}
}
