/*
 * Exposes charge records held by the core as read-only objects with a code, description and value,
 * and presents a core list of those records as a typed list. The list stores only core
 * telronex40g4 objects. Every write unwraps its argument through UnwrapHelper, and every read or
 * enumeration wraps the stored record in a new ChargeDetail, so wrappers are short-lived views
 * over shared records. A read-only flag set at construction makes every mutating member throw
 * NotSupportedException. Cloning copies each record, so a cloned item or list no longer shares
 * records with its source.
 */
using System;
using System.ComponentModel;

namespace nsoftware.InShip {
/// <summary>
/// One charge of a freight reply: its code, description and value, read from the core record.
/// </summary>
[TypeConverter(typeof(ExpandableObjectConverter))]
public class ChargeDetail : System.ICloneable
{
  /// <summary>
  /// The core record every property reads from. A list may store the same record, so wrappers built
  /// over one record see the same values.
  /// </summary>
  private nsoftware.core.telronex40g4 obj = null;

  internal ChargeDetail(nsoftware.core.telronex40g4 obj) {
    this.obj = obj;
  }

  /// <summary>
  /// Hands back the stored form, which the list uses so that its core list never holds wrappers.
  /// </summary>
  internal nsoftware.core.telronex40g4 Unwrap() {
    return obj;
  }

  [DefaultValue("")]
  public string Code {
    get { return obj.a(); }
  }

  [DefaultValue("")]
  public string Description {
    get { return obj.c(); }
  }

  [DefaultValue("")]
  public string Value {
    get { return obj.b(); }
  }

  /// <summary>
  /// Copies the core record, so the new ChargeDetail shares it neither with this instance nor with
  /// any list.
  /// </summary>
  public object Clone() {
    return new ChargeDetail((nsoftware.core.telronex40g4)obj.Clone());
  }
}

public sealed class ChargeDetailList : System.ICloneable, System.Collections.Generic.IList<ChargeDetail>, System.Collections.IList{
  /// <summary>
  /// Holds core telronex40g4 objects, never wrappers. It is the list passed in, not a copy, so
  /// changes made through this view reach every other holder of that list.
  /// </summary>
  private System.Collections.IList m_List = null;
  /// <summary>
  /// Fixed at construction; nothing in this class changes it, and Clone carries it over to the
  /// copy.
  /// </summary>
  private bool readOnly = false;

  internal ChargeDetailList(System.Collections.IList list, bool readOnly)
  {
    m_List = list;
    this.readOnly = readOnly;
  }

  #region ICollection implementation

  #region Typed methods
  public void Add(ChargeDetail value) {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    m_List.Add(UnwrapHelper(value));
  }

  public bool Contains(ChargeDetail value) {
    return m_List.Contains(UnwrapHelper(value));
  }

  public int IndexOf(ChargeDetail value) {
    return m_List.IndexOf(UnwrapHelper(value));
  }

  public void Insert(int index, ChargeDetail value) {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    m_List.Insert(index, UnwrapHelper(value));
  }

  /// <summary>
  /// Returns true only if an equal core record was present before the removal. For example,
  /// removing a wrapper over a record that is already gone returns false and leaves the list
  /// unchanged.
  /// </summary>
  public bool Remove(ChargeDetail value)
  {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    bool result = m_List.Contains(UnwrapHelper(value));
    m_List.Remove(UnwrapHelper(value));
    return result;
  }

  /// <summary>
  /// The enumerator already yields wrappers, and WrapHelper passes them through unchanged. Copying
  /// stops when the array is full: with 4 items, a 5-slot array and index 3, slots 3 and 4 get the
  /// first two items and no exception is raised.
  /// </summary>
  public void CopyTo(ChargeDetail[] array, int index)
  {
    System.Collections.IEnumerator enm = GetEnumerator();
    while (enm.MoveNext() && index < array.Length) array.SetValue(WrapHelper(enm.Current), index++);
  }

  public System.Collections.Generic.IEnumerator<ChargeDetail> GetEnumerator() {
    return new ChargeDetailEnumerator(m_List.GetEnumerator(), new nsoftware.core.ObjectTransform(Wrap));
  }
  #endregion

