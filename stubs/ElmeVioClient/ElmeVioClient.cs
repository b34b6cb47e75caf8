// Stand-in for ElmeVioClient.exe, the outside report generator that 001 (elmevioccwserver) starts
// next to its DLL; the real program can't be had here. Only what ProcessMgr and
// CCWCommandWriter ask of it: it reads framed CCWCommand XML from standard input (8 hex digits
// giving the length in characters, then the text), stays alive until standard input ends, and
// after each command writes one exit-code byte (0 done, 1 failed) into the file named as its only
// argument. It does the plainest real thing a command asks: edit touches the report file; print
// and pdf write the target file (printToFilePath) as a small PDF listing the report and its
// parameter values; view does no more.
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Xml;

namespace elmevio.ccw.client
{
	public class ElmeVioClient
	{
		public static void Main(string[] args)
		{
			string length;
			while ((length = read(Console.In, 8)) != null)
			{
				string xml = read(Console.In, Convert.ToInt32(length, 16));
				if (xml == null) break;
				byte code = 0;
				try
				{
					execute(xml);
				}
				catch (Exception)
				{
					code = 1;
				}
				File.WriteAllBytes(args[0], new byte[] { code });
			}
		}

		// Exactly count characters, or null when standard input ends first.
		private static string read(TextReader input, int count)
		{
			char[] buffer = new char[count];
			int done = 0;
			while (done < count)
			{
				int n = input.Read(buffer, done, count - done);
				if (n <= 0) return null;
				done += n;
			}
			return new string(buffer);
		}

		private static void execute(string xml)
		{
			XmlDocument doc = new XmlDocument();
			doc.LoadXml(xml);
			XmlElement command = doc.DocumentElement;
			string report = command.GetAttribute("raportFile");
			XmlElement exec = (XmlElement) command.SelectSingleNode("exec/*");

			if (exec.Name == "edit")
			{
				if (!File.Exists(report)) File.Create(report).Close();
				File.SetLastWriteTimeUtc(report, DateTime.UtcNow);
			}
			else if ((exec.Name == "print" || exec.Name == "pdf") && exec.HasAttribute("printToFilePath"))
			{
				List<string> lines = new List<string>();
				lines.Add("Report: " + report);
				foreach (XmlElement param in command.SelectNodes("CCWParam"))
				{
					string value = param.GetAttribute("value");
					XmlNodeList values = param.SelectNodes("values/string");
					if (values.Count > 0)
					{
						List<string> texts = new List<string>();
						foreach (XmlNode v in values) texts.Add(v.InnerText);
						value = string.Join(", ", texts);
					}
					lines.Add(param.GetAttribute("name") + " = " + value);
				}
				File.WriteAllBytes(exec.GetAttribute("printToFilePath"), pdf(lines));
			}
		}

		// A one-page PDF with the lines as text (characters outside ASCII as "?").
		private static byte[] pdf(List<string> lines)
		{
			StringBuilder text = new StringBuilder("BT /F1 11 Tf 50 800 Td 14 TL");
			foreach (string line in lines)
			{
				StringBuilder ascii = new StringBuilder();
				foreach (char c in line) ascii.Append(c < ' ' || c > '~' ? '?' : c);
				text.Append(" (" + ascii.Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)") + ") '");
			}
			text.Append(" ET");
			string[] objects = {
				"<< /Type /Catalog /Pages 2 0 R >>",
				"<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
				"<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Contents 4 0 R /Resources << /Font << /F1 5 0 R >> >> >>",
				"<< /Length " + text.Length + " >>\nstream\n" + text + "\nendstream",
				"<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>" };
			StringBuilder file = new StringBuilder("%PDF-1.4\n");
			List<int> offsets = new List<int>();
			for (int i = 0; i < objects.Length; i++)
			{
				offsets.Add(file.Length);
				file.Append((i + 1) + " 0 obj\n" + objects[i] + "\nendobj\n");
			}
			int xref = file.Length;
			file.Append("xref\n0 " + (objects.Length + 1) + "\n0000000000 65535 f \n");
			foreach (int offset in offsets) file.Append(offset.ToString("0000000000") + " 00000 n \n");
			file.Append("trailer\n<< /Size " + (objects.Length + 1) + " /Root 1 0 R >>\nstartxref\n" + xref + "\n%%EOF\n");
			return Encoding.ASCII.GetBytes(file.ToString());
		}
	}
}
