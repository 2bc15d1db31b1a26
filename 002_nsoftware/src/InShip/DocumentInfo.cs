/*
 * Exposes a document's settings (type, file name, labels per page, print format and size) and its
 * file contents over a core telronex40hj object, with a typed list and enumerator over a core list
 * of such objects. Setters pass values to the core object and turn its telronex40eh errors into
 * InShipException. The list stores only core objects: it unwraps on every write and wraps anew on
 * every read, so a wrapper handed out by the list shares its core object with the stored item.
 * Dispose releases the core object, after which the properties can no longer be used.
 */
using System;
using System.ComponentModel;

namespace nsoftware.InShip {
[TypeConverter(typeof(ExpandableObjectConverter))]
public class DocumentInfo : System.ICloneable, System.IDisposable, nsoftware.core.IDescriptiveObject
{
  /// <summary>
  /// Set by either constructor and cleared by Dispose. Every property and Clone dereference it, so
  /// after Dispose they throw NullReferenceException, while GetDescriptiveProps returns an empty
  /// array and GetShouldSerialize returns false.
  /// </summary>
  private nsoftware.core.telronex40hj obj = null;

  /// <summary>
  /// Gives the wrapper its own new core object. The internal constructor instead wraps an existing
  /// object, which stays shared with whoever passed it.
  /// </summary>
  public DocumentInfo() {
    obj = new nsoftware.core.telronex40hj();
  }

  internal DocumentInfo(nsoftware.core.telronex40hj obj) {
    this.obj = obj;
  }

  internal nsoftware.core.telronex40hj Unwrap() {
    return obj;
  }

