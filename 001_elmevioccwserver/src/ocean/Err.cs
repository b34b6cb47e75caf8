/*
 * Writes diagnostic messages to Console.Error, each followed by a formatted stack trace. info
 * prints the message, the current time and the frames from its caller outward. err does the same
 * and returns an Exception carrying the text without throwing it.
 */
using System;
using System.Diagnostics;
using System.Text;

namespace elmevio.ccw.server.ocean
{
	public class Err
	{
		/** Prints info msg with stack trace to error output. */
		public static void info(string s)
		{
			print("info " + s, getTrace(2, null));
		}

		private static void print(string func, string trace)
		{
			Console.Error.WriteLine(func + " " + DateTime.Now + "\n");
			Console.Error.Write(trace + "\n"); //$NON-NLS-1$
			Console.Error.Flush();
		}

		/// <summary>
		/// skip drops that many innermost frames: frame 0 is getTrace and frame 1 is info, so
		/// info's value of 2 starts the trace at info's caller. When ex is given, the frames come
		/// from that exception's stack instead.
		/// </summary>
		static public string getTrace(int skip, Exception ex)
		{
			StackTrace stackTrace;
			if (ex == null)
				stackTrace = new StackTrace(skip, true);
			else
				stackTrace = new StackTrace(ex, skip, true);

			StringBuilder result = new StringBuilder();
			for (int i = 0; i < stackTrace.FrameCount; i++)
			{
				StackFrame frame = stackTrace.GetFrame(i);
				result.Append(getMethodDesc(frame));
				result.Append("\n");
			}
			return result.ToString();
		}
		
		/// <summary>
		/// Formats a frame as " - Namespace.Type.Method:line"; the line is 0 when no debug symbols
		/// are available.
		/// </summary>
		private static string getMethodDesc(StackFrame sf)
		{
			System.Reflection.MethodBase method = sf.GetMethod();
			StringBuilder result = new StringBuilder();
			result.Append(" - "); //$NON-NLS-1$
			if (method == null)
				result.Append(" unknown method "); //$NON-NLS-1$
			else
			{
				if (method.DeclaringType != null)
				{
					result.Append(method.DeclaringType.FullName);
					result.Append("."); //$NON-NLS-1$
				}
				result.Append(method.Name);
				result.Append(":");  //$NON-NLS-1$
				result.Append(sf.GetFileLineNumber());
			}
			return result.ToString();
		}

		/** Prints error msg to error output and returns exception. */
		public static Exception err(string desc)
		{
			info(desc);
			return new Exception(desc);			
		}
	}
}
