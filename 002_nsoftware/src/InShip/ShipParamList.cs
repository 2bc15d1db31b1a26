/*
 * ShipParam keeps a name and value pair inside a core object, and ShipParamList presents a core
 * list as ShipParam items, wrapping each element as it is read and unwrapping each one as it is
 * stored.
 */
using System;
using System.ComponentModel;
using nsoftware.core;

namespace nsoftware.InShip {
/// <summary>
/// A parameter of the request: a name and its value.
/// </summary>
[TypeConverter(typeof(ExpandableObjectConverter))]
public class ShipParam {
  private telronex40bu obj = new telronex40bu();

  public ShipParam(string name, string value) {
    obj.b(name);
    obj.a(value);
  }
  /// <summary>
  /// The given core object is shared rather than copied, so setting Name or Value later goes to
  /// that same object.
  /// </summary>
  internal ShipParam(telronex40bu obj) { this.obj = obj; }
  internal telronex40bu Unwrap() { return obj; }

  public string Name { get { return obj.b(); } set { obj.b(value); } }
  public string Value { get { return obj.a(); } set { obj.a(value); } }
}

public sealed class ShipParamList : WrappedList<ShipParam> {
  internal ShipParamList(System.Collections.IList list, bool readOnly)
    : base(list, readOnly, delegate(object o) { return new ShipParam((telronex40bu)o); }, delegate(object o) { return ((ShipParam)o).Unwrap(); }) {
  }
}
}
