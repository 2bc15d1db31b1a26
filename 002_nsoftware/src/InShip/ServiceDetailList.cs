/*
 * Presents an inner IList of telronex40c7 objects as a list of ServiceDetail. Values are unwrapped
 * on every write and wrapped on every read, and ServiceDetailEnumerator does the wrapping during
 * typed enumeration. ServiceDetail has only an internal constructor and read-only properties, so
 * code outside the assembly cannot create one itself. It can only pass along wrappers read from a
 * list or produced by Clone. The readOnly flag given at construction guards every member that
 * changes the inner list. Null passes through both ways unchanged.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using nsoftware.core.j2cs;
using nsoftware.core;

namespace nsoftware.InShip {
	/// <summary>
	/// Same wrap-on-read and unwrap-on-write scheme as PackageDetailList: each read returns a new
	/// ServiceDetail over the same stored telronex40c7.
	/// </summary>
	public sealed class ServiceDetailList: ICloneable,IList<ServiceDetail>,IList{
 
		/// <summary>
		/// Count, IsSynchronized, SyncRoot and IsFixedSize all read straight from this list.
		/// </summary>
		private IList m_List = null;
		/// <summary>
		/// Only this wrapper checks the flag, and it is what IsReadOnly reports. It says nothing
		/// about whether the inner list itself accepts changes.
		/// </summary>
		private bool readOnly = false;

		internal ServiceDetailList(IList list, bool readOnly) : base() {
			m_List = list;
			this.readOnly = readOnly;
		}

		
		public void Add(ServiceDetail value) {

			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Add(UnwrapHelper(value));
		}
		public bool Contains(ServiceDetail value) {
			return m_List.Contains(UnwrapHelper(value));
		}
		public int IndexOf(ServiceDetail value) {
			return m_List.IndexOf(UnwrapHelper(value));
		}
		public void Insert(int index, ServiceDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}
		public bool Remove(ServiceDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			// The returned bool comes from Contains, which runs first because IList.Remove reports
			// nothing.
			bool ret = m_List.Contains(UnwrapHelper(value));
			m_List.Remove(UnwrapHelper(value));
			return ret;
		}
		public void CopyTo(ServiceDetail[] array, int index) {
			// Copying also ends when index reaches array.Length. For example, four items copied
			// from index 2 into a 5-slot array fill slots 2 to 4, and the fourth item is not
			// written.
			IEnumerator enumerator = GetEnumerator();
			while(enumerator.MoveNext() && index < array.Length)	array.SetValue(WrapHelper(enumerator.Current), index++);
		}
		public IEnumerator<ServiceDetail> GetEnumerator() {
			return new ServiceDetailEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap));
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
			// This overload reads the raw stored objects, so here WrapHelper builds a new
			// ServiceDetail for each item.
			IEnumerator enumerator = m_List.GetEnumerator();
			while(enumerator.MoveNext() && index < array.Length) array.SetValue(WrapHelper(enumerator.Current), index++);
		}

		/// <summary>
		/// Items that are already ServiceDetail pass through unchanged; anything else must be an
		/// telronex40c7 or the cast throws.
		/// </summary>
		private static object Wrap(object o) {
			if (o is ServiceDetail) return o;
			else return new ServiceDetail((telronex40c7)o);
		}
 
		/// <summary>
		/// A telronex40c7 is returned as is, and anything else is cast to ServiceDetail.
		/// Add(object) with a string therefore throws InvalidCastException.
		/// </summary>
		private static object Unwrap(object o) {
			if (o is telronex40c7) return o;
			else return ((ServiceDetail)o).Unwrap();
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

		public void AddRange(ServiceDetailList coll) {
			// The result of ServiceDetail.Clone is added, not the item from coll; a read-only
			// target throws on the first item.
			foreach (ServiceDetail o in coll) Add((ServiceDetail)o.Clone());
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
		
		public ServiceDetail this[int index] {
			get { return (ServiceDetail) WrapHelper(m_List[index]); }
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
				// this[i] wraps the stored item, Clone wraps a cloned inner object, and
				// UnwrapHelper takes that object back out. As a result, l holds only telronex40c7
				// values.
				l.Add(UnwrapHelper(this[i].Clone()));
			}
			return new ServiceDetailList(l, readOnly);
		}
	}


	/// <summary>
	/// Creates a wrapper only when Current is read, so each read gives a new ServiceDetail over the
	/// same stored telronex40c7.
	/// </summary>
	public class ServiceDetailEnumerator : IEnumerator<ServiceDetail> {	

		/// <summary>
		/// The list passes in a delegate over its static Wrap, so Current returns ServiceDetail
		/// values unchanged and wraps telronex40c7 values.
		/// </summary>
		readonly ObjectTransform Wrap;
		IEnumerator m_Enumerator = null;
 
		internal ServiceDetailEnumerator(IEnumerator enumerator, ObjectTransform wrap) : base () {
			m_Enumerator = enumerator;
			Wrap = wrap;
		}
 
		protected object WrapHelper(object o) {
			return o == null ? null : Wrap(o);
		}
		public ServiceDetail Current { get { return (ServiceDetail) WrapHelper(m_Enumerator.Current); } }

		object IEnumerator.Current { get { return WrapHelper(m_Enumerator.Current); } }

		public bool MoveNext() {
			return m_Enumerator.MoveNext();
		}
 
		public void Reset() {
			m_Enumerator.Reset();
		}

		public void Dispose() {
			// After this, MoveNext, Current and Reset dereference a null field and throw
			// NullReferenceException.
			m_Enumerator = null;
		}
	}


}
