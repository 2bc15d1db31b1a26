/*
 * Lists XML attributes as XMLAttribute objects. Reading an item wraps the stored XmlAttribute in a
 * new XMLAttribute, and storing one passes its XmlAttribute back through Unwrap.
 */
using System.ComponentModel;
using System.Xml;

namespace nsoftware.InShip {
/// <summary>
/// An attribute of the current element.
/// </summary>
[TypeConverter(typeof(ExpandableObjectConverter))]
public class XMLAttribute {
  private XmlAttribute obj;

  internal XMLAttribute(XmlAttribute obj) { this.obj = obj; }
  internal XmlAttribute Unwrap() { return obj; }

  /// <summary>
  /// LocalName drops the prefix: "xml:lang" gives "lang", and the "xml" part is in Prefix.
  /// </summary>
  public string Name { get { return obj.LocalName; } }
  public string Namespace { get { return obj.NamespaceURI; } }
  public string Prefix { get { return obj.Prefix; } }
  public string Value { get { return obj.Value; } }
}

public sealed class XMLAttributeList : WrappedList<XMLAttribute> {
  internal XMLAttributeList(System.Collections.IList list, bool readOnly)
    : base(list, readOnly, delegate(object o) { return new XMLAttribute((XmlAttribute)o); }, delegate(object o) { return ((XMLAttribute)o).Unwrap(); }) {
  }
}
}
