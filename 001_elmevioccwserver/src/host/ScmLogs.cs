/*
 * Sets up debug logging by redirecting the process's standard output and standard error into a
 * fan-out writer. That writer copies every write to the original console and to a new text file
 * named with a timestamp. CreateLogs picks the folder and doCreateLogs finds a free file name,
 * wires the writers, replaces Console.Out and Console.Error, and writes a header. The disposer it
 * returns closes the file and empties the writer list. TextMultiWriter shares its target list and
 * lock object with its nested MultiWriter. MultiWriter puts a brace-enclosed block of timing,
 * handle, thread and memory figures, read through the Win32Kernel and Win32User wrappers, before
 * each WriteLine.
 */
using System;
using System.Collections;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;

using elmevio.ccw.server.ocean;
using Disposable = elmevio.ccw.server.ocean.Disposable;
using Err = elmevio.ccw.server.ocean.Err;
using System.Reflection;
using System.Diagnostics;

namespace elmevio.ccw.server.host
{
	public class ScmLogs
	{
		private const string DebugFilePrefix = "elmevio_"; //$NON-NLS-1$
		private const string DebugFileExt = ".txt"; //$NON-NLS-1$

		/** Logs: Creates new debug logs files and returns disposer for them.
		 */
		public static Disposable CreateLogs(string app, string version, bool autoFlush)
		{
			// The default location is a .scmlogs folder in the parent directory of the user's
			// documents folder.
			string dirName = GetDebugDirectory();
			return doCreateLogs(app, version, autoFlush, dirName);
		}

		/** Logs: Creates new debug logs files and returns disposer for them.
		 */
		public static Disposable CreateLogs(string app, string version, bool autoFlush, string dirName)
		{
			// The given directory is not used as is; logs go to a .scmlogs subfolder of its full
			// path.
			dirName = GetDebugDirectory(dirName);
			return doCreateLogs(app, version, autoFlush, dirName);
		}

		private static Disposable doCreateLogs(string app, string version, bool autoFlush, string dirName)
		{
			// Creates the folder and any missing parent folders, and does nothing if it already
			// exists.
			Directory.CreateDirectory(dirName);

			string name;

			TextMultiWriter writer = TextMultiWriter.Create();

			// An empty app name gives files named "elmevio_<date>.txt", otherwise
			// "elmevio_<app>_<date>.txt".
			app = app.Length == 0 ? DebugFilePrefix : DebugFilePrefix + app + "_"; //$NON-NLS-1$
			// Names are precise only to the minute, so a log started again within the same minute
			// gets a numeric suffix. If the plain name and the _1 name both exist, the loop stops
			// at i = 2 and uses the _2 name.
			for (int i = 0; ; i++)
			{
				if (i == 0)
					name = app + GetCurrentDateDebug(false) + DebugFileExt;
				else
					name = app + GetCurrentDateDebug(false) + "_" + i + DebugFileExt; //$NON-NLS-1$
				if (!File.Exists(dirName + "/" + name)) //$NON-NLS-1$
					break;
			}

			Console.WriteLine("ScmLogs: " + dirName + "\\" + name); //$NON-NLS-1$ //$NON-NLS-2$
			// Console.Out is read here, before Console.SetOut replaces it, so the list holds the
			// real console writer. Read after the SetOut call, the multi-writer would be
			// forwarding into itself.
			writer.AddWriter(Console.Out);
			StreamWriter logStream = File.CreateText(dirName + "/" + name);
			// With autoFlush set, each write reaches the file at once; otherwise text stays
			// buffered until a flush or close.
			logStream.AutoFlush = autoFlush;
			writer.AddWriter(logStream);

			// Standard error is routed through the same writer, so error text also reaches the
			// file and the original standard output.
			Console.SetOut(writer.GetWriter());
			Console.SetError(writer.GetWriter());

			// This goes through the overridden WriteLine, so this line gets the statistics prefix;
			// the Write calls below reach the writers unchanged.
			Console.WriteLine("Application version: "+version); //$NON-NLS-1$
			Console.Write("Started at " + GetCurrentDateDebug(true) + "\n"); //$NON-NLS-1$ //$NON-NLS-2$
			Console.Write("\n");//$NON-NLS-1$
			Console.Write("Legend: TimeFromStart TimeSinceLastLog GDIHandlers UserHandlers ThreadID AllocMegabytes ListenerCount Class.Method\n"); //$NON-NLS-1$
			Console.Write("\n");//$NON-NLS-1$
			Console.Write("TimeFromStart - TotalMinutes:Seconds\n"); //$NON-NLS-1$
			Console.Write("TimeSinceLastLog - s=Seconds m=Milliseconds(1/1000s)\n"); //$NON-NLS-1$
			// Prints the counter's ticks per second, which is the resolution of the gap column; 0
			// here means that column stays empty.
			Console.Write("TimeSinceLastLog resolution - 1/" + Win32Kernel.getCounterFrequency() + "s\n");//$NON-NLS-1$ //$NON-NLS-2$
			Console.Write("TimeSinceLastLog is without create and write debug line time aprox. 0,5m \n"); //$NON-NLS-1$
			Console.Write("Class.Method - could be in format Class+NestedClass.Method\n"); //$NON-NLS-1$
			Console.Write("ThreadID - <> for WinForms ThreadID\n"); //$NON-NLS-1$

			Console.SetOut(writer.GetWriter());
			Console.SetError(writer.GetWriter());

			// The caller owns the disposer. After dispose the writer list is empty, so anything
			// still written through Console.Out or Console.Error reaches no writer, the original
			// console included.
			return new LogDisposer(logStream, writer);
		}

