/*
 * Holds an ordered list of non-null strings on top of ObjectArray. Every editing method returns a
 * new CCWContextAttrs around the array that ObjectArray hands back, and EMPTY offers a shared
 * starting point.
 */
using System.Linq;
using System.Text;
using elmevio.ccw.server.types.helpers;

namespace elmevio.ccw.server.types {
public class CCWContextAttrs {
  public static readonly CCWContextAttrs EMPTY = new CCWContextAttrs();

  private readonly ObjectArray arr;

  private CCWContextAttrs(ObjectArray arr) {
    this.arr = arr;
  }

  public CCWContextAttrs(): this(ObjectArray.ZERO) {
  }

  public int size() {
    return arr.size();
  }

  /// <summary>
  /// add, put and insert all reject null strings, so every item stored through them can be cast
  /// back to string in get.
  /// </summary>
  public CCWContextAttrs add(string elem) {
    SchemaException.ensure(!(elem == null));
    return new CCWContextAttrs(arr.add(elem));
  }

  public CCWContextAttrs put(int i, string elem) {
    SchemaException.ensure(!(elem == null));
    return new CCWContextAttrs(arr.put(i, elem));
  }

  public CCWContextAttrs insert(int pos, string elem) {
    SchemaException.ensure(!(elem == null));
    return new CCWContextAttrs(arr.insert(pos, elem));
  }

  public CCWContextAttrs remove(int index) {
    return new CCWContextAttrs(arr.remove(index));
  }

  public CCWContextAttrs move(int oldpos, int newpos) {
    return new CCWContextAttrs(arr.move(oldpos, newpos));
  }

  /// <summary>
  /// Appends the items of obj one by one through add, so [a] concat [b, c] gives [a, b, c]. An
  /// empty obj returns this as it is.
  /// </summary>
  public CCWContextAttrs concat(CCWContextAttrs obj) {
    CCWContextAttrs res = this;
    for (int i = 0; i < obj.size(); ++i) {
      res = res.add(obj.get(i));
    }
    return res;
  }

  public string get(int ix) {
    string str = (string) arr.get(ix);
    return str;
  }

  public int find(string elem) {
    return arr.find(elem);
  }

  /// <summary>
  /// Gives [a, b] for two items and [] when the list is empty.
  /// </summary>
  public override string ToString() {
    StringBuilder __p = new StringBuilder();
    __p.Append("[");
    for (int i = 0; i < size(); ++i) {
      __p.Append(get(i));
      if (i < size() - 1) {
        __p.Append(", ");
      }
    }
    __p.Append("]");
    return __p.ToString();
  }
}

}
