/*
 * Presents inner records as public objects and as typed lists of them. SEDDetail and USPSAccount
 * each hold one inner object and route every property through it. The three list classes keep only
 * inner objects in a backing IList: whatever is written is unwrapped, and whatever is read is
 * wrapped. Their enumerators apply the same wrap delegate on each Current. A readOnly flag, fixed
 * at construction, gates every mutating member, while lookups and reads always work; Clone on a
 * list clones each element into a fresh telronex40j, so the copy shares no element with its
 * source.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using nsoftware.core;
using nsoftware.core.j2cs;

namespace nsoftware.InShip
{
	/// <summary>
	/// List view over records of the inner telronex40er type; elements are stored unwrapped and
	/// wrapped in a new ReferenceDetail on every read, so two reads of one slot give different
	/// wrapper objects.
	/// </summary>
	public sealed class ReferenceDetailList : ICloneable, IList<ReferenceDetail>, IList
	{
		/// <summary>
		/// Backing store of inner telronex40er objects or nulls; a wrapper passed in is never kept
		/// here, only its inner object.
		/// </summary>
		IList m_List = null;
		/// <summary>
		/// IsReadOnly reports this flag rather than the backing list's own state, so writes can be
		/// refused even when the inner list would accept them.
		/// </summary>
		bool readOnly = false;

		/// <summary>
		/// Keeps the given list by reference without copying it, so this view and every other
		/// holder of that list see the same changes.
		/// </summary>
		internal ReferenceDetailList(IList list, bool readOnly) {
			m_List = list;
			this.readOnly = readOnly;
		}

		public void Add(ReferenceDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			// Only the inner object is stored, so later edits made through value show up in the
			// list element, and edits to the element show up in value.
			m_List.Add(UnwrapHelper(value));
		}

		public bool Contains(ReferenceDetail value) {
			// Matching runs on inner objects, so a wrapper got from this[i] is found even though
			// it is not the instance that was added.
			return m_List.Contains(UnwrapHelper(value));
		}

		public int IndexOf(ReferenceDetail value) {
			return m_List.IndexOf(UnwrapHelper(value));
		}

		public void Insert(int index, ReferenceDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}

		public bool Remove(ReferenceDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			// The presence test comes first because IList.Remove returns nothing; the result says
			// whether a match existed before removal.
			bool contains = m_List.Contains(UnwrapHelper(value));
			m_List.Remove(UnwrapHelper(value));
			return contains;
		}

		public void CopyTo(ReferenceDetail[] array, int index) {
			IEnumerator e = GetEnumerator();
			// Stops quietly when the array is full instead of throwing: with 3 elements, an array
			// of length 4 and index 2, elements 0 and 1 land in slots 2 and 3, and element 2 is
			// dropped.
			while (e.MoveNext() && index < array.Length)
				array.SetValue(WrapHelper(e.Current), index++);
		}

		public IEnumerator<ReferenceDetail> GetEnumerator() {
			// Hands the static Wrap over as the ObjectTransform, so each Current yields a fresh
			// ReferenceDetail over the stored inner object.
			return new ReferenceDetailEnumerator(m_List.GetEnumerator(), Wrap);
		}

		public int Add(object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			// Returns whatever position the backing list reports for the new element.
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
			// Non-generic indexer reached through an IList cast; it takes the same wrap and unwrap
			// path as the typed indexer.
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
			// Reads the backing list directly, so each element is wrapped once; the typed overload
			// gets elements already wrapped by its enumerator.
			IEnumerator e = m_List.GetEnumerator();
			while (e.MoveNext() && index < array.Length)
				array.SetValue(WrapHelper(e.Current), index++);
		}

		/// <summary>
		/// Elements that are already wrappers pass through unchanged; any other non-null object
		/// must be a telronex40er, or the cast throws InvalidCastException.
		/// </summary>
		static object Wrap(object o) {
			if (o is ReferenceDetail) return o;
			return new ReferenceDetail((telronex40er)o);
		}

		/// <summary>
		/// Inverse of Wrap: inner objects pass through, wrappers give up their inner object, and a
		/// value of any other type fails the cast.
		/// </summary>
		static object Unwrap(object o) {
			if (o is telronex40er) return o;
			return ((ReferenceDetail)o).Unwrap();
		}

		object WrapHelper(object o) {
			// The null test is needed because Wrap(null) would build a ReferenceDetail around a
			// null inner object instead of returning null.
			return o == null ? null : Wrap(o);
		}

		object UnwrapHelper(object o) {
			// Without this test, Unwrap would cast null to ReferenceDetail and call Unwrap on it,
			// throwing NullReferenceException; with it, null is stored as null.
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

		public void AddRange(ReferenceDetailList coll) {
			// Each source item is cloned, so the two lists hold separate inner objects. Items go
			// through Add, so a read-only target throws on the first item, while an empty source
			// adds nothing and raises nothing.
			foreach (ReferenceDetail item in coll)
				this.Add((ReferenceDetail)item.Clone());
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

		public ReferenceDetail this[int index] {
			// Builds a new wrapper on every read; an index out of range fails in the backing list.
			get { return (ReferenceDetail)WrapHelper(m_List[index]); }
			set {
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				// Stores the inner object of value, so the slot and the caller's wrapper share one
				// record from then on.
				m_List[index] = UnwrapHelper(value);
			}
		}

		IEnumerator IEnumerable.GetEnumerator() {
			// Gives the same Wrap to telronex40fa, which serves enumeration through the
			// non-generic IEnumerable interface.
			return new telronex40fa(m_List.GetEnumerator(), Wrap);
		}

		public object Clone() {
			// This local m_List hides the field; because it is a new telronex40j, the copy never
			// shares the source's backing list.
			nsoftware.core.j2cs.telronex40j m_List = new nsoftware.core.j2cs.telronex40j();
			for (int i = 0; i < Count; ++i) {
				// Each element is cloned through its wrapper and then unwrapped, so only the inner
				// copy is stored.
				m_List.Add(UnwrapHelper(this[i].Clone()));
			}
			// The copy keeps the source's read-only flag.
			return new ReferenceDetailList(m_List, readOnly);
		}
	}
	/// <summary>
	/// Turns a non-generic enumerator over inner objects into one that yields ReferenceDetail,
	/// applying the wrap delegate whenever Current is read.
	/// </summary>
	public class ReferenceDetailEnumerator : IEnumerator<ReferenceDetail>
	{
		IEnumerator m_Enumerator = null;

		internal ReferenceDetailEnumerator(IEnumerator enumerator, ObjectTransform wrap) {
			m_Enumerator = enumerator;
			Wrap = wrap;
		}

		/// <summary>
		/// Supplied by the constructor; ReferenceDetailList passes its static Wrap here.
		/// </summary>
		private ObjectTransform Wrap = null;

		protected object WrapHelper(object o) {
			return o == null ? null : Wrap(o);
		}

		public ReferenceDetail Current {
			// Wraps on each access, so reading Current twice at one position gives two distinct
			// wrappers over the same inner object.
			get { return (ReferenceDetail)WrapHelper(m_Enumerator.Current); }
		}

		object IEnumerator.Current {
			get { return WrapHelper(m_Enumerator.Current); }
		}

		public bool MoveNext() {
			// Position and Reset belong entirely to the inner enumerator; this class keeps no
			// state of its own besides it.
			return m_Enumerator.MoveNext();
		}

		public void Reset() {
			m_Enumerator.Reset();
		}

		public void Dispose() {
			// Only drops the inner enumerator without disposing it; any later MoveNext, Reset or
			// Current throws NullReferenceException.
			m_Enumerator = null;
		}
	}
	/// <summary>
	/// Public face of an inner telronex40es record. Each property forwards to it, and setters turn
	/// telronex40eh into InShipException.
	/// </summary>
	[System.ComponentModel.TypeConverterAttribute(typeof(System.ComponentModel.ExpandableObjectConverter))]
	public class SEDDetail : ICloneable, IDisposable, IDescriptiveObject
	{
		/// <summary>
		/// The inner record; it is null after Dispose, and from then on every property access
		/// throws NullReferenceException.
		/// </summary>
		telronex40es obj = null;

		public SEDDetail() {
			// The starting values come from the inner default constructor.
			obj = new telronex40es();
		}

		/// <summary>
		/// The public overloads pass their arguments straight to the matching telronex40es
		/// constructor, which decides what each field holds.
		/// </summary>
		public SEDDetail(bool filedByUPS, string pointOfOrigin, string transportType, int inBondCode, string entryNumber, string licenseNumber, string licenseDate, string shipperTaxId) {
			obj = new telronex40es(filedByUPS, pointOfOrigin, transportType, inBondCode, entryNumber, licenseNumber, licenseDate, shipperTaxId);
		}

		public SEDDetail(bool filedByUPS, string pointOfOrigin, string transportType, int inBondCode, string licenseNumber, string licenseDate, string shipperTaxId) {
			obj = new telronex40es(filedByUPS, pointOfOrigin, transportType, inBondCode, licenseNumber, licenseDate, shipperTaxId);
		}

		public SEDDetail(bool filedByUPS, string pointOfOrigin, string transportType, int inBondCode, string entryNumber, int exceptionCode, string ECCNNumber, string shipperTaxId) {
			obj = new telronex40es(filedByUPS, pointOfOrigin, transportType, inBondCode, entryNumber, exceptionCode, ECCNNumber, shipperTaxId);
		}

		public SEDDetail(bool filedByUPS, string pointOfOrigin, string transportType, int inBondCode, int exceptionCode, string ECCNNumber, string shipperTaxId) {
			obj = new telronex40es(filedByUPS, pointOfOrigin, transportType, inBondCode, exceptionCode, ECCNNumber, shipperTaxId);
		}

		public SEDDetail(bool filedByUPS, string pointOfOrigin, string transportType, int inBondCode, int exceptionCode, string shipperTaxId) {
			obj = new telronex40es(filedByUPS, pointOfOrigin, transportType, inBondCode, exceptionCode, shipperTaxId);
		}

		/// <summary>
		/// Used by the list wrap path: it keeps the given inner object without copying it, so edits
		/// through this wrapper change the list's element.
		/// </summary>
		internal SEDDetail(telronex40es obj) {
			this.obj = obj;
		}

		/// <summary>
		/// Lets the list classes store and compare the inner record itself.
		/// </summary>
		internal telronex40es Unwrap() {
			return obj;
		}

		/// <summary>
		/// DefaultValue only informs designers and serializers; it does not set the value, which
		/// always comes from the inner object.
		/// </summary>
		[System.ComponentModel.DefaultValue("")]
		public string ECCNNumber {
			get { return obj.j(); }
			set {
				try { obj.j(value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		[System.ComponentModel.DefaultValue("")]
		public string EntryNumber {
			get { return obj.h(); }
			set {
				try { obj.h(value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		[System.ComponentModel.DefaultValue(TExceptionCodes.ecUnspecified)]
		public TExceptionCodes ExceptionCode {
			// The stored integer is cast back without validation, so a number with no named
			// TExceptionCodes member comes back as that bare value.
			get { return (TExceptionCodes)obj.d(); }
			set {
				try { obj.d((int)value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		[System.ComponentModel.DefaultValue(false)]
		public bool FiledByUPS {
			get { return obj.g(); }
			set {
				try { obj.g(value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		[System.ComponentModel.DefaultValue(TInBondCodes.ibcNotInBond)]
		public TInBondCodes InBondCode {
			// Uses the same unchecked int-to-enum cast as ExceptionCode.
			get { return (TInBondCodes)obj.c(); }
			set {
				try { obj.c((int)value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		[System.ComponentModel.DefaultValue("")]
		public string LicenseDate {
			get { return obj.e(); }
			set {
				try { obj.e(value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		[System.ComponentModel.DefaultValue("")]
		public string LicenseNumber {
			get { return obj.k(); }
			set {
				try { obj.k(value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		[System.ComponentModel.DefaultValue("")]
		public string PointOfOrigin {
			get { return obj.b(); }
			set {
				try { obj.b(value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		[System.ComponentModel.DefaultValue("")]
		public string ShipperTaxId {
			get { return obj.i(); }
			set {
				try { obj.i(value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		[System.ComponentModel.DefaultValue("Air")]
		public string TransportType {
			get { return obj.f(); }
			set {
				try { obj.f(value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		public void Dispose() {
			// Disposes the inner record only if its runtime type implements IDisposable; a wrapper
			// read from a list shares that record with the list.
			if (obj != null && (object)obj is IDisposable)
				((IDisposable)(object)obj).Dispose();
			// Cleared in every case, so this wrapper no longer reaches the record.
			obj = null;
		}

		public object Clone() {
			// Copies the inner record through its own Clone, so how deep the copy goes is decided
			// by telronex40es.
			return new SEDDetail((telronex40es)obj.Clone());
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		public string[] GetDescriptiveProps() {
			// Falls back to an empty array when the inner record does not implement
			// IDescriptiveObject.
			if (obj is IDescriptiveObject)
				return ((IDescriptiveObject)obj).GetDescriptiveProps();
			return new string[0];
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		public bool GetShouldSerialize() {
			// Returns false when the inner record does not implement IDescriptiveObject.
			if (obj is IDescriptiveObject)
				return ((IDescriptiveObject)obj).GetShouldSerialize();
			return false;
		}
	}

	/// <summary>
	/// Same wrapping list as ReferenceDetailList, for SEDDetail and its inner telronex40es.
	/// </summary>
	public sealed class SEDDetailList : ICloneable, IList<SEDDetail>, IList
	{
		/// <summary>
		/// Holds inner telronex40es objects or nulls, never SEDDetail wrappers.
		/// </summary>
		IList m_List = null;
		bool readOnly = false;

		internal SEDDetailList(IList list, bool readOnly) {
			m_List = list;
			this.readOnly = readOnly;
		}

		public void Add(SEDDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Add(UnwrapHelper(value));
		}

		public bool Contains(SEDDetail value) {
			return m_List.Contains(UnwrapHelper(value));
		}

		public int IndexOf(SEDDetail value) {
			return m_List.IndexOf(UnwrapHelper(value));
		}

		public void Insert(int index, SEDDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}

		public bool Remove(SEDDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			// Unwraps twice, once for the presence test and once for removal; for a given wrapper,
			// both calls give the same inner object.
			bool contains = m_List.Contains(UnwrapHelper(value));
			m_List.Remove(UnwrapHelper(value));
			return contains;
		}

		public void CopyTo(SEDDetail[] array, int index) {
			IEnumerator e = GetEnumerator();
			// Values from this enumerator are already SEDDetail, so WrapHelper returns them
			// unchanged.
			while (e.MoveNext() && index < array.Length)
				array.SetValue(WrapHelper(e.Current), index++);
		}

		public IEnumerator<SEDDetail> GetEnumerator() {
			return new SEDDetailEnumerator(m_List.GetEnumerator(), Wrap);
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
			IEnumerator e = m_List.GetEnumerator();
			while (e.MoveNext() && index < array.Length)
				array.SetValue(WrapHelper(e.Current), index++);
		}

		/// <summary>
		/// The cast throws if an element is neither SEDDetail nor telronex40es.
		/// </summary>
		static object Wrap(object o) {
			if (o is SEDDetail) return o;
			return new SEDDetail((telronex40es)o);
		}

		static object Unwrap(object o) {
			if (o is telronex40es) return o;
			// A wrapper that was disposed earlier yields a null inner object here, and that null
			// is stored as a null element.
			return ((SEDDetail)o).Unwrap();
		}

		object WrapHelper(object o) {
			return o == null ? null : Wrap(o);
		}

		object UnwrapHelper(object o) {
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

		public void AddRange(SEDDetailList coll) {
			// Clones before adding, so later disposing or editing a source item leaves this list
			// untouched.
			foreach (SEDDetail item in coll)
				this.Add((SEDDetail)item.Clone());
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

		public SEDDetail this[int index] {
			get { return (SEDDetail)WrapHelper(m_List[index]); }
			set {
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				m_List[index] = UnwrapHelper(value);
			}
		}

		IEnumerator IEnumerable.GetEnumerator() {
			return new telronex40fa(m_List.GetEnumerator(), Wrap);
		}

		public object Clone() {
			// Goes by index through the typed indexer, so each element is wrapped, cloned and
			// unwrapped in turn; an empty list gives an empty copy.
			nsoftware.core.j2cs.telronex40j m_List = new nsoftware.core.j2cs.telronex40j();
			for (int i = 0; i < Count; ++i) {
				m_List.Add(UnwrapHelper(this[i].Clone()));
			}
			return new SEDDetailList(m_List, readOnly);
		}
	}
	/// <summary>
	/// Enumerator returned by SEDDetailList.GetEnumerator; it wraps an element only when Current is
	/// read.
	/// </summary>
	public class SEDDetailEnumerator : IEnumerator<SEDDetail>
	{
		IEnumerator m_Enumerator = null;

		internal SEDDetailEnumerator(IEnumerator enumerator, ObjectTransform wrap) {
			m_Enumerator = enumerator;
			Wrap = wrap;
		}

		private ObjectTransform Wrap = null;

		protected object WrapHelper(object o) {
			return o == null ? null : Wrap(o);
		}

		public SEDDetail Current {
			get { return (SEDDetail)WrapHelper(m_Enumerator.Current); }
		}

		object IEnumerator.Current {
			get { return WrapHelper(m_Enumerator.Current); }
		}

		public bool MoveNext() {
			return m_Enumerator.MoveNext();
		}

		public void Reset() {
			m_Enumerator.Reset();
		}

		public void Dispose() {
			// Makes the enumerator unusable without disposing the inner enumerator.
			m_Enumerator = null;
		}
	}
	/// <summary>
	/// Account settings wrapped over an inner telronex40bq. The Password value is kept in the inner
	/// object and returned by the getter as is.
	/// </summary>
	[System.ComponentModel.TypeConverterAttribute(typeof(System.ComponentModel.ExpandableObjectConverter))]
	public class USPSAccount : ICloneable, IDisposable, IDescriptiveObject
	{
		/// <summary>
		/// Inner account record; Clone copies it and Dispose releases it.
		/// </summary>
		telronex40bq obj = null;

		public USPSAccount() {
			obj = new telronex40bq();
		}

		internal USPSAccount(telronex40bq obj) {
			this.obj = obj;
		}

		internal telronex40bq Unwrap() {
			return obj;
		}

		[System.ComponentModel.DefaultValue("")]
		public string AccountNumber {
			// Reads and writes use different inner methods (d to read, b to write), and the other
			// properties follow the same split; check both sides when changing either.
			get { return obj.d(); }
			set {
				try { obj.b(value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		[System.ComponentModel.DefaultValue("")]
		public string Password {
			get { return obj.e(); }
			set {
				try { obj.d(value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		[System.ComponentModel.DefaultValue("https://secure.shippingapis.com/ShippingAPI.dll")]
		public string Server {
			// The DefaultValue above is only a designer hint; the actual starting server comes
			// from the inner default constructor.
			get { return obj.a(); }
			set {
				try { obj.c(value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		[System.ComponentModel.DefaultValue("")]
		public string UserId {
			get { return obj.b(); }
			set {
				try { obj.a(value); }
				catch (telronex40eh e) { throw new InShipException(e); }
			}
		}

		/// <summary>
		/// Follows the same disposal rule as SEDDetail.Dispose: the inner record is disposed if it
		/// can be, and the reference is always cleared.
		/// </summary>
		public void Dispose() {
			if (obj != null && (object)obj is IDisposable)
				((IDisposable)(object)obj).Dispose();
			obj = null;
		}

		public object Clone() {
			return new USPSAccount((telronex40bq)obj.Clone());
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		public string[] GetDescriptiveProps() {
			if (obj is IDescriptiveObject)
				return ((IDescriptiveObject)obj).GetDescriptiveProps();
			return new string[0];
		}

		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		public bool GetShouldSerialize() {
			if (obj is IDescriptiveObject)
				return ((IDescriptiveObject)obj).GetShouldSerialize();
			return false;
		}
	}

	/// <summary>
	/// Typed list view over inner telronex40bq records, built the same way as the two list classes
	/// above.
	/// </summary>
	public sealed class USPSAccountList : ICloneable, IList<USPSAccount>, IList
	{
		IList m_List = null;
		bool readOnly = false;

		internal USPSAccountList(IList list, bool readOnly) {
			m_List = list;
			this.readOnly = readOnly;
		}

		public void Add(USPSAccount value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Add(UnwrapHelper(value));
		}

		public bool Contains(USPSAccount value) {
			return m_List.Contains(UnwrapHelper(value));
		}

		public int IndexOf(USPSAccount value) {
			return m_List.IndexOf(UnwrapHelper(value));
		}

		public void Insert(int index, USPSAccount value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}

		public bool Remove(USPSAccount value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			// Returns true only if a match existed before removal; the backing list decides how a
			// match is found.
			bool contains = m_List.Contains(UnwrapHelper(value));
			m_List.Remove(UnwrapHelper(value));
			return contains;
		}

		public void CopyTo(USPSAccount[] array, int index) {
			IEnumerator e = GetEnumerator();
			while (e.MoveNext() && index < array.Length)
				array.SetValue(WrapHelper(e.Current), index++);
		}

		public IEnumerator<USPSAccount> GetEnumerator() {
			return new USPSAccountEnumerator(m_List.GetEnumerator(), Wrap);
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
			IEnumerator e = m_List.GetEnumerator();
			while (e.MoveNext() && index < array.Length)
				array.SetValue(WrapHelper(e.Current), index++);
		}

		static object Wrap(object o) {
			if (o is USPSAccount) return o;
			// Each read creates a new USPSAccount, so comparing by reference two wrappers read
			// from one slot never finds them equal.
			return new USPSAccount((telronex40bq)o);
		}

		static object Unwrap(object o) {
			if (o is telronex40bq) return o;
			// Keeps the inner record itself, so Contains and IndexOf still find an element through
			// a wrapper that was read earlier.
			return ((USPSAccount)o).Unwrap();
		}

		object WrapHelper(object o) {
			return o == null ? null : Wrap(o);
		}

		object UnwrapHelper(object o) {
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

		public void AddRange(USPSAccountList coll) {
			foreach (USPSAccount item in coll)
				this.Add((USPSAccount)item.Clone());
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

		public USPSAccount this[int index] {
			get { return (USPSAccount)WrapHelper(m_List[index]); }
			set {
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				m_List[index] = UnwrapHelper(value);
			}
		}

		IEnumerator IEnumerable.GetEnumerator() {
			return new telronex40fa(m_List.GetEnumerator(), Wrap);
		}

		public object Clone() {
			// Builds the copy in a fresh telronex40j, not in this list's backing store.
			nsoftware.core.j2cs.telronex40j m_List = new nsoftware.core.j2cs.telronex40j();
			for (int i = 0; i < Count; ++i) {
				m_List.Add(UnwrapHelper(this[i].Clone()));
			}
			return new USPSAccountList(m_List, readOnly);
		}
	}
	/// <summary>
	/// Yields USPSAccount wrappers by applying the wrap delegate on each Current read.
	/// </summary>
	public class USPSAccountEnumerator : IEnumerator<USPSAccount>
	{
		IEnumerator m_Enumerator = null;

		internal USPSAccountEnumerator(IEnumerator enumerator, ObjectTransform wrap) {
			m_Enumerator = enumerator;
			Wrap = wrap;
		}

		private ObjectTransform Wrap = null;

		protected object WrapHelper(object o) {
			return o == null ? null : Wrap(o);
		}

		public USPSAccount Current {
			get { return (USPSAccount)WrapHelper(m_Enumerator.Current); }
		}

		object IEnumerator.Current {
			get { return WrapHelper(m_Enumerator.Current); }
		}

		public bool MoveNext() {
			return m_Enumerator.MoveNext();
		}

		public void Reset() {
			m_Enumerator.Reset();
		}

		public void Dispose() {
			// After this call, any use of the enumerator throws NullReferenceException.
			m_Enumerator = null;
		}
	}
} // end nsoftware.InShip

/// <summary>
/// Declared outside the namespace and visible only within this assembly.
/// </summary>
internal class LookupTables
{
	/// <summary>
	/// Static and without an initializer, so it holds null until something assigns it.
	/// </summary>
	internal static Dictionary<string, int> NameIndex;
}
