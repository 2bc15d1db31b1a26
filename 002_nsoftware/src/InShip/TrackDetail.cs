/*
 * Presents a tracking entry as TrackDetail, a read-only wrapper: each property only reads from a
 * held telronex40d5, and no public constructor exists, so instances come only from inside the
 * assembly or from Clone. TrackDetailList exposes an untyped IList of telronex40d5 objects as a
 * typed list. It wraps entries in new TrackDetail objects on the way out, unwraps them on the way
 * in, and enforces its readOnly flag on each mutating call. TrackDetailEnumerator wraps items
 * during typed iteration.
 */
namespace nsoftware.InShip {
    using nsoftware.InShip;
    using System;
    using nsoftware.core;
    using System.ComponentModel;
    using System.Collections;
    using System.Collections.Generic;
    
    /// <summary>
    /// The TrackDetail type.
    /// </summary>
    [System.ComponentModel.TypeConverterAttribute(typeof(System.ComponentModel.ExpandableObjectConverter))]
    public class TrackDetail : System.ICloneable, System.IDisposable, nsoftware.core.IDescriptiveObject {
        /// <summary>
        /// The only state. It is set by the internal constructor and cleared by Dispose, after
        /// which property reads throw NullReferenceException.
        /// </summary>
        private telronex40d5 obj = null;
        
        /// <summary>
        /// The sole constructor is internal, so callers obtain TrackDetail values from lists or by
        /// cloning, never by building one.
        /// </summary>
        internal TrackDetail(telronex40d5 obj) {
            this.obj = obj;
        }
        
        /// <summary>
        /// Returns the inner object itself, which is what the list stores.
        /// </summary>
        internal telronex40d5 Unwrap() {
            return this.obj;
        }
        
