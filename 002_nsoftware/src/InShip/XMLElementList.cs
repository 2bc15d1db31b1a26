/*
 * Lists child elements as XMLElement objects. Reading an item wraps the stored XmlElement in a new
 * XMLElement, and storing one passes its XmlElement back through Unwrap.
 */
using System.ComponentModel;
using System.Xml;

namespace nsoftware.InShip {
/// <summary>
/// A child element of the current element.
/// </summary>
[TypeConverter(typeof(ExpandableObjectConverter))]
public class XMLElement {
  private XmlElement obj;

  internal XMLElement(XmlElement obj) { this.obj = obj; }
  internal XmlElement Unwrap() { return obj; }

  public string Name { get { return obj.LocalName; } }
  public string Namespace { get { return obj.NamespaceURI; } }
  public string Prefix { get { return obj.Prefix; } }
  /// <summary>
  /// InnerText joins the text of all descendants: for &lt;a&gt;x&lt;b&gt;y&lt;/b&gt;&lt;/a&gt; it
  /// gives "xy".
  /// </summary>
  public string XText { get { return obj.InnerText; } }
}

public sealed class XMLElementList : WrappedList<XMLElement> {
  internal XMLElementList(System.Collections.IList list, bool readOnly)
    : base(list, readOnly, delegate(object o) { return new XMLElement((XmlElement)o); }, delegate(object o) { return ((XMLElement)o).Unwrap(); }) {
  }
}
}
