/*
 * Presents a contact record as ContactDetail, a thin wrapper in which each property reads or
 * writes a held telronex40hp, and each setter turns a telronex40eh into an InShipException.
 * ContactDetailList gives a typed view over an untyped IList that stores the inner telronex40hp
 * objects. Values going in are unwrapped to their inner object, and values coming out are wrapped
 * in a new ContactDetail. A readOnly flag, fixed when the list is built, blocks each mutating
 * call. ContactDetailEnumerator applies the list's Wrap delegate as it iterates, so typed
 * enumeration yields ContactDetail values rather than the stored objects.
 */
namespace nsoftware.InShip {
    using nsoftware.InShip;
    using System;
    using nsoftware.core;
    using System.ComponentModel;
    using System.Collections;
    using System.Collections.Generic;
    
    /// <summary>
    /// The ContactDetail type.
    /// </summary>
    [System.ComponentModel.TypeConverterAttribute(typeof(System.ComponentModel.ExpandableObjectConverter))]
    public class ContactDetail : System.ICloneable, System.IDisposable, nsoftware.core.IDescriptiveObject {
        /// <summary>
        /// Holds every field value; all properties, Clone and Dispose go through it. It is null
        /// after Dispose, so any later property access throws NullReferenceException.
        /// </summary>
        private telronex40hp obj = null;
        
        /// <summary>
        /// Default constructor for ContactDetail
        /// </summary>
        public ContactDetail() {
            // Each public constructor builds a new telronex40hp and passes the given values
            // straight to it. This wrapper does no checking of its own.
            this.obj = new telronex40hp();
        }
        
        /// <summary>
        /// Constructor for ContactDetail
        /// </summary>
        public ContactDetail(string firstName, string lastName, string phone) {
            this.obj = new telronex40hp(firstName, lastName, phone);
        }
        
        /// <summary>
        /// Constructor for ContactDetail
        /// </summary>
        public ContactDetail(string firstName, string lastName, string phone, string email) {
            this.obj = new telronex40hp(firstName, lastName, phone, email);
        }
        
        /// <summary>
        /// Constructor for ContactDetail
        /// </summary>
        public ContactDetail(string firstName, string lastName, string phone, string email, string company) {
            this.obj = new telronex40hp(firstName, lastName, phone, email, company);
        }
        
        /// <summary>
        /// Used by the list and by Clone to wrap an existing inner object without copying it, so
        /// this wrapper and any other holder of obj share one state.
        /// </summary>
        internal ContactDetail(telronex40hp obj) {
            this.obj = obj;
        }
        
        /// <summary>
        /// Returns the inner object itself. The list stores exactly this value, so edits made later
        /// through the wrapper show up in the list entry.
        /// </summary>
        internal telronex40hp Unwrap() {
            return this.obj;
        }
        
