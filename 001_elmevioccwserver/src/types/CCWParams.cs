using elmevio.ccw.server.types.helpers;

using System.Text;

namespace elmevio.ccw.server.types
{
	/// <summary>
	/// An immutable list of non-null CCWParam items; changes return new instances that share
	/// nothing mutable.
	/// </summary>
	public class CCWParams
	{
		private readonly ObjectArray arr;

		private CCWParams(ObjectArray arr)
		{
			this.arr = arr;
		}
		
		public CCWParams() : this(ObjectArray.ZERO)
		{}
		
		/** Returns the number of elements in this CCWParams. */
		public int size() 
		{
			return arr.size();
			
		}
		
		/** Returns a CCWParams with the given elements appended. */
		public CCWParams add(CCWParam elem) 
		{
			SchemaException.ensure(elem != null);
			return new CCWParams(arr.add(elem));
		}
		 
		/** Returns a CCWParams with an element replaced at the given position. */
		public CCWParams put(int i, CCWParam elem) 
		{
			SchemaException.ensure(elem != null);
			return new CCWParams(arr.put(i, elem));
			
		}
		/** Returns a CCWParams with an element before the given position */
		public CCWParams insert(int pos, CCWParam elem) 
		{
			SchemaException.ensure(elem != null);
			return new CCWParams(arr.insert(pos, elem));
		}
		
		/** Returns a CCWParams with the element at the given position removed. */
		public CCWParams remove(int index) 
		{
			return new CCWParams(arr.remove(index));
		}
		
		/** Returns a CCWParams with an element moved from the ith to the jth position */
		public CCWParams move(int oldpos, int newpos) 
		{
			return new CCWParams(arr.move(oldpos, newpos));
		}
		
		
		/** Returns concatenated Arrays of elements. */
		public CCWParams concat(CCWParams obj) 
		{
			// Each add copies the whole list, so concatenation cost grows with the square of the
			// size.
			CCWParams result = this;
			for (int i = 0; i < obj.size(); i++) 
				result = result.add(obj.get(i));
			return result;
		}

		/** Returns the ith element in this CCWParams. */
		public CCWParam get(int ix) 
		{
			CCWParam res = (CCWParam)  arr.get(ix);
			return res;
		}
		
		public int find(CCWParam elem) 
		{
			// Matching uses CCWParam.Equals, which is reference equality unless that class
			// overrides it.
			return arr.find(elem);
		}
		
		/** Returns a string representation of the CCWParams's elements. */
		public override string ToString()
		{
			StringBuilder buf = new StringBuilder();
			buf.Append("[");
			for (int i = 0; i < size(); i++) 
			{
				buf.Append(get(i));
				if (i < size() - 1)
					buf.Append(", ");
			}
			buf.Append("]");
			return buf.ToString();
		}

		public static readonly CCWParams EMPTY = new CCWParams();
	}
}
