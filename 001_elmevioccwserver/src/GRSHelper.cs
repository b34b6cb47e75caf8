/*
 * Loads an XML document from the given path with external resource resolution disabled, so
 * external DTDs and entities aren't fetched.
 */
using System.Xml;
using elmevio.ccw.server.types;
using elmevio.ccw.server.ocean;

namespace elmevio.ccw.server
{
    [System.Runtime.InteropServices.ComVisible(false)]
    public class GRSHelper
    {
        public static XmlDocument tryReadGrs(string input)
        {
            XmlDocument doc=new XmlDocument();
            doc.XmlResolver=null;
            doc.Load(input);
            return doc;
        }
    }
}
