/*
 * Exception for schema checks: ensure throws one with message "err: ensure" when its condition is
 * false, and both err overloads throw instead of returning.
 */
using System;

namespace elmevio.ccw.server.types.helpers
{
	public class SchemaException : System.Exception
	{
		private SchemaException(string s): base (s) 
		{
		}

		public static SchemaException err(string s)
		{
			SchemaException e = new SchemaException("err: " + s);
			throw e;
		}

		public static void ensure(bool b) 
		{

			if (!b)	err("ensure");

		}

		public static SchemaException err()
		{
			return err("err");
		}

	}
}
