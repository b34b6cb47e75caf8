using System.IO;
using System.Runtime.InteropServices;
using elmevio.ccw.server.types;
namespace elmevio.ccw.server
{
/** Generates input for the COM Server application from Context.
  * @generated 2009-06-18 13:00:50 MSD,Mon
  */
[ComVisible(false)]
public class CCWCommandWriter	{

	/** Converts object Context to an ugly output serialization.
	  * @throws IOException Signals that I/O has failed.
	  */
	public static void write(	CCWCommand cmd, TextWriter sw) {
		out_s(sw, cmd.getStringXml());
	}
	/** Converts object Context to an file which could be used as input.
	  * @throws IOException Signals that I/O has failed.
	  */
	public static void writeFile(	CCWCommand cmd, string path) {
		FileStream fs = new FileStream(path, FileMode.Create, FileAccess.Write);
		TextWriter sw = new StreamWriter(fs);
		cmd.writeXml(sw);
		sw.Close();
		fs.Close();
	}
	private static void out_s(TextWriter sw, string s) {
		if (s == null) s = "";
		out_i(sw, s.Length);
		sw.Write(s);
		sw.Flush();
	}

	private static void out_i(TextWriter sw, int i) {
		string hexs = i.ToString("x");
		hexs = "00000000".Substring(hexs.Length) + hexs; //Left Pad with 0.
		sw.Write(hexs);
		sw.Flush();
	}

}
}