        /// <summary>
        /// The properties have getters only, so they have no translation into InShipException. Any
        /// exception from the inner member reaches the caller as it is.
        /// </summary>
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Address1 {
            get {
                // Each property maps to its own inner member; the names give no hint which is
                // which, so check the mapping before moving one.
                return this.obj.g();
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Address2 {
            get {
                return this.obj.i();
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string City {
            get {
                return this.obj.b();
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Company {
            get {
                return this.obj.m();
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string CountryCode {
            get {
                return this.obj.e();
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Date {
            // Date and Time are plain strings passed through as the inner object supplies them; no
            // parsing happens here.
            get {
                return this.obj.l();
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Exception {
            get {
                return this.obj.j();
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Location {
            get {
                return this.obj.f();
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Other {
            get {
                return this.obj.d();
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string State {
            get {
                return this.obj.k();
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Status {
            get {
                return this.obj.h();
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Time {
            get {
                return this.obj.a();
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string ZipCode {
            get {
                return this.obj.c();
            }
        }
        
        /// <summary>
        /// Dispose method for TrackDetail
        /// </summary>
        public void Dispose() {
            // Disposes the inner object only if it implements IDisposable and then clears obj, so
            // repeated calls do nothing. A wrapper taken from a list shares its inner object with
            // that entry.
            if (((this.obj != null) 
                        && (this.obj is System.IDisposable))) {
                ((System.IDisposable)(this.obj)).Dispose();
            }
            this.obj = null;
        }
        
        /// <summary>
        /// Creates a copy of this TrackDetail.
        /// </summary>
        public object Clone() {
            // Clone is the only public way to get a TrackDetail that does not share its inner
            // object with a list entry.
            return new TrackDetail(((telronex40d5)(this.obj.Clone())));
        }
        
        /// <summary>
        /// Hidden from IntelliSense. It forwards when the inner object implements
        /// IDescriptiveObject, and otherwise returns an empty array.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)]
        public string[] GetDescriptiveProps() {
            if ((this.obj is IDescriptiveObject)) {
                return ((IDescriptiveObject)(this.obj)).GetDescriptiveProps();
            }
            else {
                return new string[0];
            }
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)]
        public bool GetShouldSerialize() {
            // Falls back to false for an inner object that is not an IDescriptiveObject.
            if ((this.obj is IDescriptiveObject)) {
                return ((IDescriptiveObject)(this.obj)).GetShouldSerialize();
            }
            else {
                return false;
            }
        }
    }
    
    public sealed class TrackDetailList : System.Collections.Generic.IList<TrackDetail>, System.Collections.IList, ICloneable {
        /// <summary>
        /// Used as passed in, so changes made here and by the list's creator are seen by both. It
        /// stores telronex40d5 values, never wrappers.
        /// </summary>
        private System.Collections.IList m_List = null;
        /// <summary>
        /// Guards every mutating member and is copied by Clone. The entries themselves are
        /// read-only either way, since TrackDetail has no setters.
        /// </summary>
        private bool readOnly = false;
        
        internal TrackDetailList(IList list, bool readOnly) {
            m_List = list;
            this.readOnly = readOnly;
        }
        
        public void Add(TrackDetail value) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            // Stores the inner object of the given TrackDetail, so the caller and the list share
            // it. null is stored as null.
            m_List.Add(UnwrapHelper(value));
        }
        
        public bool Contains(TrackDetail value) {
            // Compares inner objects, so a wrapper just read from this list matches its entry.
            return m_List.Contains(UnwrapHelper(value));
        }
        
        public int IndexOf(TrackDetail value) {
            return m_List.IndexOf(UnwrapHelper(value));
        }
        
        public void Insert(int index, TrackDetail value) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            m_List.Insert(index, UnwrapHelper(value));
        }
        
        public bool Remove(TrackDetail value) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            // Presence is checked first because IList.Remove returns nothing. An absent item gives
            // false and leaves the list as it was.
            bool found = m_List.Contains(UnwrapHelper(value));
            m_List.Remove(UnwrapHelper(value));
            return found;
        }
        
        public void CopyTo(TrackDetail[] array, int index) {
            // Stops copying at the end of the array without error. With 3 items, index 1 and a
            // 3-slot array, items 0 and 1 fill slots 1 and 2, and item 2 is dropped.
            IEnumerator en = GetEnumerator();
            while (en.MoveNext() && index < array.Length)
                array.SetValue(WrapHelper(en.Current), index++);
        }
        
        public System.Collections.Generic.IEnumerator<TrackDetail> GetEnumerator() {
            // A fresh enumerator for each call; wrapping happens as each item is read.
            return new TrackDetailEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap));
        }
        
        /// <summary>
        /// Accepts a TrackDetail or a bare telronex40d5. Other types throw InvalidCastException
        /// from the cast in Unwrap.
        /// </summary>
        public int Add(object value) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            return m_List.Add(UnwrapHelper(value));
        }
        
        public bool Contains(object value) {
            return m_List.Contains(UnwrapHelper(value));
        }
        
        public int IndexOf(object value) {
            return m_List.IndexOf(UnwrapHelper(value));
        }
        
        public void Insert(int index, object value) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            m_List.Insert(index, UnwrapHelper(value));
        }
        
        object System.Collections.IList.this[int index] {
            get {
                return WrapHelper(m_List[index]);
            }
            set {
                if (readOnly)
                    throw new NotSupportedException("Operation prohibited: list is read-only.");
                m_List[index] = UnwrapHelper(value);
            }
        }
        
        public void Remove(object value) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            m_List.Remove(UnwrapHelper(value));
        }
        
        public void CopyTo(Array array, int index) {
            // Walks m_List directly and wraps raw entries. null stays null, and copying halts when
            // the array is full.
            IEnumerator en = m_List.GetEnumerator();
            while (en.MoveNext() && index < array.Length)
                array.SetValue(WrapHelper(en.Current), index++);
        }
        
        /// <summary>
        /// Existing TrackDetail values are returned unchanged; anything else is cast to
        /// telronex40d5 and wrapped.
        /// </summary>
        private static object Wrap(object o) {
            if (o is TrackDetail)
                return o;
            return new TrackDetail((telronex40d5) o);
        }
        
        private static object Unwrap(object o) {
            if (o is telronex40d5)
                return o;
            return ((TrackDetail) o).Unwrap();
        }
        
        /// <summary>
        /// null bypasses both helpers, so null entries round-trip as null.
        /// </summary>
        private object WrapHelper(object o) {
            return (o == null) ? null : Wrap(o);
        }
        
        private object UnwrapHelper(object o) {
            return (o == null) ? null : Unwrap(o);
        }
        
        public int Count {
            get {
                return m_List.Count;
            }
        }
        
        public bool IsSynchronized {
            get {
                return m_List.IsSynchronized;
            }
        }
        
        public object SyncRoot {
            get {
                return m_List.SyncRoot;
            }
        }
        
        /// <summary>
        /// Adds clones rather than the source items, so the two lists do not share inner objects.
        /// The per-item read-only check in Add means an empty source succeeds on a read-only list.
        /// </summary>
        public void AddRange(TrackDetailList coll) {
            TrackDetail o;
            foreach(TrackDetail tempLoopVar_o in coll)
            {
                o = tempLoopVar_o;
                Add((TrackDetail)o.Clone());
            }
        }
        
        public void Clear() {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            m_List.Clear();
        }
        
        public bool IsFixedSize {
            get {
                return m_List.IsFixedSize;
            }
        }
        
        public bool IsReadOnly {
            get {
                return readOnly;
            }
        }
        
        public void RemoveAt(int index) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            m_List.RemoveAt(index);
        }
        
        public TrackDetail this[int index] {
            get {
                // Every read creates a new wrapper, so reference comparison of two reads of one
                // index is false.
                return (TrackDetail) WrapHelper(m_List[index]);
            }
            set {
                if (readOnly)
                    throw new NotSupportedException("Operation prohibited: list is read-only.");
                m_List[index] = UnwrapHelper(value);
            }
        }
        
        IEnumerator IEnumerable.GetEnumerator() {
            // The non-generic enumerator is given the same Wrap delegate.
            return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap));
        }
        
        public object Clone() {
            // Makes a telronex40j of cloned inner objects by wrapping, cloning and unwrapping each
            // entry. It keeps this list's readOnly setting.
            nsoftware.core.j2cs.telronex40j clone = new nsoftware.core.j2cs.telronex40j();
            for (int i = 0; (i < this.Count); i = (i + 1)) {
                clone.Add(UnwrapHelper(this[i].Clone()));
            }
            return new TrackDetailList(clone, this.readOnly);
        }
    }
    
    /// <summary>
    /// Exposes an untyped enumerator as IEnumerator&lt;TrackDetail&gt; through the list's Wrap
    /// delegate.
    /// </summary>
    public class TrackDetailEnumerator : IEnumerator<TrackDetail> {
        ObjectTransform Wrap;
        private IEnumerator m_Enumerator = null;
        
        internal TrackDetailEnumerator(IEnumerator enumerator, ObjectTransform wrap) {
            m_Enumerator = enumerator;
            this.Wrap = wrap;
        }
        
        protected object WrapHelper(object o) {
            return (o == null) ? null : this.Wrap(o);
        }
        
        public TrackDetail Current {
            get {
                // Each read of Current wraps the entry again.
                return (TrackDetail) WrapHelper(m_Enumerator.Current);
            }
        }
        
        object IEnumerator.Current {
            get {
                return WrapHelper(m_Enumerator.Current);
            }
        }
        
        public bool MoveNext() {
            // MoveNext and Reset delegate directly, so order and the behaviour under concurrent
            // change come from m_List's enumerator.
            return m_Enumerator.MoveNext();
        }
        
        public void Reset() {
            m_Enumerator.Reset();
        }
        
        public void Dispose() {
            // Only the reference is dropped; the inner enumerator is not disposed, and this
            // enumerator cannot be used afterwards.
            m_Enumerator = null;
        }
    }
}
