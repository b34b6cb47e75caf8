/*
 * An immutable description of a CCW command, with three non-null strings and non-null params,
 * security and exec parts. create and every set method reject null through SchemaException.ensure.
 * Each set method returns a new copy with one field replaced and leaves the original unchanged.
 * getXml builds a fresh XmlDocument with a CCWCommand root element holding the three strings as
 * attributes. The root's children are one element per parameter in list order, then the security
 * element, then the exec element, each produced by that part's own getXml. writeXml and
 * getStringXml serialize that document.
 */
using elmevio.ccw.server.types.helpers;

using System.IO;
using System.Text;
using System.Xml;

namespace elmevio.ccw.server.types
{
	public class CCWCommand
	{
		private readonly string raportFile;
		private readonly string ufnFile;
		private readonly string database;
		private readonly CCWParams ccwParams;
		private readonly CCWSecurity security;
		private readonly CCWCommandExec exec;

		/// <summary>
		/// The constructor does no checks, so instances are only built through create and the set
		/// methods, which validate first.
		/// </summary>
		private CCWCommand(string raportFile, string ufnFile, string database, CCWParams ccwparams, CCWSecurity security, CCWCommandExec exec)
		{
			this.raportFile = raportFile;
			this.ufnFile = ufnFile;
			this.database = database;
			this.ccwParams = ccwparams;
			this.security = security;
			this.exec = exec;
		}

		/// <summary>
		/// The first null argument throws a SchemaException with message "err: ensure";
		/// create(null, ...) fails before the later arguments are checked.
		/// </summary>
		public static CCWCommand create(string raportFile, string ufnFile, string database, CCWParams ccwparams, CCWSecurity security, CCWCommandExec exec)
		{
			SchemaException.ensure(raportFile != null);
			SchemaException.ensure(ufnFile != null);
			SchemaException.ensure(database != null);
			SchemaException.ensure(ccwparams != null);
			SchemaException.ensure(security != null);
			SchemaException.ensure(exec != null);

			return new CCWCommand(raportFile, ufnFile, database, ccwparams, security, exec);
		}

		//! returns raport File
		public string getRaportFile()
		{
			return raportFile;
		}
		//! returns ufn file
		public string getUfnFile()
		{
			return ufnFile;
		}
		//! returns database
		public string getDatabase()
		{
			return database;
		}
		//! returns parameters for ccw
		public CCWParams getParams()
		{
			return ccwParams;
		}
		//! returns security informations
		public CCWSecurity getSecurity()
		{
			return security;
		} 
		//! returns exec
		public CCWCommandExec getExec()
		{
			return exec;
		}
		//! Sets file name for raportFile and returns new CCWCommand
		public CCWCommand setRaportFile(string raportFile)
		{
			SchemaException.ensure(raportFile != null);
			return new CCWCommand(raportFile, ufnFile, database, ccwParams, security, exec);
		}
		//! Sets file name for ufnFile and returns new CCWCommand
		public CCWCommand setUfnFile(string ufnFile)
		{
			SchemaException.ensure(ufnFile != null);
			return new CCWCommand(raportFile, ufnFile, database, ccwParams, security, exec);
		}
		//! Sets database name and returns new CCWCommand
		public CCWCommand setDatabase(string database)
		{
			SchemaException.ensure(database != null);
			return new CCWCommand(raportFile, ufnFile, database, ccwParams, security, exec);
		}
		//! Sets CCW Parameters and returns new CCWCommand
		public CCWCommand setParams(CCWParams ccwparams)
		{
			SchemaException.ensure(ccwparams != null);
			return new CCWCommand(raportFile, ufnFile, database, ccwparams, security, exec);
		}
		//! Sets security and returns new CCWCommand
		public CCWCommand setSecurity(CCWSecurity security)
		{
			SchemaException.ensure(security != null);
			return new CCWCommand(raportFile, ufnFile, database, ccwParams, security, exec);
		}
		//! Sets exec and returns new CCWCommand
		public CCWCommand setExec(CCWCommandExec exec)
		{
			SchemaException.ensure(exec != null);
			return new CCWCommand(raportFile, ufnFile, database, ccwParams, security, exec);
		}
		//! Returns string value in xml
		public string getStringXml()
		{
			TextWriter writer = new StringWriter();
			writeXml(writer);
			// Closing the StringWriter keeps its buffer, so ToString still returns the written
			// XML.
			writer.Close();
			return writer.ToString();
		}

		public void writeXml(TextWriter tw)
		{
			XmlTextWriter writer = new XmlTextWriter(tw);
			// Writes an XML declaration marked standalone before the document's nodes.
			writer.WriteStartDocument(true);
			getXml().WriteTo(writer);
		}

		//! Returns xml value
		public XmlDocument getXml()
		{
			// Each call builds a new document. The parts receive doc so their elements belong to
			// it, because XmlDocument rejects appending a node created by another document.
			XmlDocument doc = new XmlDocument();
			XmlElement elem = (XmlElement ) doc.CreateElement("CCWCommand");
			elem.SetAttribute("raportFile", raportFile);
			elem.SetAttribute("ufnFile", ufnFile);
			elem.SetAttribute("database", database);
			for(int i = 0; i < ccwParams.size() ; i++ )
			{
				XmlElement node = ccwParams.get(i).getXml(doc);
				elem.AppendChild(node);
			}
			XmlElement secNode = security.getXml(doc);
			elem.AppendChild(secNode);

			XmlElement execNode = exec.getXml(doc);
			elem.AppendChild(execNode);
			// The root is added last; a document holds only one root element.
			doc.AppendChild(elem);
			return doc;
		}
		//! Returns string value
		public override string ToString()
		{
		  // params are rendered by CCWParams.ToString as a bracketed, comma-separated list;
		  // security and exec use their own ToString.
		  StringBuilder buffer = new StringBuilder ();
		  buffer.Append ("{");
		  buffer.Append ("raportFile=");
		  buffer.Append (getRaportFile ());
		  buffer.Append (", ");
		  buffer.Append ("ufnFile=");
		  buffer.Append (getUfnFile ());
		  buffer.Append (", ");
		  buffer.Append ("database=");
		  buffer.Append (getDatabase ());
		  buffer.Append (", ");
		  buffer.Append ("params=");
		  buffer.Append (getParams ());
		  buffer.Append (", ");
		  buffer.Append ("security=");
		  buffer.Append (getSecurity ());
		  buffer.Append (", ");
		  buffer.Append ("exec=");
		  buffer.Append (getExec ());
		  buffer.Append ("}");
		  return buffer.ToString ();

		}

	}
}
