using System;
using System.Text;
using elmevio.ccw.server.types.helpers;
namespace elmevio.ccw.server.types
{
/** Immutable list of string.
  * @generated 2009-06-18 13:00:50 MSD,Mon
  */
public class CCWSortFields	{
	public static readonly CCWSortFields EMPTY = new CCWSortFields();
	private readonly ObjectArray arr;

	private CCWSortFields( ObjectArray arr) {
		this.arr = arr;
	}

	public CCWSortFields() : this(ObjectArray.ZERO){}

	public int size() {
		return arr.size();
	}

	/** Create a new instance with elem appended to the end.
	  * @throws Exception if elem is null.
	  */
	public CCWSortFields add(string elem) {
		SchemaException.ensure(elem != null);
		return new CCWSortFields(arr.add(elem));
	}

	/** Create a new instance with an element replaced.
	  * @throws Exception if elem is null.
	  */
	public CCWSortFields put(int i, string elem) {
		SchemaException.ensure(elem != null);
		return new CCWSortFields(arr.put(i, elem));
	}

	/** Create a new instance with an element inserted at a given position.
	  * @throws Exception if elem is null.
	  */
	public CCWSortFields insert(int pos, string elem) {
		SchemaException.ensure(elem != null);
		return new CCWSortFields(arr.insert(pos, elem));
	}

	/** Create a new instance without an element at given position. */
	public CCWSortFields remove(int index) {
		return new CCWSortFields(arr.remove(index));
	}

	/** Create a new instance such that element oldpos
	  * is moved to position newpos.
	  */
	public CCWSortFields move(int oldpos, int newpos) {
		return new CCWSortFields(arr.move(oldpos, newpos));
	}

	/** Create a new instance by concatenating another instance at
	  * the end of this instance.
	  */
	public CCWSortFields concat(CCWSortFields obj) {
		CCWSortFields ret = this;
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
