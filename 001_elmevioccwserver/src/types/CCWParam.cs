/*
 * Holds a named parameter with a required name and value and an optional list of extra values.
 * getXml writes it as a CCWParam element with name and value attributes.
 */
using System.Linq;
using System.Text;
using System.Xml;
using elmevio.ccw.server.types.helpers;

namespace elmevio.ccw.server.types {
public class CCWParam {
  private readonly string name;

  private readonly string value;

  private readonly CCWValues values;

  private CCWParam(string name, string value, CCWValues values) {
    this.name = name;
    this.value = value;
    this.values = values;
  }

  /// <summary>
  /// valuesOrNull is not checked, so tryGetValues may return null and callers must test for it.
  /// </summary>
  public static CCWParam create(string name, string value, CCWValues valuesOrNull) {
    SchemaException.ensure(!(name == null));
    SchemaException.ensure(!(value == null));
    return new CCWParam(name, value, valuesOrNull);
  }

  public string getName() {
    return name;
  }

  public string getValue() {
    return value;
  }

  public CCWValues tryGetValues() {
    return values;
  }

  public CCWParam setName(string name) {
    SchemaException.ensure(!(name == null));
    return new CCWParam(name, value, values);
  }

  public CCWParam setValue(string value) {
    SchemaException.ensure(!(value == null));
    return new CCWParam(name, value, values);
  }

  /// <summary>
  /// Accepts null, which removes the extra values from the copy.
  /// </summary>
  public CCWParam setValues(CCWValues valuesOrNull) {
    return new CCWParam(name, value, valuesOrNull);
  }

  public XmlElement getXml(XmlDocument doc) {
    XmlElement rootElem = doc.CreateElement("CCWParam");
    rootElem.SetAttribute("name", name);
    rootElem.SetAttribute("value", value);
    // A null list writes no values element at all, while an empty list writes an empty values
    // element, so a reader can tell absent from empty. Values x and y give
    // <values><string>x</string><string>y</string></values> inside the CCWParam element.
    if (tryGetValues() != null) {
      XmlElement values = doc.CreateElement("values");
      for (int i = 0; i < tryGetValues().size(); ++i) {
        string str = tryGetValues().get(i);
        XmlElement wStr = doc.CreateElement("string");
        XmlText textstr = doc.CreateTextNode(str);
        wStr.AppendChild(textstr);
        values.AppendChild(wStr);
      }
      rootElem.AppendChild(values);
    }
    return rootElem;
  }

  public override string ToString() {
    StringBuilder __p = new StringBuilder();
    __p.Append("{");
    __p.Append("name=");
    __p.Append(getName());
    __p.Append(", ");
    __p.Append("value=");
    __p.Append(getValue());
    __p.Append(", ");
    __p.Append("values=");
    __p.Append(tryGetValues());
    __p.Append("}");
    return __p.ToString();
  }
}

}
