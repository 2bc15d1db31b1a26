/*
 * Exposes reply headers as Header wrappers over core objects. HeaderList adapts a core list, with
 * one delegate wrapping each item and the other unwrapping it.
 */
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip {
/// <summary>
/// A header of the reply: its field name and value.
/// </summary>
[TypeConverter(typeof(ExpandableObjectConverter))]
public class Header {
  private telronex40bu obj;

  internal Header(telronex40bu obj) { this.obj = obj; }
  internal telronex40bu Unwrap() { return obj; }

  public string Field { get { return obj.b(); } }
  /// <summary>
  /// Both properties read the core object on each access, so nothing is cached.
  /// </summary>
  public string Value { get { return obj.a(); } }
}

public sealed class HeaderList : WrappedList<Header> {
  internal HeaderList(System.Collections.IList list, bool readOnly)
    : base(list, readOnly, delegate(object o) { return new Header((telronex40bu)o); }, delegate(object o) { return ((Header)o).Unwrap(); }) {
  }
}
}
