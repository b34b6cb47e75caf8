/*
 * Immutable holder of a long value, exposed raw and as its ToString text.
 */
namespace elmevio.ccw.server.types.helpers
{
	public class Long
	{
		private readonly long value;

		public Long(long value)
		{
			this.value = value;
		}

		public long Val
		{
			get {
				return value;
			}
		}
		
		public string StrVal
		{
			get {
				return value.ToString();
			}
		}
	}
}
