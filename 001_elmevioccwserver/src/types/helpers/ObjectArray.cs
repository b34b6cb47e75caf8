/*
 * An immutable list of objects. Each changing method copies the backing ArrayList, edits the copy
 * and wraps it in a new instance, so ZERO and other instances can be shared safely. Invalid
 * indexes throw a plain Exception naming the operation.
 */
using System;
using System.Collections;	

namespace elmevio.ccw.server.types.helpers
{
	public class ObjectArray
	{
		readonly ArrayList arr;
	
		public static readonly ObjectArray ZERO = new ObjectArray();

		private ObjectArray() : this(new ArrayList())
		{
		}

		private ObjectArray(ArrayList arr)
		{
			this.arr = arr;
		}
	
		public int size()
		{
			return arr.Count;
		}
	
		public ObjectArray add(object elem)
		{
			ArrayList arr2 = new ArrayList(arr);
			arr2.Add(elem);
			return new ObjectArray(arr2);
		}
	
		public ObjectArray put(int pos, object elem)
		{
			if (pos >= 0 && pos < arr.Count)
			{
				ArrayList arr2 = new ArrayList(arr);
				arr2[pos] = elem;
				return new ObjectArray(arr2);
			}
			else
				throw new Exception("ObjectArray: put index invalid.");
		}
	
		public ObjectArray insert(int pos, object elem)
		{
			if (pos >= 0 && pos <= arr.Count)
			{
				ArrayList arr2 = new ArrayList(arr);
				arr2.Insert(pos, elem);
				return new ObjectArray(arr2);
			}
			else
				throw new Exception("ObjectArray: insert index invalid.");
		}
	
		public ObjectArray remove(int pos)
		{
			if (pos >= 0 && pos < arr.Count)
			{
				ArrayList arr2 = new ArrayList(arr);
				arr2.RemoveAt(pos);
				return new ObjectArray(arr2);
			}
			else
				throw new Exception("ObjectArray: remove index invalid.");
		}
	
		public ObjectArray move(int oldpos, int newpos)
		{
			// Removing the element first shifts later positions down by one. For example, move(0,
			// 3) on [a,b,c,d] removes a to give [b,c,d], then inserts it at 2 to give [b,c,a,d].
			if (newpos > oldpos)
				newpos--;
			
			object value = get(oldpos);
			return remove(oldpos).insert(newpos, value);
		}
	
		public object get(int pos)
		{
			if (pos >= 0 && pos < arr.Count)
				return arr[pos];
			else
				throw new Exception("ObjectArray: get index invalid.");
		}
	
		/// <summary>
		/// Returns the first index whose element Equals elem, or -1; elem must not be null because
		/// Equals is called on it.
		/// </summary>
		public int find(object elem)
		{
			for (int i = 0; i < size(); i++)
				if (elem.Equals(get(i)))
					return i;
			return -1;
		}

	};
}
