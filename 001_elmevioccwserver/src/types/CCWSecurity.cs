/*
 * Gathers four required rule lists: accessible attributes, forbidden objects, forbidden fields and
 * obligatory filters. Setters return a new copy with one list replaced. getXml turns the whole set
 * into a single security element, with a child layout that differs by list.
 */
using System.Linq;
using System.Text;
using System.Xml;
using elmevio.ccw.server.types.helpers;

namespace elmevio.ccw.server.types {
public class CCWSecurity {
  private readonly CCWAccessibleAttrs accessibleAttrs;

  private readonly CCWForbiddenObjects forbiddenObjects;

  private readonly CCWForbiddenFields forbiddenFields;

  private readonly CCWObligatoryFilters obligatoryFilters;

  /// <summary>
  /// create and each setter guard all four lists against null, so getXml can call size on them
  /// without checks.
  /// </summary>
  private CCWSecurity(CCWAccessibleAttrs accessibleAttrs, CCWForbiddenObjects forbiddenObjects, CCWForbiddenFields forbiddenFields, CCWObligatoryFilters obligatoryFilters) {
    this.accessibleAttrs = accessibleAttrs;
    this.forbiddenObjects = forbiddenObjects;
    this.forbiddenFields = forbiddenFields;
    this.obligatoryFilters = obligatoryFilters;
  }

  public static CCWSecurity create(CCWAccessibleAttrs accessibleAttrs, CCWForbiddenObjects forbiddenObjects, CCWForbiddenFields forbiddenFields, CCWObligatoryFilters obligatoryFilters) {
    SchemaException.ensure(!(accessibleAttrs == null));
    SchemaException.ensure(!(forbiddenObjects == null));
    SchemaException.ensure(!(forbiddenFields == null));
    SchemaException.ensure(!(obligatoryFilters == null));
    return new CCWSecurity(accessibleAttrs, forbiddenObjects, forbiddenFields, obligatoryFilters);
  }

  public CCWAccessibleAttrs getAccessibleAttrs() {
    return accessibleAttrs;
  }

  public CCWForbiddenObjects getForbiddenObjects() {
    return forbiddenObjects;
  }

  public CCWForbiddenFields getForbiddenFields() {
    return forbiddenFields;
  }

  public CCWObligatoryFilters getObligatoryFilters() {
    return obligatoryFilters;
  }

  public CCWSecurity setAccessibleAttrs(CCWAccessibleAttrs accessibleAttrs) {
    SchemaException.ensure(!(accessibleAttrs == null));
    return new CCWSecurity(accessibleAttrs, forbiddenObjects, forbiddenFields, obligatoryFilters);
  }

  public CCWSecurity setForbiddenObjects(CCWForbiddenObjects forbiddenObjects) {
    SchemaException.ensure(!(forbiddenObjects == null));
    return new CCWSecurity(accessibleAttrs, forbiddenObjects, forbiddenFields, obligatoryFilters);
  }

  public CCWSecurity setForbiddenFields(CCWForbiddenFields forbiddenFields) {
    SchemaException.ensure(!(forbiddenFields == null));
    return new CCWSecurity(accessibleAttrs, forbiddenObjects, forbiddenFields, obligatoryFilters);
  }

  public CCWSecurity setObligatoryFilters(CCWObligatoryFilters obligatoryFilters) {
    SchemaException.ensure(!(obligatoryFilters == null));
    return new CCWSecurity(accessibleAttrs, forbiddenObjects, forbiddenFields, obligatoryFilters);
  }

  /// <summary>
  /// The two string lists are wrapped in their own container elements, which are written even when
  /// empty. Forbidden fields and obligatory filters are appended straight under security with no
  /// wrapper, so an empty list of them leaves no trace. Child order is accessibleAttrs, then
  /// forbiddenObjects, then all CCWForbiddenField elements, then all filter elements.
  /// </summary>
  public XmlElement getXml(XmlDocument doc) {
    XmlElement root = doc.CreateElement("security");
    XmlElement wAccessibleAttrs = doc.CreateElement("accessibleAttrs");
    // Each accessible attribute becomes a string child of accessibleAttrs in list order;
    // forbiddenObjects below is written the same way.
    for (int i = 0; i < accessibleAttrs.size(); ++i) {
      string str = accessibleAttrs.get(i);
      XmlElement wStr = doc.CreateElement("string");
      XmlText textstr = doc.CreateTextNode(str);
      wStr.AppendChild(textstr);
      wAccessibleAttrs.AppendChild(wStr);
    }
    root.AppendChild(wAccessibleAttrs);
    XmlElement wForbiddenObjects = doc.CreateElement("forbiddenObjects");
    for (int i = 0; i < forbiddenObjects.size(); ++i) {
      string str = forbiddenObjects.get(i);
      XmlElement wStr = doc.CreateElement("string");
      XmlText textstr = doc.CreateTextNode(str);
      wStr.AppendChild(textstr);
      wForbiddenObjects.AppendChild(wStr);
    }
    root.AppendChild(wForbiddenObjects);
    // Each forbidden field writes itself through CCWForbiddenField.getXml, which gives for example
    // <CCWForbiddenField object="o" field="f"/> directly under security.
    for (int i = 0; i < forbiddenFields.size(); ++i) {
      CCWForbiddenField e = forbiddenFields.get(i);
      XmlElement we = e.getXml(doc);
      root.AppendChild(we);
    }
    // The element names for filters come from CCWObligatoryFilter.getXml, not from this method.
    for (int i = 0; i < obligatoryFilters.size(); ++i) {
      CCWObligatoryFilter e = obligatoryFilters.get(i);
      XmlElement we = e.getXml(doc);
      root.AppendChild(we);
    }
    return root;
  }

  public override string ToString() {
    StringBuilder __p = new StringBuilder();
    __p.Append("{");
    __p.Append("accessibleAttrs=");
    __p.Append(getAccessibleAttrs());
    __p.Append(", ");
    __p.Append("forbiddenObjects=");
    __p.Append(getForbiddenObjects());
    __p.Append(", ");
    __p.Append("forbiddenFields=");
    __p.Append(getForbiddenFields());
    __p.Append(", ");
    __p.Append("obligatoryFilters=");
    __p.Append(getObligatoryFilters());
    __p.Append("}");
    return __p.ToString();
  }
}

}
