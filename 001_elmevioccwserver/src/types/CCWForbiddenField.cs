/*
 * Pairs an object name with a field name, both required to be non-null, and writes them as
 * attributes of a CCWForbiddenField element. CCWSecurity.getXml emits one such element per
 * forbidden field.
 */
using System.Linq;
using System.Text;
using System.Xml;
using elmevio.ccw.server.types.helpers;

namespace elmevio.ccw.server.types {
public class CCWForbiddenField {
  private readonly string @object;

  private readonly string field;

  private CCWForbiddenField(string @object, string field) {
    this.@object = @object;
    this.field = field;
  }

  /// <summary>
  /// Both setters repeat these null guards, and only create and the setters reach the private
  /// constructor, so no instance holds a null name.
  /// </summary>
  public static CCWForbiddenField create(string @object, string field) {
    SchemaException.ensure(!(@object == null));
    SchemaException.ensure(!(field == null));
    return new CCWForbiddenField(@object, field);
  }

  public string getObject() {
    return @object;
  }

  public string getField() {
    return field;
  }

  public CCWForbiddenField setObject(string @object) {
    SchemaException.ensure(!(@object == null));
    return new CCWForbiddenField(@object, field);
  }

  public CCWForbiddenField setField(string field) {
    SchemaException.ensure(!(field == null));
    return new CCWForbiddenField(@object, field);
  }

  /// <summary>
  /// The element name is fixed here rather than passed in, giving for example &lt;CCWForbiddenField
  /// object="o" field="f"/&gt;.
  /// </summary>
  public XmlElement getXml(XmlDocument doc) {
    XmlElement rootElem = doc.CreateElement("CCWForbiddenField");
    rootElem.SetAttribute("object", @object);
    rootElem.SetAttribute("field", field);
    return rootElem;
  }

  public override string ToString() {
    StringBuilder __p = new StringBuilder();
    __p.Append("{");
    __p.Append("object=");
    __p.Append(getObject());
    __p.Append(", ");
    __p.Append("field=");
    __p.Append(getField());
    __p.Append("}");
    return __p.ToString();
  }
}

}
