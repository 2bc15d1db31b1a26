/*
 * Wraps a core telronex40bf object that holds a leg's dimensions and pricing values, and exposes a
 * core list of such objects as a typed list that can be made read-only. Integer dimensions and
 * string prices pass straight to and from the core object, and core telronex40eh errors raised in
 * setters surface as InShipException. The list never stores wrappers: writes unwrap their
 * argument, while reads and enumeration build a new wrapper around the stored object. Any change
 * made through such a wrapper therefore lands in the list's item.
 */
using System;
using System.ComponentModel;

namespace nsoftware.InShip {

[TypeConverter(typeof(ExpandableObjectConverter))]
public class OverSeasLegDetail : System.ICloneable, System.IDisposable, nsoftware.core.IDescriptiveObject
{
  /// <summary>
  /// Shared with the list that stores it whenever the wrapper came from a list; cleared by Dispose.
  /// </summary>
  private nsoftware.core.telronex40bf obj = null;

  /// <summary>
  /// Starts from a new core object that no list holds yet.
  /// </summary>
  public OverSeasLegDetail() {
    obj = new nsoftware.core.telronex40bf();
  }

  internal OverSeasLegDetail(nsoftware.core.telronex40bf obj) {
    this.obj = obj;
  }

  internal nsoftware.core.telronex40bf Unwrap() {
    return obj;
  }