		public static string GetText(int value, int chars)
		{
			return GetText(value, chars, true);
		}

		/// <summary>
		/// Left-pads value to chars characters with '0', or with ' ' when zero is false. Each power
		/// of ten from 10 up to 10^(chars-1) that value is below adds one pad character. GetText(7,
		/// 3) gives "007" and GetText(45, 3, false) gives " 45". A value wider than chars, such as
		/// GetText(1234, 2), is returned whole.
		/// </summary>
		public static string GetText(int value, int chars, bool zero)
		{
			StringBuilder builder = new StringBuilder();

			int digit = 10;
			while (chars > 1)
			{
				if (value < digit)
				{
					if (zero)
						builder.Append('0');
					else
						builder.Append(' ');
				}
				chars--;
				if (chars > 1)
					digit *= 10;
			}

			builder.Append(value);

			return builder.ToString();
		}

		/// <summary>
		/// Builds a stamp from local time: the unpadded year, then two-digit month, day, hour and
		/// minute. With seconds set, it also appends two-digit seconds, an apostrophe and
		/// three-digit milliseconds. File names use the short form and the header's start line uses
		/// the long form.
		/// </summary>
		public static string GetCurrentDateDebug(bool seconds)
		{
			DateTime now = DateTime.Now;
			string result= now.Year + GetText(now.Month, 2) + GetText(now.Day, 2) + GetText(now.Hour, 2) + GetText(now.Minute, 2);
			if (seconds == true)
			{
				result = result + GetText(now.Second, 2);
				result = result + "'" + GetText(now.Millisecond, 3); //$NON-NLS-1$
			}
			return result;
		}

		/** Returns string with time format hhmmss'sss.
		 * 
		 */
		public static string GetCurrentTimeDebug()
		{
			DateTime now = DateTime.Now;

			StringBuilder builder = new StringBuilder();

			builder.Append(GetText(now.Hour, 2));
			builder.Append(GetText(now.Minute, 2));
			builder.Append(GetText(now.Second, 2));
			builder.Append("'");
			builder.Append(GetText(now.Millisecond, 3));

			return builder.ToString();
		}

		private static string GetDebugDirectory()
		{
			// Environment.SpecialFolder.Personal is the user's documents folder; the .scmlogs
			// subfolder goes into its parent directory.
			string docs = Environment.GetFolderPath(Environment.SpecialFolder.Personal);
			DirectoryInfo directory = new DirectoryInfo(docs);
			return directory.Parent.FullName + "\\.scmlogs"; //$NON-NLS-1$
		}

		private static string GetDebugDirectory(string dirName)
		{
			// FullName resolves a relative dirName against the current directory.
			DirectoryInfo directory = new DirectoryInfo(dirName);
			return directory.FullName + "\\.scmlogs"; //$NON-NLS-1$
		}

		private class LogDisposer : Disposable
		{
			private readonly TextWriter fileLog;
			private readonly TextMultiWriter logWriter;

			public LogDisposer(TextWriter fileLog, TextMultiWriter logWriter)
			{
				this.fileLog = fileLog;
				this.logWriter = logWriter;
			}

