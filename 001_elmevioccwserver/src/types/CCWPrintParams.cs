/*
 * Carries the output settings shared by the view, print and pdf commands: device, file path, page
 * range, duplex, copies, margins, a mass-printout id and paper source. Every field is optional and
 * is held as a String, Long or Bool value object, so null means not set. Each setter returns a new
 * copy with one field replaced. getXml writes each field that is set as an attribute of an element
 * named by the caller.
 */
using System.Linq;
using System.Text;
using System.Xml;
using elmevio.ccw.server.types.helpers;

namespace elmevio.ccw.server.types {
public class CCWPrintParams {
  /// <summary>
  /// All twelve fields are readonly references, and any of them may be null; neither the
  /// constructor nor create checks them.
  /// </summary>
  private readonly String deviceName;

  private readonly String deviceSetting;

  private readonly String printToFilePath;

  /// <summary>
  /// printFromPage and printToPage are stored as given. Nothing here checks that the range is
  /// ordered or positive.
  /// </summary>
  private readonly Long printFromPage;

  private readonly Long printToPage;

  private readonly Bool duplex;

  /// <summary>
  /// copies is not checked, so any value passes through to the XML unchanged.
  /// </summary>
  private readonly Long copies;

  private readonly Bool sortCopies;

  private readonly Long marginL;

  private readonly Long marginT;

  private readonly String massPrintoutGUID;

  private readonly Long paperSource;

  /// <summary>
  /// Private, so create and the setters are the only ways to build an instance.
  /// </summary>
  private CCWPrintParams(String deviceName, String deviceSetting, String printToFilePath, Long printFromPage, Long printToPage, Bool duplex, Long copies, Bool sortCopies, Long marginL, Long marginT, String massPrintoutGUID, Long paperSource) {
    this.deviceName = deviceName;
    this.deviceSetting = deviceSetting;
    this.printToFilePath = printToFilePath;
    this.printFromPage = printFromPage;
    this.printToPage = printToPage;
    this.duplex = duplex;
    this.copies = copies;
    this.sortCopies = sortCopies;
    this.marginL = marginL;
    this.marginT = marginT;
    this.massPrintoutGUID = massPrintoutGUID;
    this.paperSource = paperSource;
  }

  /// <summary>
  /// Parameters map one to one, in order, onto the constructor. Many neighbouring parameters share
  /// a type, such as printFromPage and printToPage, so swapping two of them compiles without any
  /// error.
  /// </summary>
  public static CCWPrintParams create(String deviceNameOrNull, String deviceSettingOrNull, String printToFilePathOrNull, Long printFromPageOrNull, Long printToPageOrNull, Bool duplexOrNull, Long copiesOrNull, Bool sortCopiesOrNull, Long marginLOrNull, Long marginTOrNull, String massPrintoutGUID, Long paperSource) {
    return new CCWPrintParams(deviceNameOrNull, deviceSettingOrNull, printToFilePathOrNull, printFromPageOrNull, printToPageOrNull, duplexOrNull, copiesOrNull, sortCopiesOrNull, marginLOrNull, marginTOrNull, massPrintoutGUID, paperSource);
  }

  public String tryGetDeviceName() {
    return deviceName;
  }

  public String tryGetDeviceSetting() {
    return deviceSetting;
  }

  public String tryGetPrintToFilePath() {
    return printToFilePath;
  }

  public Long tryGetPrintFromPage() {
    return printFromPage;
  }

  public Long tryGetPrintToPage() {
    return printToPage;
  }

  public Bool tryGetDuplex() {
    return duplex;
  }

  public Long tryGetCopies() {
    return copies;
  }

  public Bool tryGetSortCopies() {
    return sortCopies;
  }

  public Long tryGetMarginL() {
    return marginL;
  }

  public Long tryGetMarginT() {
    return marginT;
  }

  public String tryGetMassPrintoutGUID() {
    return massPrintoutGUID;
  }

  public Long tryGetPaperSource() {
    return paperSource;
  }

  /// <summary>
  /// Each setter passes the other eleven fields through unchanged and replaces one. A chain such as
  /// p.setCopies(c).setDuplex(d) builds a new instance step by step, while p keeps its old values.
  /// </summary>
  public CCWPrintParams setDeviceName(String deviceNameOrNull) {
    return new CCWPrintParams(deviceNameOrNull, deviceSetting, printToFilePath, printFromPage, printToPage, duplex, copies, sortCopies, marginL, marginT, massPrintoutGUID, paperSource);
  }

  public CCWPrintParams setDeviceSetting(String deviceSettingOrNull) {
    return new CCWPrintParams(deviceName, deviceSettingOrNull, printToFilePath, printFromPage, printToPage, duplex, copies, sortCopies, marginL, marginT, massPrintoutGUID, paperSource);
  }

  public CCWPrintParams setPrintToFilePath(String printToFilePathOrNull) {
    return new CCWPrintParams(deviceName, deviceSetting, printToFilePathOrNull, printFromPage, printToPage, duplex, copies, sortCopies, marginL, marginT, massPrintoutGUID, paperSource);
  }

  public CCWPrintParams setPrintFromPage(Long printFromPageOrNull) {
    return new CCWPrintParams(deviceName, deviceSetting, printToFilePath, printFromPageOrNull, printToPage, duplex, copies, sortCopies, marginL, marginT, massPrintoutGUID, paperSource);
  }

  public CCWPrintParams setPrintToPage(Long printToPageOrNull) {
    return new CCWPrintParams(deviceName, deviceSetting, printToFilePath, printFromPage, printToPageOrNull, duplex, copies, sortCopies, marginL, marginT, massPrintoutGUID, paperSource);
  }

