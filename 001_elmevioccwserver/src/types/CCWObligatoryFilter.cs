using System;
using System.Text;
using elmevio.ccw.server.types.helpers;
using System.Xml;
namespace elmevio.ccw.server.types
{
/** Immutable object.
  * @generated 2009-06-18 13:00:50 MSD,Mon
  */
public class CCWObligatoryFilter	{
	private readonly string _object_;
	private readonly string filter;

	private CCWObligatoryFilter(string _object_, string filter) {
		this._object_ = _object_;
		this.filter = filter;
	}

	/** Create a new instance.
	  * @throws Exception if any of the arguments are null.
	  */
	public static CCWObligatoryFilter create(string _object_, string filter) {
		SchemaException.ensure(_object_ != null);
		SchemaException.ensure(filter != null);
		return new CCWObligatoryFilter(_object_, filter);
	}

	public string getObject() {
		return _object_;
	}

	public string getFilter() {
		return filter;
	}

	/** Create a new instance with an attribute replaced.
	  * @throws Exception if the argument is null.
	  */
	public CCWObligatoryFilter setObject(string _object_) {
		SchemaException.ensure(_object_ != null);
		return new CCWObligatoryFilter(_object_, filter);
	}

	/** Create a new instance with an attribute replaced.
	  * @throws Exception if the argument is null.
	  */
	public CCWObligatoryFilter setFilter(string filter) {
		SchemaException.ensure(filter != null);
		return new CCWObligatoryFilter(_object_, filter);
	}

	/** Return XML serialization.
	  */
	public XmlElement getXml(XmlDocument doc) {
		XmlElement ret = doc.CreateElement("CCWObligatoryFilter");
		ret.SetAttribute("object", _object_);
		ret.SetAttribute("filter", filter);
		return ret;
	}

	/** Return string serialization.
	  */
	public override string ToString() {
		StringBuilder sb = new StringBuilder();
		sb.Append("{");
		sb.Append("object=");  sb.Append(getObject());	sb.Append(", ");
		sb.Append("filter=");  sb.Append(getFilter());
		sb.Append("}");
		return sb.ToString();
	}
}
}
