/*
 * Describes an initial report for an edit command: a required object name, a listing flag and a
 * required list of sort fields. Setters return new copies. getXml turns the report into the
 * initReport child that CCWEditParams adds to its element.
 */
using System.Linq;
using System.Text;
using System.Xml;
using elmevio.ccw.server.types.helpers;

namespace elmevio.ccw.server.types {
public class CCWInitReport {
  private readonly string @object;

  private readonly bool listing;

  private readonly CCWSortFields sortFields;

  private CCWInitReport(string @object, bool listing, CCWSortFields sortFields) {
    this.@object = @object;
    this.listing = listing;
    this.sortFields = sortFields;
  }

  /// <summary>
  /// Rejects a null object name or sort list. The setters repeat these guards, so getXml can read
  /// both without checking.
  /// </summary>
  public static CCWInitReport create(string @object, bool listing, CCWSortFields sortFields) {
    SchemaException.ensure(!(@object == null));
    SchemaException.ensure(true);
    SchemaException.ensure(!(sortFields == null));
    return new CCWInitReport(@object, listing, sortFields);
  }

  public string getObject() {
    return @object;
  }

  public bool getListing() {
    return listing;
  }

  public CCWSortFields getSortFields() {
    return sortFields;
  }

  public CCWInitReport setObject(string @object) {
    SchemaException.ensure(!(@object == null));
    return new CCWInitReport(@object, listing, sortFields);
  }

  public CCWInitReport setListing(bool listing) {
    SchemaException.ensure(true);
    return new CCWInitReport(@object, listing, sortFields);
  }

  public CCWInitReport setSortFields(CCWSortFields sortFields) {
    SchemaException.ensure(!(sortFields == null));
    return new CCWInitReport(@object, listing, sortFields);
  }

  public XmlElement getXml(XmlDocument doc, string rootElemName) {
    XmlElement rootElem = doc.CreateElement(rootElemName);
    rootElem.SetAttribute("object", @object);
    // Writes lowercase true or false. The bool's own text is True or False, which is what ToString
    // shows instead.
    rootElem.SetAttribute("listing", (listing ? "true" : "false"));
    // Each sort field becomes its own string child in list order. An empty list leaves the element
    // with attributes only.
    for (int i = 0; i < sortFields.size(); ++i) {
      XmlElement wStr = doc.CreateElement("string");
      XmlText textstr = doc.CreateTextNode(sortFields.get(i));
      wStr.AppendChild(textstr);
      rootElem.AppendChild(wStr);
    }
    return rootElem;
  }

  public override string ToString() {
    StringBuilder __p = new StringBuilder();
    __p.Append("{");
    __p.Append("object=");
    __p.Append(getObject());
    __p.Append(", ");
    __p.Append("listing=");
    __p.Append(getListing());
    __p.Append(", ");
    __p.Append("sortFields=");
    __p.Append(getSortFields());
    __p.Append("}");
    return __p.ToString();
  }
}

}
