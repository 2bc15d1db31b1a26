using System;
using nsoftware.core;
using nsoftware.core.j2cs;

namespace nsoftware.InShip
{
	/// <summary>
	/// Typed list view over a core list of commodity records (telronex40b7): values are unwrapped on
	/// the way in and wrapped on the way out; a read-only view refuses every change.
	/// </summary>
	public sealed class CommodityDetailList : System.ICloneable, System.Collections.Generic.IList<CommodityDetail>, System.Collections.IList
	{
		private System.Collections.IList m_List = null;
		private bool readOnly = false;
		internal CommodityDetailList(System.Collections.IList list, bool readOnly)
		{
			m_List = list;
			this.readOnly = readOnly;
		}
		public void Add(CommodityDetail value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Add(UnwrapHelper(value)); }
		public bool Contains(CommodityDetail value) { return m_List.Contains(UnwrapHelper(value)); }
		public int IndexOf(CommodityDetail value) { return m_List.IndexOf(UnwrapHelper(value)); }
		public void Insert(int index, CommodityDetail value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Insert(index, UnwrapHelper(value)); }
		public bool Remove(CommodityDetail value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); bool retVal = m_List.Contains(UnwrapHelper(value)); m_List.Remove(UnwrapHelper(value)); return retVal; }
		public void CopyTo(CommodityDetail[] array, int index) { System.Collections.IEnumerator e = GetEnumerator(); while (e.MoveNext() && index < array.Length) array.SetValue(WrapHelper(e.Current), index++); }
		
		public System.Collections.Generic.IEnumerator<CommodityDetail> GetEnumerator() { return new CommodityDetailEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap)); }
		public int Add(object value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); return m_List.Add(UnwrapHelper(value)); }
		public bool Contains(object value) { return m_List.Contains(UnwrapHelper(value)); }
		public int IndexOf(object value) { return m_List.IndexOf(UnwrapHelper(value)); }
		public void Insert(int index, object value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Insert(index, UnwrapHelper(value)); }
		object System.Collections.IList.this[int index]	{ get { return WrapHelper(m_List[index]); } set { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List[index] = UnwrapHelper(value); } }
		public void Remove(object value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Remove(UnwrapHelper(value)); }
		public void CopyTo(System.Array array, int index) { System.Collections.IEnumerator e = m_List.GetEnumerator(); while (e.MoveNext() && index < array.Length) array.SetValue(WrapHelper(e.Current), index++); }
		
		private static object Wrap(object o) { if (o is CommodityDetail) return o; else return new CommodityDetail((telronex40b7)o); }
		private static object Unwrap(object o) { if (o is telronex40b7) return o; else return ((CommodityDetail)o).Unwrap(); }
		private object WrapHelper(object o) { return o == null ? null : Wrap(o); }
		private object UnwrapHelper(object o) { return o == null ? null : Unwrap(o); }


		public int Count { get { return m_List.Count; } }


		public bool IsSynchronized { get { return m_List.IsSynchronized; } }


		public object SyncRoot { get { return m_List.SyncRoot; } }

		public void AddRange(CommodityDetailList coll) { foreach (CommodityDetail o in coll) Add((CommodityDetail)o.Clone()); }




		public void Clear() { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Clear(); }


		public bool IsFixedSize { get { return m_List.IsFixedSize; } }


		public bool IsReadOnly { get { return readOnly; } }




		public void RemoveAt(int index) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.RemoveAt(index); }




		public CommodityDetail this[int index]
		{ get { return (CommodityDetail)WrapHelper(m_List[index]); } set { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List[index] = UnwrapHelper(value); } }



		System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap)); }

		public object Clone() { telronex40j retVal = new telronex40j(); for (int i = 0; i < Count; i++) { retVal.Add(this[i].Clone()); } return new CommodityDetailList(retVal, readOnly); }
	}

	public class CommodityDetailEnumerator : System.Collections.Generic.IEnumerator<CommodityDetail>
	{
		private ObjectTransform Wrap;
		private System.Collections.IEnumerator m_Enumerator = null;
		internal CommodityDetailEnumerator(System.Collections.IEnumerator enumerator, ObjectTransform wrap) { m_Enumerator = enumerator; this.Wrap = wrap; }
		protected object WrapHelper(object o) { return o == null ? null : Wrap(o); }

		public CommodityDetail Current { get { return (CommodityDetail)WrapHelper(m_Enumerator.Current); } }
		object System.Collections.IEnumerator.Current { get { return WrapHelper(m_Enumerator.Current); } }
		public bool MoveNext() { return m_Enumerator.MoveNext(); }

		public void Reset() { m_Enumerator.Reset(); }
		public void Dispose() { m_Enumerator = null; }
	}
}