  #region Untyped methods

  public int Add(object value) {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    return m_List.Add(UnwrapHelper(value));
  }

  /// <summary>
  /// The argument is unwrapped first, so the search compares core records. A value that is neither
  /// a ChargeDetail nor a telronex40g4 makes the cast in Unwrap throw InvalidCastException.
  /// </summary>
  public bool Contains(object value) {
    return m_List.Contains(UnwrapHelper(value));
  }

  public int IndexOf(object value) {
    return m_List.IndexOf(UnwrapHelper(value));
  }

  public void Insert(int index, object value) {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    m_List.Insert(index, UnwrapHelper(value));
  }

  /// <summary>
  /// Each read builds a new wrapper, so two reads of one index give different ChargeDetail
  /// instances over the same record.
  /// </summary>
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

  /// <summary>
  /// Walks the core list directly and wraps each item itself, with the same stop-when-full rule as
  /// the typed overload.
  /// </summary>
  public void CopyTo(System.Array array, int index)
  {
    System.Collections.IEnumerator enm = m_List.GetEnumerator();
    while (enm.MoveNext() && index < array.Length) array.SetValue(WrapHelper(enm.Current), index++);
  }
  #endregion

  /// <summary>
  /// Values that are already wrappers pass through unchanged, so wrapping twice does no harm. Any
  /// other non-null value must be a telronex40g4, or the cast throws InvalidCastException.
  /// </summary>
  private static object Wrap(object o) {
    if (o is ChargeDetail) return o; else return new ChargeDetail((nsoftware.core.telronex40g4)o);
  }

  /// <summary>
  /// Inverse of Wrap: core records pass through, and anything else is cast to ChargeDetail.
  /// </summary>
  private static object Unwrap(object o) {
    if (o is nsoftware.core.telronex40g4) return o; else return ((ChargeDetail)o).Unwrap();
  }

  /**
   * Helps avoid null pointer exceptions
   * */
  private object WrapHelper(object o) {
    // Null entries stay null rather than becoming wrappers over null.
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
  /// Each item is cloned before it is added, so the two lists never share records. On a read-only
  /// list the first Add throws, and an empty source adds nothing and throws nothing.
  /// </summary>
  public void AddRange(ChargeDetailList coll)
  {
    foreach (ChargeDetail item in coll) {
      Add((ChargeDetail)item.Clone());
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

  public ChargeDetail this[int index] {
    get {
      return (ChargeDetail)WrapHelper(m_List[index]);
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
    // Builds a new core list of cloned records, so changes to the copy do not reach this list; the
    // read-only flag is carried over.
    nsoftware.core.j2cs.telronex40j list = new nsoftware.core.j2cs.telronex40j();
    
    for (int i = 0; i < this.Count; i++)
    {
      list.Add(UnwrapHelper(this[i].Clone()));
    }
    
    return new ChargeDetailList(list, readOnly);
  }
}

/// <summary>
/// Adapts a core enumerator to ChargeDetail items, using the transform that the list supplies.
/// </summary>
public class ChargeDetailEnumerator : System.Collections.Generic.IEnumerator<ChargeDetail>
{
  private nsoftware.core.ObjectTransform Wrap;
  private System.Collections.IEnumerator m_Enumerator = null;

  internal ChargeDetailEnumerator(System.Collections.IEnumerator enumerator, nsoftware.core.ObjectTransform wrap)
  {
    m_Enumerator = enumerator;
    Wrap = wrap;
  }

  protected object WrapHelper(object o) {
    return o == null ? null : Wrap.Invoke(o);
  }

  public ChargeDetail Current
  {
    get {
      // Wraps on every access, so reading Current twice yields two wrappers over the same record.
      return (ChargeDetail)WrapHelper(m_Enumerator.Current);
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
  /// Only drops the reference. After this, MoveNext, Reset and Current dereference a null field and
  /// throw NullReferenceException.
  /// </summary>
  public void Dispose() {
    m_Enumerator = null;
  }
}

}//end of namespace