  [DefaultValue(0)]
  public int Height {
    get {
      return obj.d();
    }
    // This wrapper checks no range. A value the core rejects with telronex40eh surfaces as
    // InShipException, and the stored value is whatever the core keeps.
    set {
      try {
        obj.c(value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }

  [DefaultValue(0)]
  public int Length {
    get {
      return obj.g();
    }
    set {
      try {
        obj.a(value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }

  /// <summary>
  /// Prices and volumes are kept as strings, so no parsing or rounding happens here; the text is
  /// handed to the core as given.
  /// </summary>
  [DefaultValue("")]
  public string PricePerCubicFoot {
    get {
      return obj.e();
    }
    set {
      try {
        obj.a(value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }

  [DefaultValue("")]
  public string PricePerCWT {
    get {
      return obj.a();
    }
    set {
      try {
        obj.b(value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }

  [DefaultValue("")]
  public string TotalCubicFeet {
    get {
      return obj.b();
    }
    set {
      try {
        obj.c(value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }

  [DefaultValue(0)]
  public int Width {
    get {
      return obj.i();
    }
    set {
      try {
        obj.b(value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }

  /// <summary>
  /// Disposes the core object if it is IDisposable, then forgets it. A wrapper from
  /// OverSeasLegDetailList shares that object, so disposing the wrapper also disposes the stored
  /// item. Afterwards the properties throw NullReferenceException.
  /// </summary>
  public void Dispose()
  {
    if (obj != null & obj is IDisposable)
    {
      ((IDisposable)obj).Dispose();
    }
    obj = null;
  }
  
  /// <summary>
  /// Builds the copy from whatever obj.f() returns, cast to telronex40bf; the cast throws
  /// InvalidCastException if that result is of any other type.
  /// </summary>
  public object Clone()
  {
    return new OverSeasLegDetail((nsoftware.core.telronex40bf)obj.f());
  }

  /// <summary>
  /// Hidden from IntelliSense. If the core object does not implement IDescriptiveObject, this
  /// returns an empty array, not null.
  /// </summary>
  [EditorBrowsable(EditorBrowsableState.Never)]
  public string[] GetDescriptiveProps()
  {
    if (obj is nsoftware.core.IDescriptiveObject) return ((nsoftware.core.IDescriptiveObject)obj).GetDescriptiveProps(); else return new string[0];
  }

  /// <summary>
  /// If the core object does not implement IDescriptiveObject, this returns false, so the designer
  /// does not serialize the value.
  /// </summary>
  [EditorBrowsable(EditorBrowsableState.Never)]
  public bool GetShouldSerialize() 
  {
    if (obj is nsoftware.core.IDescriptiveObject) return ((nsoftware.core.IDescriptiveObject)obj).GetShouldSerialize(); else return false;
  }
}

/// <summary>
/// Same wrap-and-unwrap list as ChargeDetailList, but for overseas-leg items. Items are stored as
/// telronex40bf, and wrappers are created on each read.
/// </summary>
public sealed class OverSeasLegDetailList : System.ICloneable, System.Collections.Generic.IList<OverSeasLegDetail>, System.Collections.IList{
  /// <summary>
  /// The list given by the caller, kept by reference and holding telronex40bf objects.
  /// </summary>
  private System.Collections.IList m_List = null;
  private bool readOnly = false;

  internal OverSeasLegDetailList(System.Collections.IList list, bool readOnly)
  {
    m_List = list;
    this.readOnly = readOnly;
  }

  #region ICollection implementation

  #region Typed methods
  public void Add(OverSeasLegDetail value) {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    m_List.Add(UnwrapHelper(value));
  }

  public bool Contains(OverSeasLegDetail value) {
    return m_List.Contains(UnwrapHelper(value));
  }

  public int IndexOf(OverSeasLegDetail value) {
    return m_List.IndexOf(UnwrapHelper(value));
  }

  public void Insert(int index, OverSeasLegDetail value) {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    m_List.Insert(index, UnwrapHelper(value));
  }

  /// <summary>
  /// The result reflects presence before the removal, so a missing item gives false and leaves the
  /// list unchanged.
  /// </summary>
  public bool Remove(OverSeasLegDetail value)
  {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    bool result = m_List.Contains(UnwrapHelper(value));
    m_List.Remove(UnwrapHelper(value));
    return result;
  }

  /// <summary>
  /// Copies until either the items or the array run out; a short array raises no exception.
  /// </summary>
  public void CopyTo(OverSeasLegDetail[] array, int index)
  {
    System.Collections.IEnumerator enm = GetEnumerator();
    while (enm.MoveNext() && index < array.Length) array.SetValue(WrapHelper(enm.Current), index++);
  }

  public System.Collections.Generic.IEnumerator<OverSeasLegDetail> GetEnumerator() {
    return new OverSeasLegDetailEnumerator(m_List.GetEnumerator(), new nsoftware.core.ObjectTransform(Wrap));
  }
  #endregion

  #region Untyped methods

  public int Add(object value) {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    return m_List.Add(UnwrapHelper(value));
  }

  public bool Contains(object value) {
    return m_List.Contains(UnwrapHelper(value));
  }

  /// <summary>
  /// Compares core objects, so a fresh wrapper over a stored object is found at that object's
  /// index.
  /// </summary>
  public int IndexOf(object value) {
    return m_List.IndexOf(UnwrapHelper(value));
  }

  public void Insert(int index, object value) {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    m_List.Insert(index, UnwrapHelper(value));
  }

  object System.Collections.IList.this[int index] {
    get {
      return WrapHelper(m_List[index]);
    }
    set {
      if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
      m_List[index] = UnwrapHelper(value);
    }
  }
  

  public void Remove(object value)
  {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    m_List.Remove(UnwrapHelper(value));
  }

  public void CopyTo(System.Array array, int index)
  {
    System.Collections.IEnumerator enm = m_List.GetEnumerator();
    while (enm.MoveNext() && index < array.Length) array.SetValue(WrapHelper(enm.Current), index++);
  }
  #endregion

  /// <summary>
  /// Any non-null value that is not a wrapper must be an telronex40bf, or the cast throws.
  /// </summary>
  private static object Wrap(object o) {
    if (o is OverSeasLegDetail) return o; else return new OverSeasLegDetail((nsoftware.core.telronex40bf)o);
  }

  /// <summary>
  /// Counterpart of Wrap; a value of neither type fails the cast to OverSeasLegDetail.
  /// </summary>
  private static object Unwrap(object o) {
    if (o is nsoftware.core.telronex40bf) return o; else return ((OverSeasLegDetail)o).Unwrap();
  }

  /**
   * Helps avoid null pointer exceptions
   * */
  private object WrapHelper(object o) {
    return o == null ? null : Wrap(o);
  }

  private object UnwrapHelper(object o) {
    return o == null ? null : Unwrap(o);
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

  #endregion

  /// <summary>
  /// Each source item is cloned before Add, so later edits to either list's items stay separate. A
  /// read-only list throws NotSupportedException on the first item.
  /// </summary>
  public void AddRange(OverSeasLegDetailList coll)
  {
    foreach (OverSeasLegDetail item in coll) {
      Add((OverSeasLegDetail)item.Clone());
    }
  }

  public void Clear() {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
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
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    m_List.RemoveAt(index);
  }

  //
  // IList implementation
  // 

  public OverSeasLegDetail this[int index] {
    get {
      // Returns a new wrapper each time; setting its properties writes to the stored core object
      // at this index.
      return (OverSeasLegDetail)WrapHelper(m_List[index]);
    }
    set {
      if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
      m_List[index] = UnwrapHelper(value);
    }
  }

  //
  // IEnumerable implementation
  //

  System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() {
    return new nsoftware.core.telronex40fa(m_List.GetEnumerator(), new nsoftware.core.ObjectTransform(Wrap));
  }

  //
  // ICloneable implementation
  //

  public object Clone()
  {
    // Builds a fresh core list of cloned items and keeps the read-only flag, so a clone of a
    // read-only list is read-only too.
    nsoftware.core.j2cs.telronex40j list = new nsoftware.core.j2cs.telronex40j();
    
    for (int i = 0; i < this.Count; i++)
    {
      list.Add(UnwrapHelper(this[i].Clone()));
    }
    
    return new OverSeasLegDetailList(list, readOnly);
  }
}

/// <summary>
/// Typed enumerator over the core list. The Wrap transform supplied by the list turns each core
/// item into an OverSeasLegDetail.
/// </summary>
public class OverSeasLegDetailEnumerator : System.Collections.Generic.IEnumerator<OverSeasLegDetail>
{
  private nsoftware.core.ObjectTransform Wrap;
  private System.Collections.IEnumerator m_Enumerator = null;

  internal OverSeasLegDetailEnumerator(System.Collections.IEnumerator enumerator, nsoftware.core.ObjectTransform wrap)
  {
    m_Enumerator = enumerator;
    Wrap = wrap;
  }

  protected object WrapHelper(object o) {
    return o == null ? null : Wrap.Invoke(o);
  }

  public OverSeasLegDetail Current
  {
    get {
      // Two reads of Current give two wrappers over one core object.
      return (OverSeasLegDetail)WrapHelper(m_Enumerator.Current);
    }
  }

  object System.Collections.IEnumerator.Current
  {
    get {
      return WrapHelper(m_Enumerator.Current);
    }
  }

  public bool MoveNext()
  {
    return m_Enumerator.MoveNext();
  }

  public void Reset()
  {
    m_Enumerator.Reset();
  }

  /// <summary>
  /// Releases only the reference to the core enumerator; the enumerator cannot be used afterwards.
  /// </summary>
  public void Dispose() {
    m_Enumerator = null;
  }
}

}//end of namespace
