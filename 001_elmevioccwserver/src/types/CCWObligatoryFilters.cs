using System;
using System.Text;
using elmevio.ccw.server.types.helpers;
namespace elmevio.ccw.server.types
{
/** Immutable list of CCWObligatoryFilter.
  * @generated 2009-06-18 13:00:50 MSD,Mon
  */
public class CCWObligatoryFilters	{
	public static readonly CCWObligatoryFilters EMPTY = new CCWObligatoryFilters();
	private readonly ObjectArray arr;

	private CCWObligatoryFilters( ObjectArray arr) {
		this.arr = arr;
	}

	public CCWObligatoryFilters() : this(ObjectArray.ZERO){}

	public int size() {
		return arr.size();
	}

	/** Create a new instance with elem appended to the end.
	  * @throws Exception if elem is null.
	  */
	public CCWObligatoryFilters add(CCWObligatoryFilter elem) {
		SchemaException.ensure(elem != null);
		return new CCWObligatoryFilters(arr.add(elem));
	}

	/** Create a new instance with an element replaced.
	  * @throws Exception if elem is null.
	  */
	public CCWObligatoryFilters put(int i, CCWObligatoryFilter elem) {
		SchemaException.ensure(elem != null);
		return new CCWObligatoryFilters(arr.put(i, elem));
	}

	/** Create a new instance with an element inserted at a given position.
	  * @throws Exception if elem is null.
	  */
	public CCWObligatoryFilters insert(int pos, CCWObligatoryFilter elem) {
		SchemaException.ensure(elem != null);
		return new CCWObligatoryFilters(arr.insert(pos, elem));
	}

	/** Create a new instance without an element at given position. */
	public CCWObligatoryFilters remove(int index) {
		return new CCWObligatoryFilters(arr.remove(index));
	}

	/** Create a new instance such that element oldpos
	  * is moved to position newpos.
	  */
	public CCWObligatoryFilters move(int oldpos, int newpos) {
		return new CCWObligatoryFilters(arr.move(oldpos, newpos));
	}

	/** Create a new instance by concatenating another instance at
	  * the end of this instance.
	  */
	public CCWObligatoryFilters concat(CCWObligatoryFilters obj) {
		CCWObligatoryFilters ret = this;
		for (int i = 0; i < obj.size(); i++) {
			ret = ret.add(obj.get(i));
		}
		return ret;
	}

	/** Read an element. */
	public CCWObligatoryFilter get(int ix) {
		CCWObligatoryFilter ret = (CCWObligatoryFilter) arr.get(ix);
		return ret;
	}

	/** Return index of the first entry equal to elem.
	  * @return value < 0 if elem was not found.
	  */
	public int find(CCWObligatoryFilter elem) {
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
