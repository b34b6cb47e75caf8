/*
 * Carries the settings for an edit command: an optional powerUser flag, an edit mode number, a
 * required list of context attributes and an optional initial report. Instances are built through
 * create and changed only through setters that return a new copy. getXml writes them under
 * whatever element name the caller passes; CCWCommandExec passes edit.
 */
using System;
using System.Linq;
using System.Text;
using System.Xml;
using elmevio.ccw.server.types.helpers;

namespace elmevio.ccw.server.types {
public class CCWEditParams {
  private readonly Bool powerUser;

  private readonly int editMode;

  private readonly CCWContextAttrs contextAttrs;

  private readonly CCWInitReport initReport;

  /// <summary>
  /// Does no checks; create and the setters decide which fields may be null.
  /// </summary>
  private CCWEditParams(Bool powerUser, int editMode, CCWContextAttrs contextAttrs, CCWInitReport initReport) {
    this.powerUser = powerUser;
    this.editMode = editMode;
    this.contextAttrs = contextAttrs;
    this.initReport = initReport;
  }

  public static CCWEditParams create(Bool powerUserOrNull, int editMode, CCWContextAttrs contextAttrs, CCWInitReport initReportOrNull) {
    SchemaException.ensure(true);
    SchemaException.ensure(!(contextAttrs == null));
    return new CCWEditParams(powerUserOrNull, editMode, contextAttrs, initReportOrNull);
  }

  public Bool tryGetPowerUser() {
    return powerUser;
  }

  public int getEditMode() {
    return editMode;
  }

  public CCWContextAttrs getContextAttrs() {
    return contextAttrs;
  }

  public CCWInitReport tryGetInitReport() {
    return initReport;
  }

  /// <summary>
  /// Each setter keeps the other three fields and builds a new instance. The fields are readonly,
  /// so existing references keep their old values.
  /// </summary>
  public CCWEditParams setPowerUser(Bool powerUserOrNull) {
    return new CCWEditParams(powerUserOrNull, editMode, contextAttrs, initReport);
  }

  public CCWEditParams setEditMode(int editMode) {
    SchemaException.ensure(true);
    return new CCWEditParams(powerUser, editMode, contextAttrs, initReport);
  }

  public CCWEditParams setContextAttrs(CCWContextAttrs contextAttrs) {
    SchemaException.ensure(!(contextAttrs == null));
    return new CCWEditParams(powerUser, editMode, contextAttrs, initReport);
  }

  public CCWEditParams setInitReport(CCWInitReport initReportOrNull) {
    return new CCWEditParams(powerUser, editMode, contextAttrs, initReportOrNull);
  }

  /// <summary>
  /// Optional fields are left out rather than written empty: powerUser becomes an attribute only
  /// when set, and initReport becomes a child only when set. For example, editMode 2 with
  /// attributes a and b and no report gives an element with editMode="2" and two string children, a
  /// then b.
  /// </summary>
  public XmlElement getXml(XmlDocument doc, string rootElemName) {
    XmlElement rootElem = doc.CreateElement(rootElemName);
    if (powerUser != null) {
      rootElem.SetAttribute("powerUser", powerUser.StrVal);
    }
    rootElem.SetAttribute("editMode", Convert.ToString(editMode));
    // Each context attribute becomes its own string child in list order, written before any
    // initReport child.
    for (int i = 0; i < contextAttrs.size(); ++i) {
      string str = contextAttrs.get(i);
      XmlElement wStr = doc.CreateElement("string");
      XmlText textstr = doc.CreateTextNode(str);
      wStr.AppendChild(textstr);
      rootElem.AppendChild(wStr);
    }
    if (initReport != null) {
      XmlElement initReportElem = this.initReport.getXml(doc, "initReport");
      rootElem.AppendChild(initReportElem);
    }
    return rootElem;
  }

  /// <summary>
  /// A null powerUser or initReport shows as nothing after its equals sign, because
  /// StringBuilder.Append adds nothing for null.
  /// </summary>
  public override string ToString() {
    StringBuilder __p = new StringBuilder();
    __p.Append("{");
    __p.Append("powerUser=");
    __p.Append(tryGetPowerUser());
    __p.Append(", ");
    __p.Append("editMode=");
    __p.Append(getEditMode());
    __p.Append(", ");
    __p.Append("contextAttrs=");
    __p.Append(getContextAttrs());
    __p.Append(", ");
    __p.Append("initReport=");
    __p.Append(tryGetInitReport());
    __p.Append("}");
    return __p.ToString();
  }
}

}
