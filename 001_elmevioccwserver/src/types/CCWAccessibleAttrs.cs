using elmevio.ccw.server.types.helpers;

using System.Text;

namespace elmevio.ccw.server.types
{
	/// <summary>
	/// An immutable list of non-null strings. Every change returns a new instance.
	/// </summary>
	public class CCWAccessibleAttrs
	{
		private readonly ObjectArray arr;

		private CCWAccessibleAttrs(ObjectArray arr)
		{
			this.arr = arr;
		}
		
		public CCWAccessibleAttrs() : this(ObjectArray.ZERO)
		{}
		
		/** Returns the number of elements in this CCWAccessibleAttrs. */
		public int size() 
		{
			return arr.size();
			
		}
		
		/** Returns a CCWAccessibleAttrs with the given elements appended. */
		public CCWAccessibleAttrs add(string elem) 
		{
			SchemaException.ensure(elem != null);
			return new CCWAccessibleAttrs(arr.add(elem));
		}
		 
		/** Returns a CCWAccessibleAttrs with an element replaced at the given position. */
		public CCWAccessibleAttrs put(int i, string elem) 
		{
			SchemaException.ensure(elem != null);
			return new CCWAccessibleAttrs(arr.put(i, elem));
		}
		
		/** Returns a CCWAccessibleAttrs with an element before the given position */
		public CCWAccessibleAttrs insert(int pos, string elem) 
		{
			SchemaException.ensure(elem != null);
			return new CCWAccessibleAttrs(arr.insert(pos, elem));
		}
		
		/** Returns a CCWAccessibleAttrs with the element at the given position removed. */
		public CCWAccessibleAttrs remove(int index) 
		{
			return new CCWAccessibleAttrs(arr.remove(index));
		}
		
		/** Returns a CCWAccessibleAttrs with an element moved from the ith to the jth position */
		public CCWAccessibleAttrs move(int oldpos, int newpos) 
		{
			return new CCWAccessibleAttrs(arr.move(oldpos, newpos));
		}
		
		
		/** Returns concatenated Arrays of elements. */
		public CCWAccessibleAttrs concat(CCWAccessibleAttrs obj) 
		{
			// Appends one element at a time, so each step copies the list: the cost is quadratic
			// in obj.size().
			CCWAccessibleAttrs result = this;
			for (int i = 0; i < obj.size(); i++) 
				result = result.add(obj.get(i));
			return result;
		}

		/** Returns the ith element in this CCWAccessibleAttrs. */
		public string get(int ix) 
		{
			string res = (string)  arr.get(ix);
			return res;
		}
		
		/// <summary>
		/// Equality is by string value. A null elem throws inside ObjectArray.find.
		/// </summary>
		public int find(string elem) 
		{
			return arr.find(elem);
		}
		
		/** Returns a string representation of the CCWAccessibleAttrs's elements. */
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

		public static readonly CCWAccessibleAttrs EMPTY = new CCWAccessibleAttrs();
	}
}