			/// <summary>
			/// Closes the log file first and then empties the writer list that the console
			/// multi-writer shares.
			/// </summary>
			public void  dispose()
			{
				fileLog.Close();
				logWriter.Close();
			}
		}
	}

	/** A module for creating log writers.
	 * 
	 */
	public class TextMultiWriter
	{
			private ArrayList writers;
			private readonly object sync;
			
			private readonly MultiWriter writer;
			private bool closed;
			
			/// <summary>
			/// A TextWriter that forwards each call to every writer in the shared list under the
			/// shared lock. Only WriteLine(string) adds the statistics prefix. Write(char) and
			/// Write(string) pass text through unchanged.
			/// </summary>
			private class MultiWriter : TextWriter
			{
				private ArrayList writers;
				private readonly object sync;
			
				/// <summary>
				/// counterLastTicks is taken at construction and whenever a WriteLine finishes;
				/// counterLastTmpTicks is taken when the next WriteLine starts. The gap between
				/// them therefore leaves out the time spent formatting and writing a line.
				/// </summary>
				private long counterFrequency;
				private long counterLastTicks;
				private long counterLastTmpTicks;

				/// <summary>
				/// Wall-clock reference for the minutes:seconds column.
				/// </summary>
				private DateTime startTime;
			
				public MultiWriter(ArrayList writers, object sync)
				{
					this.writers = writers;
					this.sync = sync;

					counterFrequency = Win32Kernel.getCounterFrequency();
					counterLastTicks = Win32Kernel.getCounterTicks();
					startTime = DateTime.Now;
				}
			
				public override void Write(char c)
				{
					lock (sync)
					{
						foreach (TextWriter w in writers)
							w.Write(c);
					}
				}

				public override void Write(string value)
				{
					lock (sync)
					{
						foreach (TextWriter w in writers)
							w.Write(value);
					}
				}

				// we will hack wrtieline :)
				public override void WriteLine(string value)
				{
					lock (sync)
					{
						counterLastTmpTicks = Win32Kernel.getCounterTicks();
						// A capacity of 80 plus the message length holds the prefix; a null value
						// appends nothing after the prefix.
						StringBuilder buff = new StringBuilder(80 + (value == null ? 0 : value.Length));

						GetLogLine(buff);
						buff.Append(' ');
						buff.Append(value);

						value = buff.ToString();

						foreach (TextWriter w in writers)
							w.WriteLine(value);

						// Taken after all writers have finished; it becomes the base for the next
						// line's gap.
						counterLastTicks = Win32Kernel.getCounterTicks();
					}
				}
			
				public override void Flush()
				{
					lock (sync)
					{
						foreach (TextWriter w in writers)
							w.Flush();
					}
				}
			
				/// <summary>
				/// Empties the list shared with TextMultiWriter, so the outer object stops
				/// forwarding as well.
				/// </summary>
				public override void Close()
				{
					lock (sync)
					{
						writers.Clear();
					}
				}

				/// <summary>
				/// Produces, for example, "{ 3:07   2.50s 42H  17H &lt;&gt; 12.3MB 215h 14t }". The
				/// fields are elapsed minutes:seconds, the gap since the last line, GDI and USER
				/// object counts, the thread tag, managed heap size, process handle count and OS
				/// thread count. The GDI count is unpadded; GetText pads the other counts with
				/// spaces.
				/// </summary>
				private void GetLogLine(StringBuilder builder)
				{
					builder.Append('{');
					builder.Append(GetTimeFromStart());
					builder.Append(' ');
					builder.Append(GetTimeFromLast());
					builder.Append(' ');

					builder.Append(Win32User.GetGuiResourcesGDICount());
					builder.Append("H "); //$NON-NLS-1$
					builder.Append(ScmLogs.GetText(Win32User.GetGuiResourcesUserCount(), 3, false));
					builder.Append("H "); //$NON-NLS-1$
					
					builder.Append(GetThreadName());
					builder.Append(' ');
					
					builder.Append(GetAlocatedMemory());
					builder.Append(' ');

					Process process = Process.GetCurrentProcess();
					builder.Append(ScmLogs.GetText(process.HandleCount, 3, false));
					builder.Append("h "); //$NON-NLS-1$
					builder.Append(ScmLogs.GetText(process.Threads.Count, 2, false));
					builder.Append("t "); //$NON-NLS-1$

					builder.Append('}');
				}