  public CCWPrintParams setDuplex(Bool duplexOrNull) {
    return new CCWPrintParams(deviceName, deviceSetting, printToFilePath, printFromPage, printToPage, duplexOrNull, copies, sortCopies, marginL, marginT, massPrintoutGUID, paperSource);
  }

  public CCWPrintParams setCopies(Long copiesOrNull) {
    return new CCWPrintParams(deviceName, deviceSetting, printToFilePath, printFromPage, printToPage, duplex, copiesOrNull, sortCopies, marginL, marginT, massPrintoutGUID, paperSource);
  }

  public CCWPrintParams setSortCopies(Bool sortCopiesOrNull) {
    return new CCWPrintParams(deviceName, deviceSetting, printToFilePath, printFromPage, printToPage, duplex, copies, sortCopiesOrNull, marginL, marginT, massPrintoutGUID, paperSource);
  }

  public CCWPrintParams setMarginL(Long marginLOrNull) {
    return new CCWPrintParams(deviceName, deviceSetting, printToFilePath, printFromPage, printToPage, duplex, copies, sortCopies, marginLOrNull, marginT, massPrintoutGUID, paperSource);
  }

  public CCWPrintParams setMarginT(Long marginTOrNull) {
    return new CCWPrintParams(deviceName, deviceSetting, printToFilePath, printFromPage, printToPage, duplex, copies, sortCopies, marginL, marginTOrNull, massPrintoutGUID, paperSource);
  }

  public CCWPrintParams setMassPrintoutGUID(String massPrintoutGUIDOrNull) {
    return new CCWPrintParams(deviceName, deviceSetting, printToFilePath, printFromPage, printToPage, duplex, copies, sortCopies, marginL, marginT, massPrintoutGUIDOrNull, paperSource);
  }

  public CCWPrintParams setPaperSource(Long paperSourceOrNull) {
    return new CCWPrintParams(deviceName, deviceSetting, printToFilePath, printFromPage, printToPage, duplex, copies, sortCopies, marginL, marginT, massPrintoutGUID, paperSourceOrNull);
  }

  /// <summary>
  /// Only fields that are set become attributes; a null field leaves its attribute out instead of
  /// writing an empty one. Text fields write .Val, and number and flag fields write .StrVal. An
  /// instance with only copies set gives an element with a single copies attribute.
  /// </summary>
  public XmlElement getXml(XmlDocument doc, string rootElemName) {
    XmlElement root = doc.CreateElement(rootElemName);
    // Attributes are written in field order, deviceName first and paperSource last.
    if (deviceName != null) {
      root.SetAttribute("deviceName", deviceName.Val);
    }
    if (deviceSetting != null) {
      root.SetAttribute("deviceSetting", deviceSetting.Val);
    }
    if (printToFilePath != null) {
      root.SetAttribute("printToFilePath", printToFilePath.Val);
    }
    if (printFromPage != null) {
      root.SetAttribute("printFromPage", printFromPage.StrVal);
    }
    if (printToPage != null) {
      root.SetAttribute("printToPage", printToPage.StrVal);
    }
    if (duplex != null) {
      root.SetAttribute("duplex", duplex.StrVal);
    }
    if (copies != null) {
      root.SetAttribute("copies", copies.StrVal);
    }
    if (sortCopies != null) {
      root.SetAttribute("sortCopies", sortCopies.StrVal);
    }
    if (marginL != null) {
      root.SetAttribute("marginL", marginL.StrVal);
    }
    if (marginT != null) {
      root.SetAttribute("marginT", marginT.StrVal);
    }
    if (massPrintoutGUID != null) {
      root.SetAttribute("massPrintoutGUID", massPrintoutGUID.Val);
    }
    if (paperSource != null) {
      root.SetAttribute("paperSource", paperSource.StrVal);
    }
    return root;
  }

  /// <summary>
  /// Lists every field, set or not. Unset fields show as nothing after the equals sign, because
  /// StringBuilder.Append adds nothing for null.
  /// </summary>
  public override string ToString() {
    StringBuilder __p = new StringBuilder();
    __p.Append("{");
    __p.Append("deviceName=");
    __p.Append(tryGetDeviceName());
    __p.Append(", ");
    __p.Append("deviceSetting=");
    __p.Append(tryGetDeviceSetting());
    __p.Append(", ");
    __p.Append("printToFilePath=");
    __p.Append(tryGetPrintToFilePath());
    __p.Append(", ");
    __p.Append("printFromPage=");
    __p.Append(tryGetPrintFromPage());
    __p.Append(", ");
    __p.Append("printToPage=");
    __p.Append(tryGetPrintToPage());
    __p.Append(", ");
    __p.Append("duplex=");
    __p.Append(tryGetDuplex());
    __p.Append(", ");
    __p.Append("copies=");
    __p.Append(tryGetCopies());
    __p.Append(", ");
    __p.Append("sortCopies=");
    __p.Append(tryGetSortCopies());
    __p.Append(", ");
    __p.Append("marginL=");
    __p.Append(tryGetMarginL());
    __p.Append(", ");
    __p.Append("marginT=");
    __p.Append(tryGetMarginT());
    __p.Append(", ");
    __p.Append("massPrintoutGUID=");
    __p.Append(tryGetMassPrintoutGUID());
    __p.Append(", ");
    __p.Append("paperSource=");
    __p.Append(tryGetPaperSource());
    __p.Append("}");
    return __p.ToString();
  }
}

}
