/*
 * An immutable boolean wrapper whose private constructor limits it to the two shared instances
 * TRUE and FALSE; StrVal gives "true" or "false".
 */
namespace elmevio.ccw.server.types.helpers
{
	/** Javalike Boolean type */
	public class Bool
	{
		public static readonly Bool TRUE = new Bool(true);

		public static readonly Bool FALSE = new Bool(false);

		private readonly bool value;

		private Bool(bool value)
		{
			this.value = value;
		}

		public bool Val
		{
			get {
				return value;
			}
		}

		public string StrVal
		{
			get 
			{
				if (value == false)
					return "false";
				else
					return "true";
			}
		}
	}
}
