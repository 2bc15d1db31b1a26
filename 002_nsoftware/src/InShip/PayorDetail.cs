/*
 * Presents a payment-party record as PayorDetail, which forwards each property to a held
 * telronex40ax and converts telronex40eh from setters into InShipException. PayorType is stored as
 * an int inside and exposed as TPayorTypes through plain casts. PayorDetailList keeps telronex40ax
 * objects in an untyped IList. It unwraps values on the way in and wraps them in fresh PayorDetail
 * objects on the way out, and it refuses mutation when built read-only. PayorDetailEnumerator
 * performs the same wrapping during typed iteration.
 */
namespace nsoftware.InShip {
    using nsoftware.InShip;
    using System;
    using nsoftware.core;
    using System.ComponentModel;
    using System.Collections;
    using System.Collections.Generic;
    
    /// <summary>
    /// The PayorDetail type.
    /// </summary>
    [System.ComponentModel.TypeConverterAttribute(typeof(System.ComponentModel.ExpandableObjectConverter))]
    public class PayorDetail : System.ICloneable, System.IDisposable, nsoftware.core.IDescriptiveObject {
        /// <summary>
        /// Every property, Clone and Dispose depends on this object. Once Dispose sets it to null,
        /// any property access throws NullReferenceException.
        /// </summary>
        private telronex40ax obj = null;
        
        /// <summary>
        /// Default constructor for PayorDetail
        /// </summary>
        public PayorDetail() {
            // Both public constructors create a new telronex40ax. The three-argument form passes
            // the payor type as a raw int, unchecked here.
            this.obj = new telronex40ax();
        }
        
        /// <summary>
        /// Constructor for PayorDetail
        /// </summary>
        public PayorDetail(int payorType, string accountNumber, string countryCode) {
            this.obj = new telronex40ax(payorType, accountNumber, countryCode);
        }
        
        /// <summary>
        /// Wraps an existing inner object without copying it; the list and Clone rely on this.
        /// </summary>
        internal PayorDetail(telronex40ax obj) {
            this.obj = obj;
        }
        
        /// <summary>
        /// Returns the inner object itself, which the list stores. Later edits through this wrapper
        /// therefore change the list entry.
        /// </summary>
        internal telronex40ax Unwrap() {
            return this.obj;
        }
        
