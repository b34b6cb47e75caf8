using System;
using System.Text;
using elmevio.ccw.server.types.helpers;
namespace elmevio.ccw.server.types
{
/** Immutable list of string.
  * @generated 2009-06-18 13:00:50 MSD,Mon
  */
public class CCWForbiddenObjects	{
	public static readonly CCWForbiddenObjects EMPTY = new CCWForbiddenObjects();
	private readonly ObjectArray arr;

	private CCWForbiddenObjects( ObjectArray arr) {
		this.arr = arr;
	}

	public CCWForbiddenObjects() : this(ObjectArray.ZERO){}

	public int size() {
		return arr.size();
	}

	/** Create a new instance with elem appended to the end.
	  * @throws Exception if elem is null.
	  */
	public CCWForbiddenObjects add(string elem) {
		SchemaException.ensure(elem != null);
		return new CCWForbiddenObjects(arr.add(elem));
	}

	/** Create a new instance with an element replaced.
	  * @throws Exception if elem is null.
	  */
	public CCWForbiddenObjects put(int i, string elem) {
		SchemaException.ensure(elem != null);
		return new CCWForbiddenObjects(arr.put(i, elem));
	}

	/** Create a new instance with an element inserted at a given position.
	  * @throws Exception if elem is null.
	  */
	public CCWForbiddenObjects insert(int pos, string elem) {
		SchemaException.ensure(elem != null);
		return new CCWForbiddenObjects(arr.insert(pos, elem));
	}

	/** Create a new instance without an element at given position. */
	public CCWForbiddenObjects remove(int index) {
		return new CCWForbiddenObjects(arr.remove(index));
	}

	/** Create a new instance such that element oldpos
	  * is moved to position newpos.
	  */
	public CCWForbiddenObjects move(int oldpos, int newpos) {
		return new CCWForbiddenObjects(arr.move(oldpos, newpos));
	}

	/** Create a new instance by concatenating another instance at
	  * the end of this instance.
	  */
	public CCWForbiddenObjects concat(CCWForbiddenObjects obj) {
		CCWForbiddenObjects ret = this;
		for (int i = 0; i < obj.size(); i++) {
			ret = ret.add(obj.get(i));
		}
		return ret;
	}

	/** Read an element. */
	public string get(int ix) {
		string ret = (string) arr.get(ix);
		return ret;
	}

	/** Return index of the first entry equal to elem.
	  * @return value < 0 if elem was not found.
	  */
	public int find(string elem) {
		return arr.find(elem);
	}

	public override string ToString() {
		StringBuilder sb = new StringBuilder();
		sb.Append("[");
		for (int i=0; i<size(); i++) {
			sb.Append(get(i));
			if (i < size() - 1) sb.Append(", ");
		}
		sb.Append("]");
		return sb.ToString();
	}
}
}
