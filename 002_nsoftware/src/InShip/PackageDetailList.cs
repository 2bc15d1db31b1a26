/*
 * Exposes an inner untyped IList of telronex40de objects as a list of PackageDetail, and
 * PackageDetailEnumerator wraps items during typed enumeration. Every write path goes through
 * UnwrapHelper, so the inner list only receives the telronex40de a PackageDetail holds, or null.
 * Every read path goes through WrapHelper or the Wrap delegate. Members that change the list check
 * readOnly first and throw NotSupportedException; searches, reads and enumeration ignore the flag.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using nsoftware.core.j2cs;
using nsoftware.core;

namespace nsoftware.InShip {
	/// <summary>
	/// A typed view over a list of inner telronex40de objects: items are unwrapped on the way in
	/// and wrapped again on the way out, so each read returns a new PackageDetail over the same
	/// inner object.
	/// </summary>
	public sealed class PackageDetailList: ICloneable,IList<PackageDetail>,IList{
 
		/// <summary>
		/// The constructor stores the caller's list reference, so this object and its creator see
		/// the same items.
		/// </summary>
		private IList m_List = null;
		private bool readOnly = false;

		internal PackageDetailList(IList list, bool readOnly) : base() {
			m_List = list;
			this.readOnly = readOnly;
		}

		
		public void Add(PackageDetail value) {

			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Add(UnwrapHelper(value));
		}
		public bool Contains(PackageDetail value) {
			// The search uses the inner object the wrapper holds, not the wrapper itself, because
			// the inner list stores only those objects.
			return m_List.Contains(UnwrapHelper(value));
		}
		public int IndexOf(PackageDetail value) {
			return m_List.IndexOf(UnwrapHelper(value));
		}
		public void Insert(int index, PackageDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}
		public bool Remove(PackageDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			// Presence is checked before removing because IList.Remove returns nothing; this is
			// how the method reports whether an item was removed.
			bool ret = m_List.Contains(UnwrapHelper(value));
			m_List.Remove(UnwrapHelper(value));
			return ret;
		}
		public void CopyTo(PackageDetail[] array, int index) {
			// The typed enumerator already yields PackageDetail, so WrapHelper passes each one
			// through unchanged. Copying stops when the list or the array runs out: starting at
			// index 3 in an array of length 5, at most two items are written.
			IEnumerator enumerator = GetEnumerator();
			while(enumerator.MoveNext() && index < array.Length)	array.SetValue(WrapHelper(enumerator.Current), index++);
		}
		public IEnumerator<PackageDetail> GetEnumerator() {
			return new PackageDetailEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap));
		}

		public int Add(object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			return m_List.Add(UnwrapHelper(value));
		}

		public bool Contains(object value) {
			return m_List.Contains(UnwrapHelper(value));
		}

		public int IndexOf(object value) {
			return m_List.IndexOf(UnwrapHelper(value));
		}

		public void Insert(int index, object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}

		object IList.this[int index] {
			get { return WrapHelper(m_List[index]); }
			set {
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				m_List[index] = UnwrapHelper(value);
			}
		}

		public void Remove(object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Remove(UnwrapHelper(value));
		}

		public void CopyTo(Array array, int index) {
			IEnumerator enumerator = m_List.GetEnumerator();
			while(enumerator.MoveNext() && index < array.Length) array.SetValue(WrapHelper(enumerator.Current), index++);
		}

		/// <summary>
		/// A PackageDetail is returned as is; anything else is cast to telronex40de, so a value of
		/// another type throws InvalidCastException.
		/// </summary>
		private static object Wrap(object o) {
			if (o is PackageDetail) return o;
			else return new PackageDetail((telronex40de)o);
		}
 
		private static object Unwrap(object o) {
			if (o is telronex40de) return o;
			else return ((PackageDetail)o).Unwrap();
		}

		private object WrapHelper(object o) {
			return o == null ? null : Wrap(o);
		}
 
		private object UnwrapHelper(object o) {
			return o == null ? null : Unwrap(o);
		}

		public int Count {
			get { return m_List.Count; }
		}

		public bool IsSynchronized {
			get { return m_List.IsSynchronized; }
		}

		public object SyncRoot {
			get { return m_List.SyncRoot; }
		}

		public void AddRange(PackageDetailList coll) {
			// Adds a clone of each item, not the item itself; if this list is read-only, the first
			// Add throws.
			foreach (PackageDetail o in coll) Add((PackageDetail)o.Clone());
		}

		public void Clear() {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Clear();
		}

		public bool IsFixedSize {
			get { return m_List.IsFixedSize; }
		}

		public bool IsReadOnly {
			get { return readOnly; }
		}

		public void RemoveAt(int index) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.RemoveAt(index);
		}
		
		public PackageDetail this[int index] {
			// Each read builds a new wrapper. Reading list[0] twice gives two distinct
			// PackageDetail objects over the same stored item, so setting Weight through either
			// one changes that item.
			get { return (PackageDetail) WrapHelper(m_List[index]); }
			set {
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				m_List[index] = UnwrapHelper(value);
			}
		}

		IEnumerator IEnumerable.GetEnumerator() {
			return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap));
		}

		public object Clone() {
			telronex40j l = new telronex40j();
			for (int i = 0; i < Count; i++) {
				// this[i] wraps the item, Clone wraps a cloned inner object, and UnwrapHelper
				// strips that wrapper again before storing. The new list keeps this list's
				// readOnly flag.
				l.Add(UnwrapHelper(this[i].Clone()));
			}
			return new PackageDetailList(l, readOnly);
		}
	}


	public class PackageDetailEnumerator : IEnumerator<PackageDetail> {	

		readonly ObjectTransform Wrap;
		IEnumerator m_Enumerator = null;
 
		internal PackageDetailEnumerator(IEnumerator enumerator, ObjectTransform wrap) : base () {
			m_Enumerator = enumerator;
			Wrap = wrap;
		}
 
		protected object WrapHelper(object o) {
			return o == null ? null : Wrap(o);
		}
		public PackageDetail Current { get { return (PackageDetail) WrapHelper(m_Enumerator.Current); } }

		object IEnumerator.Current { get { return WrapHelper(m_Enumerator.Current); } }

		public bool MoveNext() {
			return m_Enumerator.MoveNext();
		}
 
		public void Reset() {
			m_Enumerator.Reset();
		}

		public void Dispose() {
			// Because the reference is dropped, any later MoveNext, Current or Reset on this
			// enumerator throws NullReferenceException.
			m_Enumerator = null;
		}
	}


}