        /// <summary>
        /// DefaultValue informs designers and serializers only; the actual starting value is
        /// whatever telronex40ax sets.
        /// </summary>
        [System.ComponentModel.DefaultValueAttribute("")]
        public string AccountNumber {
            get {
                // Reading and writing go through different inner members (h reads, e writes). Keep
                // each pair matched when editing a property.
                return this.obj.h();
            }
            set {
                // Only telronex40eh becomes InShipException, with the original kept inside. Other
                // exceptions pass through unchanged, and getters do no translating.
                try {
                    this.obj.e(value);
                }
                catch (telronex40eh ex) {
                    throw new InShipException(ex);
                }
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Address1 {
            get {
                return this.obj.e();
            }
            set {
                try {
                    this.obj.b(value);
                }
                catch (telronex40eh ex) {
                    throw new InShipException(ex);
                }
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Address2 {
            get {
                return this.obj.f();
            }
            set {
                try {
                    this.obj.c(value);
                }
                catch (telronex40eh ex) {
                    throw new InShipException(ex);
                }
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string City {
            get {
                return this.obj.b();
            }
            set {
                try {
                    this.obj.a(value);
                }
                catch (telronex40eh ex) {
                    throw new InShipException(ex);
                }
            }
        }
        
        /// <summary>
        /// Unlike the other string properties, the designer default here is "US". The attribute
        /// does not assign it; it only marks "US" as the unchanged value.
        /// </summary>
        [System.ComponentModel.DefaultValueAttribute("US")]
        public string CountryCode {
            get {
                return this.obj.d();
            }
            set {
                try {
                    this.obj.h(value);
                }
                catch (telronex40eh ex) {
                    throw new InShipException(ex);
                }
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Name {
            get {
                return this.obj.j();
            }
            set {
                try {
                    this.obj.g(value);
                }
                catch (telronex40eh ex) {
                    throw new InShipException(ex);
                }
            }
        }
        
        /// <summary>
        /// The designer default is the ptSender member, so property grids show any other payor type
        /// as changed.
        /// </summary>
        [System.ComponentModel.DefaultValueAttribute(TPayorTypes.ptSender)]
        public TPayorTypes PayorType {
            get {
                // The inner int is cast to the enum without a range check. An int with no named
                // TPayorTypes member still comes back as an enum value.
                return ((TPayorTypes)(this.obj.g()));
            }
            set {
                try {
                    // The enum is passed on as its underlying int. Any rejection of an unsupported
                    // value would surface as telronex40eh, which is turned into InShipException
                    // here.
                    this.obj.a(((int)(value)));
                }
                catch (telronex40eh ex) {
                    throw new InShipException(ex);
                }
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string State {
            get {
                return this.obj.i();
            }
            set {
                try {
                    this.obj.f(value);
                }
                catch (telronex40eh ex) {
                    throw new InShipException(ex);
                }
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string ZipCode {
            get {
                return this.obj.c();
            }
            set {
                try {
                    this.obj.d(value);
                }
                catch (telronex40eh ex) {
                    throw new InShipException(ex);
                }
            }
        }
        
        /// <summary>
        /// Dispose method for PayorDetail
        /// </summary>
        public void Dispose() {
            // Disposes the inner object only if it implements IDisposable, then clears obj, so
            // repeated calls are harmless. A PayorDetail read from a list shares its inner object
            // with that entry.
            if (((this.obj != null) 
                        && (this.obj is System.IDisposable))) {
                ((System.IDisposable)(this.obj)).Dispose();
            }
            this.obj = null;
        }
        
        /// <summary>
        /// Creates a copy of this PayorDetail.
        /// </summary>
        public object Clone() {
            // The copy wraps whatever telronex40ax.Clone returns, so it does not share this
            // instance's obj.
            return new PayorDetail(((telronex40ax)(this.obj.Clone())));
        }
        
        /// <summary>
        /// Hidden from IntelliSense. It forwards to the inner object when that implements
        /// IDescriptiveObject, and otherwise gives an empty array.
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
            // Gives false when the inner object does not implement IDescriptiveObject.
            if ((this.obj is IDescriptiveObject)) {
                return ((IDescriptiveObject)(this.obj)).GetShouldSerialize();
            }
            else {
                return false;
            }
        }
    }
    
    public sealed class PayorDetailList : System.Collections.Generic.IList<PayorDetail>, System.Collections.IList, ICloneable {
        /// <summary>
        /// The store is the caller's list, used by reference. It holds telronex40ax objects, never
        /// PayorDetail wrappers.
        /// </summary>
        private System.Collections.IList m_List = null;
        /// <summary>
        /// Checked by each mutating member before m_List is touched; it is fixed at construction
        /// and copied by Clone.
        /// </summary>
        private bool readOnly = false;
        
        internal PayorDetailList(IList list, bool readOnly) {
            m_List = list;
            this.readOnly = readOnly;
        }
        
        public void Add(PayorDetail value) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            // Stores the inner object of the given PayorDetail, so the caller and the list share
            // one object afterwards. null is stored as null.
            m_List.Add(UnwrapHelper(value));
        }
        
        public bool Contains(PayorDetail value) {
            // Compares inner objects, so a wrapper freshly read from the list still matches its
            // entry.
            return m_List.Contains(UnwrapHelper(value));
        }
        
        public int IndexOf(PayorDetail value) {
            return m_List.IndexOf(UnwrapHelper(value));
        }
        
        public void Insert(int index, PayorDetail value) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            m_List.Insert(index, UnwrapHelper(value));
        }
        
        public bool Remove(PayorDetail value) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            // IList.Remove has no result, so presence is tested first. Removing an item that is
            // not there changes nothing and returns false.
            bool found = m_List.Contains(UnwrapHelper(value));
            m_List.Remove(UnwrapHelper(value));
            return found;
        }
        
        public void CopyTo(PayorDetail[] array, int index) {
            // Copying stops silently at the end of the array. With 4 items, index 2 and a 5-slot
            // array, items 0 to 2 go into slots 2 to 4 and item 3 is skipped.
            IEnumerator en = GetEnumerator();
            while (en.MoveNext() && index < array.Length)
                array.SetValue(WrapHelper(en.Current), index++);
        }
        
        public System.Collections.Generic.IEnumerator<PayorDetail> GetEnumerator() {
            // A new enumerator is made for each call. Wrap is applied lazily as items are read.
            return new PayorDetailEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap));
        }
        
        /// <summary>
        /// Accepts a PayorDetail or a bare telronex40ax. Any other type throws InvalidCastException
        /// inside Unwrap.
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
        
        /// <summary>
        /// Explicit indexer for IList callers; it wraps on read and unwraps on write, like the
        /// typed indexer.
        /// </summary>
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
            // Reads raw entries straight from m_List and wraps each one. null entries stay null,
            // and copying halts at the end of the array.
            IEnumerator en = m_List.GetEnumerator();
            while (en.MoveNext() && index < array.Length)
                array.SetValue(WrapHelper(en.Current), index++);
        }
        
        /// <summary>
        /// Values that are already PayorDetail are left alone; others are cast to telronex40ax and
        /// wrapped.
        /// </summary>
        private static object Wrap(object o) {
            if (o is PayorDetail)
                return o;
            return new PayorDetail((telronex40ax) o);
        }
        
        private static object Unwrap(object o) {
            if (o is telronex40ax)
                return o;
            return ((PayorDetail) o).Unwrap();
        }
        
        /// <summary>
        /// null is let through both helpers, so the list can hold null entries and return them as
        /// null.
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
        /// Each item is cloned before being added, so the lists do not share inner objects
        /// afterwards. Add performs the read-only check per item: an empty source is accepted even
        /// on a read-only list.
        /// </summary>
        public void AddRange(PayorDetailList coll) {
            PayorDetail o;
            foreach(PayorDetail tempLoopVar_o in coll)
            {
                o = tempLoopVar_o;
                Add((PayorDetail)o.Clone());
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
        
        public PayorDetail this[int index] {
            get {
                // A new wrapper is built on every read, so two reads of one index are not the same
                // reference, yet both act on one stored object.
                return (PayorDetail) WrapHelper(m_List[index]);
            }
            set {
                if (readOnly)
                    throw new NotSupportedException("Operation prohibited: list is read-only.");
                m_List[index] = UnwrapHelper(value);
            }
        }
        
        IEnumerator IEnumerable.GetEnumerator() {
            // Non-generic enumeration is given the same Wrap delegate.
            return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap));
        }
        
        public object Clone() {
            // Builds a new telronex40j by wrapping, cloning and unwrapping each entry in turn. The
            // new list keeps the source's readOnly setting.
            nsoftware.core.j2cs.telronex40j clone = new nsoftware.core.j2cs.telronex40j();
            for (int i = 0; (i < this.Count); i = (i + 1)) {
                clone.Add(UnwrapHelper(this[i].Clone()));
            }
            return new PayorDetailList(clone, this.readOnly);
        }
    }
    
    /// <summary>
    /// Turns an untyped enumerator into IEnumerator&lt;PayorDetail&gt; using the delegate passed by
    /// the list.
    /// </summary>
    public class PayorDetailEnumerator : IEnumerator<PayorDetail> {
        ObjectTransform Wrap;
        private IEnumerator m_Enumerator = null;
        
        internal PayorDetailEnumerator(IEnumerator enumerator, ObjectTransform wrap) {
            m_Enumerator = enumerator;
            this.Wrap = wrap;
        }
        
        protected object WrapHelper(object o) {
            return (o == null) ? null : this.Wrap(o);
        }
        
        public PayorDetail Current {
            get {
                // The entry is wrapped afresh on each access to Current.
                return (PayorDetail) WrapHelper(m_Enumerator.Current);
            }
        }
        
        object IEnumerator.Current {
            get {
                return WrapHelper(m_Enumerator.Current);
            }
        }
        
        public bool MoveNext() {
            // MoveNext and Reset pass straight through, so iteration order and the behaviour when
            // the list changes mid-loop follow m_List's enumerator.
            return m_Enumerator.MoveNext();
        }
        
        public void Reset() {
            m_Enumerator.Reset();
        }
        
        public void Dispose() {
            // Drops the inner enumerator reference without disposing it; the enumerator must not
            // be used afterwards.
            m_Enumerator = null;
        }
    }
}
