using System;
using System.Text;
using elmevio.ccw.server.types.helpers;
namespace elmevio.ccw.server.types
{
/** Immutable list of CCWForbiddenField.
  * @generated 2009-06-18 13:00:50 MSD,Mon
  */
public class CCWForbiddenFields	{
	public static readonly CCWForbiddenFields EMPTY = new CCWForbiddenFields();
	private readonly ObjectArray arr;

	private CCWForbiddenFields( ObjectArray arr) {
		this.arr = arr;
	}

	public CCWForbiddenFields() : this(ObjectArray.ZERO){}

	public int size() {
		return arr.size();
	}

	/** Create a new instance with elem appended to the end.
	  * @throws Exception if elem is null.
	  */
	public CCWForbiddenFields add(CCWForbiddenField elem) {
		SchemaException.ensure(elem != null);
		return new CCWForbiddenFields(arr.add(elem));
	}

	/** Create a new instance with an element replaced.
	  * @throws Exception if elem is null.
	  */
	public CCWForbiddenFields put(int i, CCWForbiddenField elem) {
		SchemaException.ensure(elem != null);
		return new CCWForbiddenFields(arr.put(i, elem));
	}

	/** Create a new instance with an element inserted at a given position.
	  * @throws Exception if elem is null.
	  */
	public CCWForbiddenFields insert(int pos, CCWForbiddenField elem) {
		SchemaException.ensure(elem != null);
		return new CCWForbiddenFields(arr.insert(pos, elem));
	}

	/** Create a new instance without an element at given position. */
	public CCWForbiddenFields remove(int index) {
		return new CCWForbiddenFields(arr.remove(index));
	}

	/** Create a new instance such that element oldpos
	  * is moved to position newpos.
	  */
	public CCWForbiddenFields move(int oldpos, int newpos) {
		return new CCWForbiddenFields(arr.move(oldpos, newpos));
	}

	/** Create a new instance by concatenating another instance at
	  * the end of this instance.
	  */
	public CCWForbiddenFields concat(CCWForbiddenFields obj) {
		CCWForbiddenFields ret = this;
		for (int i = 0; i < obj.size(); i++) {
			ret = ret.add(obj.get(i));
		}
		return ret;
	}

	/** Read an element. */
	public CCWForbiddenField get(int ix) {
		CCWForbiddenField ret = (CCWForbiddenField) arr.get(ix);
		return ret;
	}

	/** Return index of the first entry equal to elem.
	  * @return value < 0 if elem was not found.
	  */
	public int find(CCWForbiddenField elem) {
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