  [DefaultValue(TFreightDocumentTypes.ftcLabel)]
  public TFreightDocumentTypes DocumentType {
    get {
      // The core integer is cast without a range check, so a value outside TFreightDocumentTypes
      // comes back as an unnamed enum value rather than an error.
      return (TFreightDocumentTypes)obj.j();
    }
    set {
      // Only telronex40eh is translated; any other exception from the core passes through
      // unchanged.
      try {
        obj.j((int)value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }

  public byte[] FileB { 
    get {
      return obj.g();
    }
  }

  /// <summary>
  /// Derived on each read from the same bytes that FileB returns, converted by telronex40f.a.
  /// Neither property has a setter.
  /// </summary>
  public string File { 
    get {
      return nsoftware.core.j2cs.telronex40f.a(obj.g());
    }
  }

  [DefaultValue("")]
  public string FileName {
    get {
      return obj.a();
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

  [DefaultValue(TFreightLabelsPerPages.flppOne)]
  public TFreightLabelsPerPages LabelsPerPage {
    get {
      return (TFreightLabelsPerPages)obj.f();
    }
    set {
      try {
        obj.f((int)value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }

  [DefaultValue(TFreightPrintFormats.fpfLaser)]
  public TFreightPrintFormats PrintFormat {
    get {
      return (TFreightPrintFormats)obj.c();
    }
    set {
      try {
        obj.c((int)value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }

  [DefaultValue(TFreightPrintSizes.fpsSize4X6)]
  public TFreightPrintSizes PrintSize {
    get {
      return (TFreightPrintSizes)obj.d();
    }
    set {
      try {
        obj.d((int)value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }


  /// <summary>
  /// Disposes the core object only if it implements IDisposable. List wrappers share their core
  /// object with the stored item, so disposing a wrapper taken from a DocumentInfoList also
  /// disposes that item. A second call finds obj null and only reassigns null.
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
  /// Copies the core object, so setters on the clone affect neither this instance nor any list.
  /// </summary>
  public object Clone()
  {
    return new DocumentInfo((nsoftware.core.telronex40hj)obj.Clone());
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
  /// Returns false when the core object does not implement IDescriptiveObject, which includes after
  /// Dispose, when obj is null.
  /// </summary>
  [EditorBrowsable(EditorBrowsableState.Never)]
  public bool GetShouldSerialize() 
  {
    if (obj is nsoftware.core.IDescriptiveObject) return ((nsoftware.core.IDescriptiveObject)obj).GetShouldSerialize(); else return false;
  }
}

/// <summary>
/// Typed list view over a shared core list of telronex40hj items. The read-only flag blocks
/// every mutating member.
/// </summary>
public sealed class DocumentInfoList : System.ICloneable, System.Collections.Generic.IList<DocumentInfo>, System.Collections.IList{
  /// <summary>
  /// The caller's list itself, holding telronex40hj objects. Writes through this view are seen by
  /// every other holder of it.
  /// </summary>
  private System.Collections.IList m_List = null;
  private bool readOnly = false;

  internal DocumentInfoList(System.Collections.IList list, bool readOnly)
  {
    m_List = list;
    this.readOnly = readOnly;
  }

  #region ICollection implementation

  #region Typed methods
  public void Add(DocumentInfo value) {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    m_List.Add(UnwrapHelper(value));
  }

  public bool Contains(DocumentInfo value) {
    return m_List.Contains(UnwrapHelper(value));
  }

  public int IndexOf(DocumentInfo value) {
    return m_List.IndexOf(UnwrapHelper(value));
  }

  public void Insert(int index, DocumentInfo value) {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    m_List.Insert(index, UnwrapHelper(value));
  }

  /// <summary>
  /// Contains runs before the removal, so the result tells whether anything was removed. Both calls
  /// unwrap the argument, so a wrapper matches the item whose core object it wraps.
  /// </summary>
  public bool Remove(DocumentInfo value)
  {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    bool result = m_List.Contains(UnwrapHelper(value));
    m_List.Remove(UnwrapHelper(value));
    return result;
  }

  /// <summary>
  /// Stops at the end of the array without error. For example, 3 items copied into a 2-slot array
  /// from index 0 fill both slots and drop the third.
  /// </summary>
  public void CopyTo(DocumentInfo[] array, int index)
  {
    System.Collections.IEnumerator enm = GetEnumerator();
    while (enm.MoveNext() && index < array.Length) array.SetValue(WrapHelper(enm.Current), index++);
  }

  public System.Collections.Generic.IEnumerator<DocumentInfo> GetEnumerator() {
    return new DocumentInfoEnumerator(m_List.GetEnumerator(), new nsoftware.core.ObjectTransform(Wrap));
  }
  #endregion

  #region Untyped methods

  /// <summary>
  /// A value that is neither a DocumentInfo nor a telronex40hj fails the cast in Unwrap with
  /// InvalidCastException before the core list is touched.
  /// </summary>
  public int Add(object value) {
    if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); 
    return m_List.Add(UnwrapHelper(value));
  }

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
  /// Any non-null value that is not a wrapper must be a telronex40hj, or the cast throws
  /// InvalidCastException.
  /// </summary>
  private static object Wrap(object o) {
    if (o is DocumentInfo) return o; else return new DocumentInfo((nsoftware.core.telronex40hj)o);
  }

  /// <summary>
  /// Passes core objects through and unwraps wrappers. Null never reaches here, because
  /// UnwrapHelper filters it out.
  /// </summary>
  private static object Unwrap(object o) {
    if (o is nsoftware.core.telronex40hj) return o; else return ((DocumentInfo)o).Unwrap();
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
  /// Adds clones rather than the source's own items, so this list and coll stay independent. A
  /// read-only list throws on the first item, and an empty coll changes nothing.
  /// </summary>
  public void AddRange(DocumentInfoList coll)
  {
    foreach (DocumentInfo item in coll) {
      Add((DocumentInfo)item.Clone());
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

  public DocumentInfo this[int index] {
    // Builds a new wrapper on every read. Changes made through it are written to the stored core
    // object, but two reads are never the same instance.
    get {
      return (DocumentInfo)WrapHelper(m_List[index]);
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
    // Each item is cloned through its wrapper and then unwrapped, so the new core list holds
    // independent copies; the copy keeps this list's read-only flag.
    nsoftware.core.j2cs.telronex40j list = new nsoftware.core.j2cs.telronex40j();
    
    for (int i = 0; i < this.Count; i++)
    {
      list.Add(UnwrapHelper(this[i].Clone()));
    }
    
    return new DocumentInfoList(list, readOnly);
  }
}

/// <summary>
/// Generic enumerator handed out by DocumentInfoList; it applies the list's Wrap transform to each
/// core item.
/// </summary>
public class DocumentInfoEnumerator : System.Collections.Generic.IEnumerator<DocumentInfo>
{
  private nsoftware.core.ObjectTransform Wrap;
  private System.Collections.IEnumerator m_Enumerator = null;

  internal DocumentInfoEnumerator(System.Collections.IEnumerator enumerator, nsoftware.core.ObjectTransform wrap)
  {
    m_Enumerator = enumerator;
    Wrap = wrap;
  }

  protected object WrapHelper(object o) {
    return o == null ? null : Wrap.Invoke(o);
  }

  public DocumentInfo Current
  {
    get {
      // Null items stay null; any other item becomes a new wrapper on every call.
      return (DocumentInfo)WrapHelper(m_Enumerator.Current);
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
  /// Drops the core enumerator without disposing it. Later calls to MoveNext, Reset or Current
  /// throw NullReferenceException.
  /// </summary>
  public void Dispose() {
    m_Enumerator = null;
  }
}

}//end of namespace
