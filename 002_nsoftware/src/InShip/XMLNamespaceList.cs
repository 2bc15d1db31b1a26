/*
 * Lists namespaces as XMLNamespace objects over telronex40bu records. Reading an item wraps the
 * record and storing one unwraps it; Prefix and URI read through to the record on each call.
 */
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip {
/// <summary>
/// A namespace in scope: its prefix and URI.
/// </summary>
[TypeConverter(typeof(ExpandableObjectConverter))]
public class XMLNamespace {
  private telronex40bu obj;

  internal XMLNamespace(telronex40bu obj) { this.obj = obj; }
  internal telronex40bu Unwrap() { return obj; }

  public string Prefix { get { return obj.b(); } }
  public string URI { get { return obj.a(); } }
}

public sealed class XMLNamespaceList : WrappedList<XMLNamespace> {
  internal XMLNamespaceList(System.Collections.IList list, bool readOnly)
    : base(list, readOnly, delegate(object o) { return new XMLNamespace((telronex40bu)o); }, delegate(object o) { return ((XMLNamespace)o).Unwrap(); }) {
  }
}
}