        /// <summary>
        /// DefaultValue only tells designers and serializers which value counts as unchanged. It
        /// does not set the starting value, which is whatever the telronex40hp constructor leaves.
        /// </summary>
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Company {
            get {
                // Reading and writing use different inner members (i reads, e writes). Keep each
                // pair matched when touching a property, since the names give no hint.
                return this.obj.i();
            }
            set {
                // Only telronex40eh is translated, and the original is kept inside the
                // InShipException. Any other exception passes through unchanged, and getters have
                // no such wrapping.
                try {
                    this.obj.e(value);
                }
                catch (telronex40eh ex) {
                    throw new InShipException(ex);
                }
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Email {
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
        public string Fax {
            get {
                return this.obj.b();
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
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string FirstName {
            get {
                return this.obj.g();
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
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string LastName {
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
        public string MiddleInitial {
            get {
                return this.obj.c();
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
        
        [System.ComponentModel.DefaultValueAttribute("")]
        public string Phone {
            get {
                // Phone is one of the values the three-, four- and five-argument constructors
                // accept. Setting it later goes through the same translated path.
                return this.obj.a();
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
        
        /// <summary>
        /// Dispose method for ContactDetail
        /// </summary>
        public void Dispose() {
            // The inner object is disposed only when its type implements IDisposable. obj is
            // cleared either way, so a second Dispose call does nothing. A wrapper taken from a
            // list shares its inner object with the stored entry, so disposing it reaches that
            // entry too.
            if (((this.obj != null) 
                        && (this.obj is System.IDisposable))) {
                ((System.IDisposable)(this.obj)).Dispose();
            }
            this.obj = null;
        }
        
        /// <summary>
        /// Creates a copy of this ContactDetail.
        /// </summary>
        public object Clone() {
            // Wraps whatever telronex40hp.Clone returns in a new ContactDetail instead of sharing
            // this obj.
            return new ContactDetail(((telronex40hp)(this.obj.Clone())));
        }
        
        /// <summary>
        /// Hidden from IntelliSense. It delegates when the inner object implements
        /// IDescriptiveObject; otherwise it reports an empty array.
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
            // Same fallback: false when the inner object is not an IDescriptiveObject.
            if ((this.obj is IDescriptiveObject)) {
                return ((IDescriptiveObject)(this.obj)).GetShouldSerialize();
            }
            else {
                return false;
            }
        }
    }
    
    public sealed class ContactDetailList : System.Collections.Generic.IList<ContactDetail>, System.Collections.IList, ICloneable {
        /// <summary>
        /// The backing store is used as given, not copied, so changes made here and by the list's
        /// creator are visible to each other.
        /// </summary>
        private System.Collections.IList m_List = null;
        /// <summary>
        /// Set once in the constructor. Each mutating member checks it before touching m_List, and
        /// Clone carries it over.
        /// </summary>
        private bool readOnly = false;
        
        internal ContactDetailList(IList list, bool readOnly) {
            m_List = list;
            this.readOnly = readOnly;
        }
        
        public void Add(ContactDetail value) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            // The stored entry is the caller's inner object itself, so editing the passed
            // ContactDetail afterwards also edits the list entry. A null value is stored as null.
            m_List.Add(UnwrapHelper(value));
        }
        
        public bool Contains(ContactDetail value) {
            // Matching is done on inner objects, so a ContactDetail just read from this[i] is
            // found even though it is a different wrapper instance.
            return m_List.Contains(UnwrapHelper(value));
        }
        
        public int IndexOf(ContactDetail value) {
            return m_List.IndexOf(UnwrapHelper(value));
        }
        
        public void Insert(int index, ContactDetail value) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            m_List.Insert(index, UnwrapHelper(value));
        }
        
        public bool Remove(ContactDetail value) {
            if (readOnly)
                throw new NotSupportedException("Operation prohibited: list is read-only.");
            // Contains runs first because IList.Remove returns nothing. For example, removing an
            // absent item leaves the list unchanged and returns false.
            bool found = m_List.Contains(UnwrapHelper(value));
            m_List.Remove(UnwrapHelper(value));
            return found;
        }
        
        public void CopyTo(ContactDetail[] array, int index) {
            // Copying stops at the end of the array without error. With 5 items, index 3 and a
            // 6-slot array, items 0 to 2 land in slots 3 to 5 and the rest are skipped.
            IEnumerator en = GetEnumerator();
            while (en.MoveNext() && index < array.Length)
                array.SetValue(WrapHelper(en.Current), index++);
        }
        
        public System.Collections.Generic.IEnumerator<ContactDetail> GetEnumerator() {
            // Each call gets a fresh enumerator over m_List. Wrap runs as each item is read, not
            // ahead of time.
            return new ContactDetailEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap));
        }
        
        /// <summary>
        /// The untyped members accept either a ContactDetail or a telronex40hp, because Unwrap
        /// passes telronex40hp through. Any other type fails the cast in Unwrap with
        /// InvalidCastException.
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
            // Unlike the typed overload, this one reads m_List directly and wraps each raw entry.
            // A null entry stays null, and copying also stops at the end of the array.
            IEnumerator en = m_List.GetEnumerator();
            while (en.MoveNext() && index < array.Length)
                array.SetValue(WrapHelper(en.Current), index++);
        }
        
        /// <summary>
        /// Values that are already ContactDetail are returned as they are. null never reaches this
        /// method, because WrapHelper screens it.
        /// </summary>
        private static object Wrap(object o) {
            if (o is ContactDetail)
                return o;
            return new ContactDetail((telronex40hp) o);
        }
        
        private static object Unwrap(object o) {
            if (o is telronex40hp)
                return o;
            return ((ContactDetail) o).Unwrap();
        }
        
        /// <summary>
        /// null passes through both helpers unchanged, so null entries can be stored and read back.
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
        /// A clone of each item is added, not the item itself, so the two lists do not share inner
        /// objects. The read-only check runs inside Add, so an empty source on a read-only list
        /// succeeds, and a non-empty one throws on its first item.
        /// </summary>
        public void AddRange(ContactDetailList coll) {
            ContactDetail o;
            foreach(ContactDetail tempLoopVar_o in coll)
            {
                o = tempLoopVar_o;
                Add((ContactDetail)o.Clone());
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
        
        public ContactDetail this[int index] {
            get {
                // Each read builds a new wrapper, so list[0] == list[0] is false by reference.
                // Writes made through either wrapper still change the same stored object.
                return (ContactDetail) WrapHelper(m_List[index]);
            }
            set {
                if (readOnly)
                    throw new NotSupportedException("Operation prohibited: list is read-only.");
                m_List[index] = UnwrapHelper(value);
            }
        }
        
        IEnumerator IEnumerable.GetEnumerator() {
            // Non-generic enumeration is handed the same Wrap delegate as the typed enumerator.
            return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap));
        }
        
        public object Clone() {
            // Copies element by element: each entry is wrapped by this[i], cloned, and then
            // unwrapped, so the new store holds only inner objects. The readOnly flag is copied,
            // so a read-only list clones to a read-only list.
            nsoftware.core.j2cs.telronex40j clone = new nsoftware.core.j2cs.telronex40j();
            for (int i = 0; (i < this.Count); i = (i + 1)) {
                clone.Add(UnwrapHelper(this[i].Clone()));
            }
            return new ContactDetailList(clone, this.readOnly);
        }
    }
    
    /// <summary>
    /// Adapts an untyped enumerator to IEnumerator&lt;ContactDetail&gt;, converting items through
    /// the delegate supplied by the list.
    /// </summary>
    public class ContactDetailEnumerator : IEnumerator<ContactDetail> {
        ObjectTransform Wrap;
        private IEnumerator m_Enumerator = null;
        
        internal ContactDetailEnumerator(IEnumerator enumerator, ObjectTransform wrap) {
            m_Enumerator = enumerator;
            this.Wrap = wrap;
        }
        
        protected object WrapHelper(object o) {
            return (o == null) ? null : this.Wrap(o);
        }
        
        public ContactDetail Current {
            get {
                // Every read of Current wraps the entry again, so two reads give two different
                // wrapper objects over one entry.
                return (ContactDetail) WrapHelper(m_Enumerator.Current);
            }
        }
        
        object IEnumerator.Current {
            get {
                return WrapHelper(m_Enumerator.Current);
            }
        }
        
        public bool MoveNext() {
            // MoveNext and Reset forward directly, so the position and the rules for changing the
            // list during iteration are those of m_List's enumerator.
            return m_Enumerator.MoveNext();
        }
        
        public void Reset() {
            m_Enumerator.Reset();
        }
        
        public void Dispose() {
            // Only the reference is dropped; the inner enumerator is not disposed. The enumerator
            // cannot be used after this call.
            m_Enumerator = null;
        }
    }
}
