using System;
using System.Collections.Generic;
using nsoftware.core;
using System.ComponentModel;
namespace nsoftware.InShip {
  /// <summary>
  /// The ExpandableObjectConverter lets property grids expand these settings in place.
  /// </summary>
  [System.ComponentModel.TypeConverter(typeof(ExpandableObjectConverter))]
                    public class EzAccount : ICloneable, IDisposable, IDescriptiveObject
                                                                                                     {

    private core.telronex40cj obj = null;

    /// <summary>
    /// Creates a new EzAccount.
    /// </summary>
    public EzAccount() {
      obj = new core.telronex40cj();
    }

    /// <summary>
    /// Wraps an existing core without copying it, so this object and its source share state.
    /// </summary>
    internal EzAccount(core.telronex40cj obj) {
      this.obj = obj;
    }

    /// <summary>
    /// Returns the live core, not a copy. The list classes store this object.
    /// </summary>
    internal core.telronex40cj Unwrap() {
      return obj;
    }

        /// <summary>
    /// An Access Key credential issued by UPS.
    /// </summary>
    [DefaultValue("")]
    public string AccessKey {
      get {
        return obj.g();
      } set {
        // Core errors are rethrown as InShipException, so callers catch only the toolkit's own
        // exception type. All setters below follow this rule.
        try {
          obj.SetAccessKey( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// A UPS account number.
    /// </summary>
    [DefaultValue("")]
    public string AccountNumber {
      get {
        return obj.f();
      } set {
        try {
          obj.SetAccountNumber( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// A UPS developer key.
    /// </summary>
    [DefaultValue("")]
    public string DeveloperKey {
      get {
        return obj.e();
      } set {
        try {
          obj.SetDeveloperKey( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// A UPS meter number.
    /// </summary>
    [DefaultValue("")]
    public string MeterNumber {
      get {
        return obj.b();
      } set {
        try {
          obj.SetMeterNumber( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// A UPS Online Tools account password.
    /// </summary>
    [DefaultValue("")]
    public string Password {
      get {
        return obj.h();
      } set {
        try {
          obj.SetPassword( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// A URL beneath which all InShip calls will be made.
    /// </summary>
    [DefaultValue("")]
    public string Server {
      get {
        return obj.a();
      } set {
        try {
          obj.SetServer( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// A UPS Online Tools user ID.
    /// </summary>
    [DefaultValue("")]
    public string UserId {
      get {
        return obj.d();
      } set {
        try {
          obj.SetUserId( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }


    /// <summary>
    /// After this, obj is null and every property or Clone call throws NullReferenceException.
    /// Calling Dispose twice does no harm.
    /// </summary>
    public void Dispose() {
      if (obj != null && obj is IDisposable) ((IDisposable)obj).Dispose();
      obj = null;
    }
    /// <summary>
    /// This is a deep copy: the core is cloned, so edits to the copy do not reach the original.
    /// </summary>
    public object Clone() {
      return new EzAccount((core.telronex40cj)obj.Clone());
    }

    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public string[] GetDescriptiveProps() {
      // This forwards to the core when it supports PropertyBag; otherwise it returns an empty
      // array, never null.
      if ((object)obj is IDescriptiveObject) return ((IDescriptiveObject)(object)obj).GetDescriptiveProps();
      return new string[0];
    }

    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public bool GetShouldSerialize() {
      // When the core does not support PropertyBag, this reports that nothing needs serializing.
      if ((object)obj is IDescriptiveObject) return ((IDescriptiveObject)(object)obj).GetShouldSerialize();
      return false;
    }

  }
  
  public sealed class EzAccountList : ICloneable, System.Collections.Generic.IList<EzAccount>, System.Collections.IList {
    private System.Collections.IList m_List = null;
    private bool readOnly = false;

    /// <summary>
    /// Wraps an already-existing list. All operations operate
    /// on the original object in-place.
    /// </summary>
    /// <param name="list"></param>
    /// <param name="readOnly"></param>
    internal EzAccountList(System.Collections.IList list, bool readOnly) {
      m_List = list;
      this.readOnly = readOnly;
    }

    /// <summary>
    /// Adds an item to the list.
    /// </summary>
    public void Add(EzAccount value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Add(UnwrapHelper(value));
    }

    /// <summary>
    /// Determines whether the list contains an item.
    /// </summary>
    public bool Contains(EzAccount value) {
      return m_List.Contains(UnwrapHelper(value));
    }

    /// <summary>
    /// Gets the index where an item is located, -1 if not found.
    /// </summary>
    public int IndexOf(EzAccount value) {
      return m_List.IndexOf(UnwrapHelper(value));
    }

    /// <summary>
    /// Inserts an item at the specified index.
    /// </summary>
    public void Insert(int index, EzAccount value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Insert(index, UnwrapHelper(value));
    }

    /// <summary>
    /// Removes an item. No exception is thrown if the object is not in the list.
    /// </summary>
    public bool Remove(EzAccount value) {
      // IList.Remove returns nothing, so presence is checked first to give the bool. The Contains
      // and Remove calls must run in this order: checking afterwards would always report false.
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      // The comparison is against the unwrapped core object, so a match depends on that core and
      // not on which wrapper instance is passed.
      bool result = m_List.Contains(UnwrapHelper(value));
      m_List.Remove(UnwrapHelper(value));
      return result;
    }

    /// <summary>
    /// Copies the entire list to a compatible one-dimensional array, starting at the specified index of the target array.
    /// </summary>
    public void CopyTo(EzAccount[] array, int index) {
      // This enumerator already yields wrappers. WrapHelper hands them back unchanged because Wrap
      // passes wrappers through.
      System.Collections.IEnumerator e = GetEnumerator();
      // Copying stops silently once the array is full, with no exception. For example, 5 items
      // copied to a 4-slot array from index 2 fill slots 2 and 3 and drop the rest.
      while (e.MoveNext()  && index < array.Length)
        array.SetValue(WrapHelper(e.Current), index++);
    }

    /// <summary>
    /// Returns an iterator to walk over the items in the list.
    /// </summary>
    public System.Collections.Generic.IEnumerator<EzAccount> GetEnumerator() {
      return new EzAccountEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap));
    }

    // *** Implementation of IList for enhanced legacy support ***

    /// <summary>
    /// Adds an item to the list.
    /// </summary>
    public int Add(object value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      return m_List.Add(UnwrapHelper(value));
    }

    /// <summary>
    /// Determines whether the list contains an item.
    /// </summary>
    public bool Contains(object value) {
      return m_List.Contains(UnwrapHelper(value));
    }

    /// <summary>
    /// Gets the index where an item is located, -1 if not found.
    /// </summary>
    public int IndexOf(object value) {
      return m_List.IndexOf(UnwrapHelper(value));
    }

    /// <summary>
    /// Inserts an item at the specified index.
    /// </summary>
    public void Insert(int index, object value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Insert(index, UnwrapHelper(value));
    }

    /// <summary>
    /// Provides indexed access to the list.
    /// </summary>
    object System.Collections.IList.this[int index] {
      get { return WrapHelper(m_List[index]); }
      set {
        if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
        m_List[index] = UnwrapHelper(value);
      }
    }

    /// <summary>
    /// Removes an item. No exception is thrown if the object is not in the list.
    /// </summary>
    public void Remove(object value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Remove(UnwrapHelper(value));
    }

    /// <summary>
    /// Copies the entire list to a compatible one-dimensional array, starting at the specified index of the target array.
    /// </summary>
    public void CopyTo(System.Array array, int index) {
      // This enumerates the raw list, so each item is wrapped here. It stops early on a full
      // array, as the typed overload does.
      System.Collections.IEnumerator e = m_List.GetEnumerator();
      while (e.MoveNext()  && index < array.Length)
        array.SetValue(WrapHelper(e.Current), index++);
    }
    // *** End Implementation of IList for enhanced legacy support ***

    
    private static object Wrap(object o) {
      if (o is nsoftware.InShip.EzAccount) return o;
      return new nsoftware.InShip.EzAccount((core.telronex40cj)o);
    }
    
    /// <summary>
    /// Core objects pass through as they are, so the list always stores cores. An added wrapper
    /// keeps sharing its core with the list, and later edits to it show up in the list.
    /// </summary>
    private static object Unwrap(object o) {
      if (o is core.telronex40cj) return o;
      return ((nsoftware.InShip.EzAccount)o).Unwrap();
    }
    
    /// <summary>
    /// Null entries stay null and are never wrapped.
    /// </summary>
    private object WrapHelper(object o) {
      return o == null ? null : Wrap(o);
    }

    /// <summary>
    /// Null is stored as null, so the list can hold null entries.
    /// </summary>
    private object UnwrapHelper(object o) {
      return o == null ? null : Unwrap(o);
    }

    /// <summary>
    /// Returns the number of items in the list.
    /// </summary>
    public int Count {
      get { return m_List.Count; }
    }

    /// <summary>
    /// Indicates whether the list is thread-safe.
    /// </summary>
    public bool IsSynchronized {
      get { return m_List.IsSynchronized; }
    }

    /// <summary>
    /// Object that can be used to synchronize access to the list.
    /// </summary>
    public object SyncRoot {
      get { return m_List.SyncRoot; }
    }
  

    /// <summary>
    /// Adds a range of items to the end of the list.
    /// </summary>
    /// <param name="coll">Collection containing items to be added.</param>
    public void AddRange(EzAccountList coll) {
      // Items are cloned so the two lists never share a core. On a read-only list, the first Add
      // throws before anything is added.
      foreach (EzAccount item in coll) Add((EzAccount)item.Clone()); 
    }

    /// <summary>
    /// Removes all items from the list.
    /// </summary>
    public void Clear() {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Clear();
    }

    /// <summary>
    /// Indicates whether the list is of a fixed size.
    /// </summary>
    public bool IsFixedSize {
      get { return m_List.IsFixedSize; }
    }

    /// <summary>
    /// Indicates whether the list is read-only.
    /// </summary>
    public bool IsReadOnly {
      // This reports only this wrapper's flag. IsFixedSize, by contrast, comes from the underlying
      // list.
      get { return readOnly; }
    }
    
    /// <summary>
    /// Removes an item at the specified index.
    /// </summary>
    public void RemoveAt(int index) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.RemoveAt(index);
    }

    /// <summary>
    /// Provides indexed access to the list.
    /// </summary>
    public EzAccount this[int index] {
      // The cast assumes that every stored item is a core or wrapper of this type.
      get { return (nsoftware.InShip.EzAccount)WrapHelper(m_List[index]); }
      set {
        if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
        m_List[index] = UnwrapHelper(value);
      }
    }

    /// <summary>
    /// The non-generic path wraps items through the shared core enumerator, using the same Wrap
    /// callback as the typed one.
    /// </summary>
    System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() {
      return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap));
    }

    /// <summary>
    /// This is a deep copy into a new ObjectList: each item's core is cloned, and the read-only
    /// flag carries over to the copy.
    /// </summary>
    public object Clone() {
      core.j2cs.telronex40j array = new core.j2cs.telronex40j();
      for (int i = 0; i < this.Count; i++) { array.Add(UnwrapHelper(this[i].Clone())); }
      return new EzAccountList(array, readOnly);
    }
}


  /// <summary>
  /// Adapts an untyped enumerator over core objects into typed wrappers. Each read of Current
  /// builds a new wrapper through the callback.
  /// </summary>
  public class EzAccountEnumerator : System.Collections.Generic.IEnumerator<EzAccount> {
    private ObjectTransform Wrap;
    private System.Collections.IEnumerator m_Enumerator = null;

    /// <summary>
    /// Initializes a new instance of the EzAccountEnumerator class that
    /// can iterate through a wrapped list.
    /// </summary>
    /// <param name="enumerator">Underlying enumerator over the underlying list</param>
    internal EzAccountEnumerator(System.Collections.IEnumerator enumerator, ObjectTransform wrap) {
      m_Enumerator = enumerator;
      Wrap = wrap;
    }

    protected object WrapHelper(object o) {
      return o == null ? null : Wrap(o);
    }

    /// <summary>
    /// Gets the current element in the collection.
    /// </summary>
    public EzAccount Current {
      get { return (EzAccount)WrapHelper(m_Enumerator.Current); }
    }

    object System.Collections.IEnumerator.Current {
      get { return WrapHelper(m_Enumerator.Current); }
    }

    /// <summary>
    /// Advances the enumerator to the next element of the collection.
    /// </summary>
    public bool MoveNext() {
      return m_Enumerator.MoveNext();
    }

    /// <summary>
    /// Sets the enumerator to its initial position, which is before the
    /// first element in the collection.
    /// </summary>
    public void Reset() {
      m_Enumerator.Reset();
    }

    /// <summary>
    /// This only drops the reference; the underlying enumerator is not disposed. Any member called
    /// afterwards throws NullReferenceException.
    /// </summary>
    public void Dispose() {
      m_Enumerator = null;
    }
}
  
  [System.ComponentModel.TypeConverter(typeof(ExpandableObjectConverter))]
                    public class AddressDetail : ICloneable, IDisposable, IDescriptiveObject
                                                                                                           {

    private core.telronex40at obj = null;

    /// <summary>
    /// Creates a new AddressDetail.
    /// </summary>
    public AddressDetail() {
      obj = new core.telronex40at();
    }

    /// <summary>
    /// Wraps an existing core without copying it, so this object and its source share state.
    /// </summary>
    internal AddressDetail(core.telronex40at obj) {
      this.obj = obj;
    }

    /// <summary>
    /// Returns the live core, not a copy. The list classes store this object.
    /// </summary>
    internal core.telronex40at Unwrap() {
      return obj;
    }

        /// <summary>
    /// A street address line that is part of the address.
    /// </summary>
    [DefaultValue("")]
    public string Address1 {
      get {
        return obj.g();
      } set {
        // Core errors are rethrown as InShipException, so callers catch only the toolkit's own
        // exception type. All setters below follow this rule.
        try {
          obj.d( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// A street address line that is part of the address.
    /// </summary>
    [DefaultValue("")]
    public string Address2 {
      get {
        return obj.h();
      } set {
        try {
          obj.f( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// Optional flags that influence how the address is validated.
    /// </summary>
    [DefaultValue(0)]
    public int AddressFlags {
      get {
        return obj.f();
      } set {
        try {
          obj.a( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// The city portion of the address.
    /// </summary>
    [DefaultValue("")]
    public string City {
      get {
        return obj.c();
      } set {
        try {
          obj.b( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// A two-letter country code portion of the address. Defaults to <strong>US</strong>.
    /// </summary>
    [DefaultValue("US")]
    public string CountryCode {
      get {
        return obj.e();
      } set {
        try {
          obj.a( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// The state portion of the address.
    /// </summary>
    [DefaultValue("")]
    public string State {
      get {
        return obj.j();
      } set {
        try {
          obj.c( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// The postal code portion of the address.
    /// </summary>
    [DefaultValue("")]
    public string ZipCode {
      get {
        return obj.d();
      } set {
        try {
          obj.e( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }


    /// <summary>
    /// After this, obj is null and every property or Clone call throws NullReferenceException.
    /// Calling Dispose twice does no harm.
    /// </summary>
    public void Dispose() {
      if (obj != null && obj is IDisposable) ((IDisposable)obj).Dispose();
      obj = null;
    }
    /// <summary>
    /// This is a deep copy: the core is cloned, so edits to the copy do not reach the original.
    /// </summary>
    public object Clone() {
      return new AddressDetail((core.telronex40at)obj.Clone());
    }

    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public string[] GetDescriptiveProps() {
      // This forwards to the core when it supports PropertyBag; otherwise it returns an empty
      // array, never null.
      if ((object)obj is IDescriptiveObject) return ((IDescriptiveObject)(object)obj).GetDescriptiveProps();
      return new string[0];
    }

    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public bool GetShouldSerialize() {
      // When the core does not support PropertyBag, this reports that nothing needs serializing.
      if ((object)obj is IDescriptiveObject) return ((IDescriptiveObject)(object)obj).GetShouldSerialize();
      return false;
    }

  }
  
  public sealed class AddressDetailList : ICloneable, System.Collections.Generic.IList<AddressDetail>, System.Collections.IList {
    private System.Collections.IList m_List = null;
    private bool readOnly = false;

    /// <summary>
    /// Wraps an already-existing list. All operations operate
    /// on the original object in-place.
    /// </summary>
    /// <param name="list"></param>
    /// <param name="readOnly"></param>
    internal AddressDetailList(System.Collections.IList list, bool readOnly) {
      m_List = list;
      this.readOnly = readOnly;
    }

    /// <summary>
    /// Adds an item to the list.
    /// </summary>
    public void Add(AddressDetail value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Add(UnwrapHelper(value));
    }

    /// <summary>
    /// Determines whether the list contains an item.
    /// </summary>
    public bool Contains(AddressDetail value) {
      return m_List.Contains(UnwrapHelper(value));
    }

    /// <summary>
    /// Gets the index where an item is located, -1 if not found.
    /// </summary>
    public int IndexOf(AddressDetail value) {
      return m_List.IndexOf(UnwrapHelper(value));
    }

    /// <summary>
    /// Inserts an item at the specified index.
    /// </summary>
    public void Insert(int index, AddressDetail value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Insert(index, UnwrapHelper(value));
    }

    /// <summary>
    /// Removes an item. No exception is thrown if the object is not in the list.
    /// </summary>
    public bool Remove(AddressDetail value) {
      // IList.Remove returns nothing, so presence is checked first to give the bool. The Contains
      // and Remove calls must run in this order: checking afterwards would always report false.
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      bool result = m_List.Contains(UnwrapHelper(value));
      m_List.Remove(UnwrapHelper(value));
      return result;
    }

    /// <summary>
    /// Copies the entire list to a compatible one-dimensional array, starting at the specified index of the target array.
    /// </summary>
    public void CopyTo(AddressDetail[] array, int index) {
      System.Collections.IEnumerator e = GetEnumerator();
      // Copying stops silently once the array is full, with no exception. For example, 5 items
      // copied to a 4-slot array from index 2 fill slots 2 and 3 and drop the rest.
      while (e.MoveNext()  && index < array.Length)
        array.SetValue(WrapHelper(e.Current), index++);
    }

    /// <summary>
    /// Returns an iterator to walk over the items in the list.
    /// </summary>
    public System.Collections.Generic.IEnumerator<AddressDetail> GetEnumerator() {
      return new AddressDetailEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap));
    }

    // *** Implementation of IList for enhanced legacy support ***

    /// <summary>
    /// Adds an item to the list.
    /// </summary>
    public int Add(object value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      return m_List.Add(UnwrapHelper(value));
    }

    /// <summary>
    /// Determines whether the list contains an item.
    /// </summary>
    public bool Contains(object value) {
      return m_List.Contains(UnwrapHelper(value));
    }

    /// <summary>
    /// Gets the index where an item is located, -1 if not found.
    /// </summary>
    public int IndexOf(object value) {
      return m_List.IndexOf(UnwrapHelper(value));
    }

    /// <summary>
    /// Inserts an item at the specified index.
    /// </summary>
    public void Insert(int index, object value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Insert(index, UnwrapHelper(value));
    }

    /// <summary>
    /// Provides indexed access to the list.
    /// </summary>
    object System.Collections.IList.this[int index] {
      get { return WrapHelper(m_List[index]); }
      set {
        if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
        m_List[index] = UnwrapHelper(value);
      }
    }

    /// <summary>
    /// Removes an item. No exception is thrown if the object is not in the list.
    /// </summary>
    public void Remove(object value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Remove(UnwrapHelper(value));
    }

    /// <summary>
    /// Copies the entire list to a compatible one-dimensional array, starting at the specified index of the target array.
    /// </summary>
    public void CopyTo(System.Array array, int index) {
      System.Collections.IEnumerator e = m_List.GetEnumerator();
      while (e.MoveNext()  && index < array.Length)
        array.SetValue(WrapHelper(e.Current), index++);
    }
    // *** End Implementation of IList for enhanced legacy support ***

    
    private static object Wrap(object o) {
      if (o is nsoftware.InShip.AddressDetail) return o;
      return new nsoftware.InShip.AddressDetail((core.telronex40at)o);
    }
    
    /// <summary>
    /// Core objects pass through as they are, so the list always stores cores. An added wrapper
    /// keeps sharing its core with the list, and later edits to it show up in the list.
    /// </summary>
    private static object Unwrap(object o) {
      if (o is core.telronex40at) return o;
      return ((nsoftware.InShip.AddressDetail)o).Unwrap();
    }
    
    /// <summary>
    /// Null entries stay null and are never wrapped.
    /// </summary>
    private object WrapHelper(object o) {
      return o == null ? null : Wrap(o);
    }

    /// <summary>
    /// Null is stored as null, so the list can hold null entries.
    /// </summary>
    private object UnwrapHelper(object o) {
      return o == null ? null : Unwrap(o);
    }

    /// <summary>
    /// Returns the number of items in the list.
    /// </summary>
    public int Count {
      get { return m_List.Count; }
    }

    /// <summary>
    /// Indicates whether the list is thread-safe.
    /// </summary>
    public bool IsSynchronized {
      get { return m_List.IsSynchronized; }
    }

    /// <summary>
    /// Object that can be used to synchronize access to the list.
    /// </summary>
    public object SyncRoot {
      get { return m_List.SyncRoot; }
    }
  

    /// <summary>
    /// Adds a range of items to the end of the list.
    /// </summary>
    /// <param name="coll">Collection containing items to be added.</param>
    public void AddRange(AddressDetailList coll) {
      // Items are cloned so the two lists never share a core. On a read-only list, the first Add
      // throws before anything is added.
      foreach (AddressDetail item in coll) Add((AddressDetail)item.Clone()); 
    }

    /// <summary>
    /// Removes all items from the list.
    /// </summary>
    public void Clear() {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Clear();
    }

    /// <summary>
    /// Indicates whether the list is of a fixed size.
    /// </summary>
    public bool IsFixedSize {
      get { return m_List.IsFixedSize; }
    }

    /// <summary>
    /// Indicates whether the list is read-only.
    /// </summary>
    public bool IsReadOnly {
      // This reports only this wrapper's flag. IsFixedSize, by contrast, comes from the underlying
      // list.
      get { return readOnly; }
    }
    
    /// <summary>
    /// Removes an item at the specified index.
    /// </summary>
    public void RemoveAt(int index) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.RemoveAt(index);
    }

    /// <summary>
    /// Provides indexed access to the list.
    /// </summary>
    public AddressDetail this[int index] {
      // The cast assumes that every stored item is a core or wrapper of this type.
      get { return (nsoftware.InShip.AddressDetail)WrapHelper(m_List[index]); }
      set {
        if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
        m_List[index] = UnwrapHelper(value);
      }
    }

    /// <summary>
    /// The non-generic path wraps items through the shared core enumerator, using the same Wrap
    /// callback as the typed one.
    /// </summary>
    System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() {
      return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap));
    }

    /// <summary>
    /// This is a deep copy into a new ObjectList: each item's core is cloned, and the read-only
    /// flag carries over to the copy.
    /// </summary>
    public object Clone() {
      core.j2cs.telronex40j array = new core.j2cs.telronex40j();
      for (int i = 0; i < this.Count; i++) { array.Add(UnwrapHelper(this[i].Clone())); }
      return new AddressDetailList(array, readOnly);
    }
}


  /// <summary>
  /// Adapts an untyped enumerator over core objects into typed wrappers. Each read of Current
  /// builds a new wrapper through the callback.
  /// </summary>
  public class AddressDetailEnumerator : System.Collections.Generic.IEnumerator<AddressDetail> {
    private ObjectTransform Wrap;
    private System.Collections.IEnumerator m_Enumerator = null;

    /// <summary>
    /// Initializes a new instance of the AddressDetailEnumerator class that
    /// can iterate through a wrapped list.
    /// </summary>
    /// <param name="enumerator">Underlying enumerator over the underlying list</param>
    internal AddressDetailEnumerator(System.Collections.IEnumerator enumerator, ObjectTransform wrap) {
      m_Enumerator = enumerator;
      Wrap = wrap;
    }

    protected object WrapHelper(object o) {
      return o == null ? null : Wrap(o);
    }

    /// <summary>
    /// Gets the current element in the collection.
    /// </summary>
    public AddressDetail Current {
      get { return (AddressDetail)WrapHelper(m_Enumerator.Current); }
    }

    object System.Collections.IEnumerator.Current {
      get { return WrapHelper(m_Enumerator.Current); }
    }

    /// <summary>
    /// Advances the enumerator to the next element of the collection.
    /// </summary>
    public bool MoveNext() {
      return m_Enumerator.MoveNext();
    }

    /// <summary>
    /// Sets the enumerator to its initial position, which is before the
    /// first element in the collection.
    /// </summary>
    public void Reset() {
      m_Enumerator.Reset();
    }

    /// <summary>
    /// This only drops the reference; the underlying enumerator is not disposed. Any member called
    /// afterwards throws NullReferenceException.
    /// </summary>
    public void Dispose() {
      m_Enumerator = null;
    }
}
  
  [System.ComponentModel.TypeConverter(typeof(ExpandableObjectConverter))]
                    public class Firewall : ICloneable, IDisposable, IDescriptiveObject
                                                                                                 {

    private core.telronex40ga obj = null;

    /// <summary>
    /// Creates a new Firewall.
    /// </summary>
    public Firewall() {
      obj = new core.telronex40ga();
    }

    /// <summary>
    /// Wraps an existing core without copying it, so this object and its source share state.
    /// </summary>
    internal Firewall(core.telronex40ga obj) {
      this.obj = obj;
    }

    /// <summary>
    /// Returns the live core, not a copy. The list classes store this object.
    /// </summary>
    internal core.telronex40ga Unwrap() {
      return obj;
    }

        /// <summary>
    /// True if the Firewall class should attempt to automatically configure its own
    /// settings. Defaults to false.
    /// </summary>
    [DefaultValue(false)]
    public bool AutoDetect {
      get {
        return obj.GetAutoDetect();
      } set {
        // Core errors are rethrown as InShipException, so callers catch only the toolkit's own
        // exception type. All setters below follow this rule.
        try {
          obj.SetAutoDetect( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// The type of firewall to use.
    /// </summary>
    [DefaultValue(FirewallTypes.fwNone)]
    public FirewallTypes FirewallType {
      get {
        // The core keeps the type as an int. The cast does not check range, so an unlisted value
        // comes back as an undefined FirewallTypes value.
        return (FirewallTypes)obj.GetFirewallType();
      } set {
        try {
          // The enum is passed to the core as its underlying int value.
          obj.SetFirewallType((int)value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// The hostname (or IP address) of the firewall server.
    /// </summary>
    [DefaultValue("")]
    public string Host {
      get {
        return obj.GetHost();
      } set {
        try {
          obj.SetHost( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// A password (if authentication is necessary) to use when connecting to the
    /// firewall.
    /// </summary>
    [DefaultValue("")]
    public string Password {
      get {
        return obj.GetPassword();
      } set {
        try {
          obj.SetPassword( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// The TCP port for the firewall service.
    /// </summary>
    [DefaultValue(0)]
    public int Port {
      get {
        return obj.GetPort();
      } set {
        try {
          obj.SetPort( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }

        /// <summary>
    /// A username (if authentication is necessary) to use when connecting to the
    /// firewall.
    /// </summary>
    [DefaultValue("")]
    public string User {
      get {
        return obj.GetUser();
      } set {
        try {
          obj.SetUser( value);
        }catch(core.telronex40eh err) {throw new InShipException(err); }}

    }


    /// <summary>
    /// After this, obj is null and every property or Clone call throws NullReferenceException.
    /// Calling Dispose twice does no harm.
    /// </summary>
    public void Dispose() {
      if (obj != null && obj is IDisposable) ((IDisposable)obj).Dispose();
      obj = null;
    }
    /// <summary>
    /// This is a deep copy: the core is cloned, so edits to the copy do not reach the original.
    /// </summary>
    public object Clone() {
      return new Firewall((core.telronex40ga)obj.Clone());
    }

    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public string[] GetDescriptiveProps() {
      // This forwards to the core when it supports PropertyBag; otherwise it returns an empty
      // array, never null.
      if ((object)obj is IDescriptiveObject) return ((IDescriptiveObject)(object)obj).GetDescriptiveProps();
      return new string[0];
    }

    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public bool GetShouldSerialize() {
      // When the core does not support PropertyBag, this reports that nothing needs serializing.
      if ((object)obj is IDescriptiveObject) return ((IDescriptiveObject)(object)obj).GetShouldSerialize();
      return false;
    }

  }
  
  public sealed class FirewallList : ICloneable, System.Collections.Generic.IList<Firewall>, System.Collections.IList {
    private System.Collections.IList m_List = null;
    private bool readOnly = false;

    /// <summary>
    /// Wraps an already-existing list. All operations operate
    /// on the original object in-place.
    /// </summary>
    /// <param name="list"></param>
    /// <param name="readOnly"></param>
    internal FirewallList(System.Collections.IList list, bool readOnly) {
      m_List = list;
      this.readOnly = readOnly;
    }

    /// <summary>
    /// Adds an item to the list.
    /// </summary>
    public void Add(Firewall value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Add(UnwrapHelper(value));
    }

    /// <summary>
    /// Determines whether the list contains an item.
    /// </summary>
    public bool Contains(Firewall value) {
      return m_List.Contains(UnwrapHelper(value));
    }

    /// <summary>
    /// Gets the index where an item is located, -1 if not found.
    /// </summary>
    public int IndexOf(Firewall value) {
      return m_List.IndexOf(UnwrapHelper(value));
    }

    /// <summary>
    /// Inserts an item at the specified index.
    /// </summary>
    public void Insert(int index, Firewall value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Insert(index, UnwrapHelper(value));
    }

    /// <summary>
    /// Removes an item. No exception is thrown if the object is not in the list.
    /// </summary>
    public bool Remove(Firewall value) {
      // IList.Remove returns nothing, so presence is checked first to give the bool. The Contains
      // and Remove calls must run in this order: checking afterwards would always report false.
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      bool result = m_List.Contains(UnwrapHelper(value));
      m_List.Remove(UnwrapHelper(value));
      return result;
    }

    /// <summary>
    /// Copies the entire list to a compatible one-dimensional array, starting at the specified index of the target array.
    /// </summary>
    public void CopyTo(Firewall[] array, int index) {
      System.Collections.IEnumerator e = GetEnumerator();
      // Copying stops silently once the array is full, with no exception. For example, 5 items
      // copied to a 4-slot array from index 2 fill slots 2 and 3 and drop the rest.
      while (e.MoveNext()  && index < array.Length)
        array.SetValue(WrapHelper(e.Current), index++);
    }

    /// <summary>
    /// Returns an iterator to walk over the items in the list.
    /// </summary>
    public System.Collections.Generic.IEnumerator<Firewall> GetEnumerator() {
      return new FirewallEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap));
    }

    // *** Implementation of IList for enhanced legacy support ***

    /// <summary>
    /// Adds an item to the list.
    /// </summary>
    public int Add(object value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      return m_List.Add(UnwrapHelper(value));
    }

    /// <summary>
    /// Determines whether the list contains an item.
    /// </summary>
    public bool Contains(object value) {
      return m_List.Contains(UnwrapHelper(value));
    }

    /// <summary>
    /// Gets the index where an item is located, -1 if not found.
    /// </summary>
    public int IndexOf(object value) {
      return m_List.IndexOf(UnwrapHelper(value));
    }

    /// <summary>
    /// Inserts an item at the specified index.
    /// </summary>
    public void Insert(int index, object value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Insert(index, UnwrapHelper(value));
    }

    /// <summary>
    /// Provides indexed access to the list.
    /// </summary>
    object System.Collections.IList.this[int index] {
      get { return WrapHelper(m_List[index]); }
      set {
        if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
        m_List[index] = UnwrapHelper(value);
      }
    }

    /// <summary>
    /// Removes an item. No exception is thrown if the object is not in the list.
    /// </summary>
    public void Remove(object value) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Remove(UnwrapHelper(value));
    }

    /// <summary>
    /// Copies the entire list to a compatible one-dimensional array, starting at the specified index of the target array.
    /// </summary>
    public void CopyTo(System.Array array, int index) {
      System.Collections.IEnumerator e = m_List.GetEnumerator();
      while (e.MoveNext()  && index < array.Length)
        array.SetValue(WrapHelper(e.Current), index++);
    }
    // *** End Implementation of IList for enhanced legacy support ***

    
    private static object Wrap(object o) {
      if (o is nsoftware.InShip.Firewall) return o;
      return new nsoftware.InShip.Firewall((core.telronex40ga)o);
    }
    
    /// <summary>
    /// Core objects pass through as they are, so the list always stores cores. An added wrapper
    /// keeps sharing its core with the list, and later edits to it show up in the list.
    /// </summary>
    private static object Unwrap(object o) {
      if (o is core.telronex40ga) return o;
      return ((nsoftware.InShip.Firewall)o).Unwrap();
    }
    
    /// <summary>
    /// Null entries stay null and are never wrapped.
    /// </summary>
    private object WrapHelper(object o) {
      return o == null ? null : Wrap(o);
    }

    /// <summary>
    /// Null is stored as null, so the list can hold null entries.
    /// </summary>
    private object UnwrapHelper(object o) {
      return o == null ? null : Unwrap(o);
    }

    /// <summary>
    /// Returns the number of items in the list.
    /// </summary>
    public int Count {
      get { return m_List.Count; }
    }

    /// <summary>
    /// Indicates whether the list is thread-safe.
    /// </summary>
    public bool IsSynchronized {
      get { return m_List.IsSynchronized; }
    }

    /// <summary>
    /// Object that can be used to synchronize access to the list.
    /// </summary>
    public object SyncRoot {
      get { return m_List.SyncRoot; }
    }
  

    /// <summary>
    /// Adds a range of items to the end of the list.
    /// </summary>
    /// <param name="coll">Collection containing items to be added.</param>
    public void AddRange(FirewallList coll) {
      // Items are cloned so the two lists never share a core. On a read-only list, the first Add
      // throws before anything is added.
      foreach (Firewall item in coll) Add((Firewall)item.Clone()); 
    }

    /// <summary>
    /// Removes all items from the list.
    /// </summary>
    public void Clear() {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.Clear();
    }

    /// <summary>
    /// Indicates whether the list is of a fixed size.
    /// </summary>
    public bool IsFixedSize {
      get { return m_List.IsFixedSize; }
    }

    /// <summary>
    /// Indicates whether the list is read-only.
    /// </summary>
    public bool IsReadOnly {
      // This reports only this wrapper's flag. IsFixedSize, by contrast, comes from the underlying
      // list.
      get { return readOnly; }
    }
    
    /// <summary>
    /// Removes an item at the specified index.
    /// </summary>
    public void RemoveAt(int index) {
      if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
      m_List.RemoveAt(index);
    }

    /// <summary>
    /// Provides indexed access to the list.
    /// </summary>
    public Firewall this[int index] {
      // The cast assumes that every stored item is a core or wrapper of this type.
      get { return (nsoftware.InShip.Firewall)WrapHelper(m_List[index]); }
      set {
        if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
        m_List[index] = UnwrapHelper(value);
      }
    }

    /// <summary>
    /// The non-generic path wraps items through the shared core enumerator, using the same Wrap
    /// callback as the typed one.
    /// </summary>
    System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() {
      return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap));
    }

    /// <summary>
    /// This is a deep copy into a new ObjectList: each item's core is cloned, and the read-only
    /// flag carries over to the copy.
    /// </summary>
    public object Clone() {
      core.j2cs.telronex40j array = new core.j2cs.telronex40j();
      for (int i = 0; i < this.Count; i++) { array.Add(UnwrapHelper(this[i].Clone())); }
      return new FirewallList(array, readOnly);
    }
}


  /// <summary>
  /// Adapts an untyped enumerator over core objects into typed wrappers. Each read of Current
  /// builds a new wrapper through the callback.
  /// </summary>
  public class FirewallEnumerator : System.Collections.Generic.IEnumerator<Firewall> {
    private ObjectTransform Wrap;
    private System.Collections.IEnumerator m_Enumerator = null;

    /// <summary>
    /// Initializes a new instance of the FirewallEnumerator class that
    /// can iterate through a wrapped list.
    /// </summary>
    /// <param name="enumerator">Underlying enumerator over the underlying list</param>
    internal FirewallEnumerator(System.Collections.IEnumerator enumerator, ObjectTransform wrap) {
      m_Enumerator = enumerator;
      Wrap = wrap;
    }

    protected object WrapHelper(object o) {
      return o == null ? null : Wrap(o);
    }

    /// <summary>
    /// Gets the current element in the collection.
    /// </summary>
    public Firewall Current {
      get { return (Firewall)WrapHelper(m_Enumerator.Current); }
    }

    object System.Collections.IEnumerator.Current {
      get { return WrapHelper(m_Enumerator.Current); }
    }

    /// <summary>
    /// Advances the enumerator to the next element of the collection.
    /// </summary>
    public bool MoveNext() {
      return m_Enumerator.MoveNext();
    }

    /// <summary>
    /// Sets the enumerator to its initial position, which is before the
    /// first element in the collection.
    /// </summary>
    public void Reset() {
      m_Enumerator.Reset();
    }

    /// <summary>
    /// This only drops the reference; the underlying enumerator is not disposed. Any member called
    /// afterwards throws NullReferenceException.
    /// </summary>
    public void Dispose() {
      m_Enumerator = null;
    }
}
  
  [System.ComponentModel.TypeConverter(typeof(ExpandableObjectConverter))]
                    public class MatchDetail : ICloneable, IDisposable, IDescriptiveObject
                                                                                                      {

    private core.telronex40aq obj = null;

    /// <summary>
    /// Creates a new MatchDetail.
    /// </summary>
    public MatchDetail() {
      obj = new core.telronex40aq();
    }

    /// <summary>
    /// Wraps an existing core without copying it, so this object and its source share state.
    /// </summary>
    internal MatchDetail(core.telronex40aq obj) {
      this.obj = obj;
    }

    /// <summary>
    /// Returns the live core, not a copy.
    /// </summary>
    internal core.telronex40aq Unwrap() {
      return obj;
    }

        /// <summary>
    /// A street address line that is part of the matched address.
    /// </summary>
    [DefaultValue("")]
    public string Address1 {
      get {
        return obj.f();
      }
    }

        /// <summary>
    /// A street address line that is part of the matched address.
    /// </summary>
    [DefaultValue("")]
    public string Address2 {
      get {
        return obj.h();
      }
    }

        /// <summary>
    /// The type of change that was made to the original address.
    /// </summary>
    [DefaultValue("")]
    public string ChangeType {
      get {
        return obj.i();
      }
    }

        /// <summary>
    /// The city portion of the matched address.
    /// </summary>
    [DefaultValue("")]
    public string City {
      get {
        return obj.a();
      }
    }

        /// <summary>
    /// The company (unit) portion of the matched address.
    /// </summary>
    [DefaultValue("")]
    public string Company {
      get {
        return obj.k();
      }
    }

        /// <summary>
    /// A two-letter country code portion of the matched address.
    /// </summary>
    [DefaultValue("")]
    public string CountryCode {
      get {
        return obj.d();
      }
    }

        /// <summary>
    /// A quality (likelihood of deliverability) rating.
    /// </summary>
    [DefaultValue("")]
    public string Quality {
      get {
        return obj.b();
      }
    }

        /// <summary>
    /// The residential status of the address.
    /// </summary>
    [DefaultValue("")]
    public string ResidentialStatus {
      get {
        return obj.e();
      }
    }

        /// <summary>
    /// The state portion of the matched address.
    /// </summary>
    [DefaultValue("")]
    public string State {
      get {
        return obj.j();
      }
    }

        /// <summary>
    /// The postal code portion of the matched address.
    /// </summary>
    [DefaultValue("")]
    public string ZipCode {
      get {
        return obj.c();
      }
    }


    /// <summary>
    /// After this, obj is null and every property or Clone call throws NullReferenceException.
    /// Calling Dispose twice does no harm.
    /// </summary>
    public void Dispose() {
      if (obj != null && obj is IDisposable) ((IDisposable)obj).Dispose();
      obj = null;
    }
    /// <summary>
    /// This is a deep copy: the core is cloned, so edits to the copy do not reach the original.
    /// </summary>
    public object Clone() {
      return new MatchDetail((core.telronex40aq)obj.Clone());
    }

    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public string[] GetDescriptiveProps() {
      // This forwards to the core when it supports PropertyBag; otherwise it returns an empty
      // array, never null.
      if ((object)obj is IDescriptiveObject) return ((IDescriptiveObject)(object)obj).GetDescriptiveProps();
      return new string[0];
    }

    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public bool GetShouldSerialize() {
      // When the core does not support PropertyBag, this reports that nothing needs serializing.
      if ((object)obj is IDescriptiveObject) return ((IDescriptiveObject)(object)obj).GetShouldSerialize();
      return false;
    }

  }
  
}
