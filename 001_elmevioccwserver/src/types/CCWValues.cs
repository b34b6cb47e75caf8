using System;
using System.Text;
using elmevio.ccw.server.types.helpers;
namespace elmevio.ccw.server.types
{
/** Immutable list of string.
  * @generated 2003-23-11 16:35:16.455 EET
  */
public class CCWValues	{
	public static readonly CCWValues EMPTY = new CCWValues();
	private readonly ObjectArray arr;

	private CCWValues( ObjectArray arr) {
		this.arr = arr;
	}

	public CCWValues() : this(ObjectArray.ZERO){}

	public int size() {
		return arr.size();
	}

	/** Create a new instance with elem appended to the end.
	  * @throws Exception if elem is null.
	  */
	public CCWValues add(string elem) {
		SchemaException.ensure(elem != null);
		return new CCWValues(arr.add(elem));
	}

	/** Create a new instance with an element replaced.
	  * @throws Exception if elem is null.
	  */
	public CCWValues put(int i, string elem) {
		SchemaException.ensure(elem != null);
		return new CCWValues(arr.put(i, elem));
	}

	/** Create a new instance with an element inserted at a given position.
	  * @throws Exception if elem is null.
	  */
	public CCWValues insert(int pos, string elem) {
		SchemaException.ensure(elem != null);
		return new CCWValues(arr.insert(pos, elem));
	}

	/** Create a new instance without an element at given position. */
	public CCWValues remove(int index) {
		return new CCWValues(arr.remove(index));
	}

	/** Create a new instance such that element oldpos
	  * is moved to position newpos.
	  */
	public CCWValues move(int oldpos, int newpos) {
		return new CCWValues(arr.move(oldpos, newpos));
	}

	/** Create a new instance by concatenating another instance at
	  * the end of this instance.
	  */
	public CCWValues concat(CCWValues obj) {
		CCWValues ret = this;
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
