using System;
using System.Collections;
using System.Collections.Generic;
using nsoftware.core;

namespace nsoftware.InShip {
/// <summary>
/// Typed list view over a core list that stores core objects, as ChargeDetailList and its
/// siblings are: values going in are unwrapped to their core objects, values coming out are
/// wrapped again, and a read-only view throws NotSupportedException on every change.
/// </summary>
public abstract class WrappedList<T> : ICloneable, IList<T>, IList where T : class {
  private IList m_List;
  private bool readOnly;
  private ObjectTransform wrap;
  private ObjectTransform unwrap;

  internal WrappedList(IList list, bool readOnly, ObjectTransform wrap, ObjectTransform unwrap) {
    m_List = list;
    this.readOnly = readOnly;
    this.wrap = wrap;
    this.unwrap = unwrap;
  }

  private object WrapHelper(object o) {
    return o == null || o is T ? o : wrap(o);
  }

  private object UnwrapHelper(object o) {
    return o is T ? unwrap(o) : o;
  }

  private void CheckWritable() {
    if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
  }

  public T this[int index] {
    get { return (T)WrapHelper(m_List[index]); }
    set { CheckWritable(); m_List[index] = UnwrapHelper(value); }
  }

  object IList.this[int index] {
    get { return WrapHelper(m_List[index]); }
    set { CheckWritable(); m_List[index] = UnwrapHelper(value); }
  }

  public void Add(T value) { CheckWritable(); m_List.Add(UnwrapHelper(value)); }
  public int Add(object value) { CheckWritable(); return m_List.Add(UnwrapHelper(value)); }
  public bool Contains(T value) { return m_List.Contains(UnwrapHelper(value)); }
  public bool Contains(object value) { return m_List.Contains(UnwrapHelper(value)); }
  public int IndexOf(T value) { return m_List.IndexOf(UnwrapHelper(value)); }
  public int IndexOf(object value) { return m_List.IndexOf(UnwrapHelper(value)); }
  public void Insert(int index, T value) { CheckWritable(); m_List.Insert(index, UnwrapHelper(value)); }
  public void Insert(int index, object value) { CheckWritable(); m_List.Insert(index, UnwrapHelper(value)); }
  public void Remove(object value) { CheckWritable(); m_List.Remove(UnwrapHelper(value)); }
  public void RemoveAt(int index) { CheckWritable(); m_List.RemoveAt(index); }
  public void Clear() { CheckWritable(); m_List.Clear(); }

  public bool Remove(T value) {
    CheckWritable();
    bool result = m_List.Contains(UnwrapHelper(value));
    m_List.Remove(UnwrapHelper(value));
    return result;
  }

  public void CopyTo(T[] array, int index) { CopyTo((Array)array, index); }

  public void CopyTo(Array array, int index) {
    foreach (object o in m_List) {
      if (index >= array.Length) break;
      array.SetValue(WrapHelper(o), index++);
    }
  }

  public int Count { get { return m_List.Count; } }
  public bool IsReadOnly { get { return readOnly; } }
  public bool IsFixedSize { get { return m_List.IsFixedSize; } }
  public bool IsSynchronized { get { return m_List.IsSynchronized; } }
  public object SyncRoot { get { return m_List.SyncRoot; } }

  /// <summary>
  /// Each read of Current gives a new wrapper over the core object.
  /// </summary>
  public IEnumerator<T> GetEnumerator() {
    foreach (object o in m_List) yield return (T)WrapHelper(o);
  }

  IEnumerator IEnumerable.GetEnumerator() {
    return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(WrapHelper));
  }

  /// <summary>
  /// The copy holds clones of the core objects, so the two lists share none.
  /// </summary>
  public object Clone() {
    WrappedList<T> copy = (WrappedList<T>)MemberwiseClone();
    copy.m_List = new nsoftware.core.j2cs.telronex40j();
    foreach (object o in m_List) copy.m_List.Add(o is ICloneable ? ((ICloneable)o).Clone() : o);
    return copy;
  }
}
}