				private string GetMethodName()
				{
					StackTrace trace = new StackTrace(3);
					if (trace.FrameCount > 2)
					{
						// get frame of the log caller
						MethodBase meth = trace.GetFrame(0).GetMethod();
						if (meth != null)
						{
							Type type = meth.DeclaringType;
							if (type != null)
							{
								if (type.Name == "JavaPrintStream") //$NON-NLS-1$
								{
									meth = trace.GetFrame(1).GetMethod();
									if (meth != null && meth.DeclaringType != null)
										return GetTypeDescription(meth.DeclaringType, meth.Name);
								}
								else
								{
									string method = tryGetMethodName(trace);
									if (method != null)
										return method;
								}
							}
						}
					}
					return "no method information"; //$NON-NLS-1$
				}

				private string tryGetMethodName(StackTrace st)
				{
					for (int i = 0; i < st.FrameCount; i++)
					{
						MethodBase meth = st.GetFrame(i).GetMethod();
						if (meth != null && meth.DeclaringType != null && meth.DeclaringType.Name == "Console")
						{
							meth = st.GetFrame(i+1).GetMethod();
							if (meth != null && meth.DeclaringType != null)
								return GetTypeDescription(meth.DeclaringType, meth.Name);
							else
								return null;
						}
					}
					return null;
				}

				// get string type description with method name
				private string GetTypeDescription(Type type, string method)
				{
					if (type.DeclaringType == null)
						return type.Name + "." + method + "()"; //$NON-NLS-1$ //$NON-NLS-2$
					else
						return type.DeclaringType.Name + "+" + type.Name + "." + method + "()"; //$NON-NLS-1$ //$NON-NLS-2$ //$NON-NLS-3$ //$NON-NLS-4$ //$NON-NLS-5$
				}

				// get time from application start (in minutes:seconds)
				private string GetTimeFromStart()
				{
					// The cast truncates TotalMinutes and nothing caps it, so 125 minutes and 4
					// seconds reads "125:04"; Seconds is the 0 to 59 remainder.
					TimeSpan span = DateTime.Now - startTime;
					return ScmLogs.GetText((int)span.TotalMinutes, 2, false) + ":" + ScmLogs.GetText(span.Seconds, 2); //$NON-NLS-1$
				}

				// get relative time from last log call (or precisely from the beginning of the call)
				private string GetTimeFromLast()
				{
					// The frequency is 0 when the counter call failed, and the column is then left
					// empty instead of being divided by zero.
					if (counterFrequency == 0)
						return ""; //$NON-NLS-1$

					// Ticks divided by ticks per second gives seconds. At 10,000,000 ticks per
					// second, a gap of 25,000,000 ticks prints "  2.50s" and 50,000 ticks prints "
					// 5.00m". A gap of 5,000 ticks falls to the four-decimal form "0.5000m".
					float result = counterLastTmpTicks - counterLastTicks;
					result /= counterFrequency;

					if (result > 1)
						return String.Format("{0,6:F2}", result) + "s"; //$NON-NLS-1$ //$NON-NLS-2$

					if (result > 0.001)
						return String.Format("{0,6:F2}", result*1000) + "m"; //$NON-NLS-1$ //$NON-NLS-2$

					return String.Format("{0,6:F4}", result*1000) + "m"; //$NON-NLS-1$ //$NON-NLS-2$
				}

				private string GetAlocatedMemory()
				{
					// Passing false reports the managed heap size as it is now, without forcing a
					// collection; one MB is 1024*1024 bytes.
					long memory = GC.GetTotalMemory(false);
					float result = memory / (1024f * 1024f);

					return String.Format("{0,4:F1}", result) + "MB"; //$NON-NLS-1$ //$NON-NLS-2$
				}

				private string GetThreadName()
				{
					return GetThreadId(Thread.CurrentThread.Name);
				}

				/// <summary>
				/// An unnamed or empty-named thread gives two spaces and "main" gives "&lt;&gt;",
				/// so the column stays two characters wide. A name containing "Worker" becomes a
				/// letter code built from the number between character 11 and the last character,
				/// minus one. Any other name is shown as '?' followed by the name.
				/// </summary>
				private static String GetThreadId(String thread)
				{
					if (thread == null || thread.Length == 0)
						return "  "; //$NON-NLS-1$
					if (thread.Equals("main")) //$NON-NLS-1$
						return "<>"; //$NON-NLS-1$

					int ix = thread.IndexOf("Worker"); //$NON-NLS-1$
					if (ix > -1)
					{
						try
						{
							// Substring throws on a name that is too short and ToInt32 throws on a
							// non-number; the empty catch sends both cases to the '?' fallback.
							string index = thread.Substring(11, thread.Length-12);
							int ind = Convert.ToInt32(index);
							return CodeToString(ind-1);
						}
						catch {}
					}
					return '?' + thread;
				}

