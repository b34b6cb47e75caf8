/*
 * Immutable holder of one string, which may be null, exposed through Val.
 */
namespace elmevio.ccw.server.types.helpers
{
	public class String
	{
		private readonly string value;

		public String(string value)
		{
			this.value = value;
		}

		public string Val
		{
			get {
				return value;
			}
		}
	}
}
