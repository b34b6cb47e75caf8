/*
 * Represents one of four command kinds (edit, view, print or pdf) as a tagged value: an int tag
 * picks the kind, and a single object holds its parameters. Edit holds CCWEditParams, and the
 * other three hold CCWPrintParams. Callers build a command through a factory, test it with an isX
 * method and read it back with the matching asX cast. getXml wraps the chosen parameters in an
 * exec element whose child name gives the kind.
 */
using System.Xml;
using elmevio.ccw.server.types.helpers;

namespace elmevio.ccw.server.types {
public class CCWCommandExec {
  /// <summary>
  /// Tag set by the factories: 0 edit, 1 view, 2 print, 3 pdf. The isX tests compare against these
  /// same numbers, so the factories and the tests must change together.
  /// </summary>
  private readonly int variant;

  private readonly object value;

  /// <summary>
  /// Private, so only the factories below choose a tag. This keeps the tag and the runtime type of
  /// value in step for the casts in the asX methods.
  /// </summary>
  private CCWCommandExec(int variant, object value) {
    SchemaException.ensure(!(value == null));
    this.variant = variant;
    this.value = value;
  }

  public static CCWCommandExec createEdit(CCWEditParams value) {
    return new CCWCommandExec(0, value);
  }

  public static CCWCommandExec createView(CCWPrintParams value) {
    return new CCWCommandExec(1, value);
  }

  public static CCWCommandExec createPrint(CCWPrintParams value) {
    return new CCWCommandExec(2, value);
  }

  public static CCWCommandExec createPdf(CCWPrintParams value) {
    return new CCWCommandExec(3, value);
  }

  /// <summary>
  /// Builds the edit parameters and wraps them in one step. powerUser and initReport may be null,
  /// as CCWEditParams.create accepts them.
  /// </summary>
  public static CCWCommandExec mkEdit(Bool powerUserOrNull, int editMode, CCWContextAttrs contextAttrs, CCWInitReport initReportOrNull) {
    return createEdit(CCWEditParams.create(powerUserOrNull, editMode, contextAttrs, initReportOrNull));
  }

  public bool isEdit() {
    return variant == 0;
  }

  /// <summary>
  /// Call only after isEdit. The guard is checked before the cast, and the other asX methods follow
  /// the same pattern.
  /// </summary>
  public CCWEditParams asEdit() {
    SchemaException.ensure(isEdit());
    return (CCWEditParams) value;
  }

  public bool isView() {
    return variant == 1;
  }

  public CCWPrintParams asView() {
    SchemaException.ensure(isView());
    return (CCWPrintParams) value;
  }

  public bool isPrint() {
    return variant == 2;
  }

  public CCWPrintParams asPrint() {
    SchemaException.ensure(isPrint());
    return (CCWPrintParams) value;
  }

  public bool isPdf() {
    return variant == 3;
  }

  public CCWPrintParams asPdf() {
    SchemaException.ensure(isPdf());
    return (CCWPrintParams) value;
  }

  /// <summary>
  /// View, print and pdf share CCWPrintParams, so the child name passed to its getXml is the only
  /// thing that tells them apart in the output. For example, a pdf command gives
  /// &lt;exec&gt;&lt;pdf .../&gt;&lt;/exec&gt;.
  /// </summary>
  public XmlElement getXml(XmlDocument doc) {
    XmlElement rootElem = doc.CreateElement("exec");
    if (isEdit()) {
      XmlElement subRoot = asEdit().getXml(doc, "edit");
      rootElem.AppendChild(subRoot);
    } else {
    if (isPdf()) {
      XmlElement subRoot = asPdf().getXml(doc, "pdf");
      rootElem.AppendChild(subRoot);
    } else {
    if (isPrint()) {
      XmlElement subRoot = asPrint().getXml(doc, "print");
      rootElem.AppendChild(subRoot);
    } else {
    if (isView()) {
      XmlElement subRoot = asView().getXml(doc, "view");
      rootElem.AppendChild(subRoot);
    } else {
      // Reached only for a tag that no branch handles. The factories set only 0 to 3, so this
      // matters only if a kind is added without a branch here.
      throw SchemaException.err("Match error: " + this);
    }
    }
    }
    }
    return rootElem;
  }

  public override string ToString() {
    if (isEdit()) {
      return "edit(" + asEdit() + ")";
    } else {
    if (isView()) {
      return "view(" + asView() + ")";
    } else {
    if (isPrint()) {
      return "print(" + asPrint() + ")";
    } else {
    if (isPdf()) {
      return "pdf(" + asPdf() + ")";
    } else {
      throw SchemaException.err("Match error: " + this);
    }
    }
    }
    }
  }
}

}