				/// <summary>
				/// Writes number in base 16, most significant digit first, with the letters A to P
				/// for digits 0 to 15, left-padded to two characters. 11 gives " L", 17 (0x11)
				/// gives "BB" and 0 gives " A".
				/// </summary>
				private static String CodeToString(int number)
				{
					string str = ""; //$NON-NLS-1$
					do
					{
						int digit = number & 0x0f;
						str = Convert.ToChar('A' + digit) + str;
						number >>= 4;
					}
					while (number > 0);

					if (str.Length == 1)
						str = " " + str; //$NON-NLS-1$
					return str;
				}
				
				public override Encoding Encoding
				{
					get {return Encoding.Unicode;}
				}
			}
			
			// creates new multi writer
			public static TextMultiWriter Create()
			{
				// One lock object and one list are created here and given to both the MultiWriter
				// and the wrapper. A writer added through AddWriter therefore receives every later
				// write, and both sides lock on the same object.
				object sync = new Object();
				ArrayList arr = new ArrayList();
				MultiWriter writer = new MultiWriter(arr, sync);
				return new TextMultiWriter(arr, writer, sync);
			}

			private TextMultiWriter(ArrayList writers, MultiWriter writer, object sync)
			{
				this.writers = writers;
				this.writer = writer;
				this.closed = false;
				this.sync = sync;
			}
			
			/// <summary>
			/// Always returns the same MultiWriter instance, which doCreateLogs installs as
			/// Console.Out and Console.Error.
			/// </summary>
			public TextWriter GetWriter()
			{
				lock (sync)
				{
					return writer;
				}
			}
			
			public void AddWriter(TextWriter w)
			{
				lock (sync)
				{
					if (closed == true)
						Err.err("writer closed");
					else
						writers.Add(w);
				}
			}

			public void Close()
			{
				lock (sync)
				{
					if (closed == true)
						Err.err("writer already closed");
					else
						writers.Clear();
				}
			}
			
			/// <summary>
			/// Flushes every target through the MultiWriter, which matters when the file writer was
			/// created without autoFlush.
			/// </summary>
			public void Flush()
			{
				lock (sync)
				{
					writer.Flush();
				}
			}

	}

	public class Win32Kernel
	{
		/// <summary>
		/// Windows kernel calls that read the high-resolution counter's current tick count and its
		/// ticks per second.
		/// </summary>
		[DllImport("Kernel32")]
		private extern static bool QueryPerformanceCounter(ref long lpPerformanceCount);

		[DllImport("Kernel32")]
		private extern static bool QueryPerformanceFrequency(ref long lpFrequency);

		/// <summary>
		/// Both methods return 0 when the kernel call fails or Kernel32 (or its entry) is missing, because x starts
		/// at 0.
		/// </summary>
		public static long getCounterFrequency() { long x = 0; try { QueryPerformanceFrequency(ref x); } catch (TypeLoadException) { } return x; }
		public static long getCounterTicks() { long x = 0; try { QueryPerformanceCounter(ref x); } catch (TypeLoadException) { } return x; }
	}

	public class Win32User
	{
		/// <summary>
		/// Windows call that returns the number of GDI or USER objects held by the given process,
		/// selected by uiFlags.
		/// </summary>
		[DllImport("User32")]
		public extern static int GetGuiResources(IntPtr hProcess, int uiFlags);
	
		/// <summary>
		/// Flag 0 counts GDI objects and flag 1 counts USER objects for this process; 0 where User32 or
		/// its entry is missing.
		/// </summary>
		public static int GetGuiResourcesGDICount() { try { return GetGuiResources(Process.GetCurrentProcess().Handle, 0); } catch (TypeLoadException) { return 0; } } //GR_GDIOBJECTS
		public static int GetGuiResourcesUserCount() { try { return GetGuiResources(Process.GetCurrentProcess().Handle, 1); } catch (TypeLoadException) { return 0; } } //GR_USEROBJECTS
	};
}
