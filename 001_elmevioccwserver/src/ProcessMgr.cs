/*
 * Runs one shared client process from the folder of this assembly and drives it in order.
 * initProcess starts it or reuses it, outCCWCommand writes commands to its standard input, and
 * inExitCode reads a result code from a temp file whose path was passed as its argument. All state
 * is static, so every caller shares one process, writer and path.
 */
using System;
using System.IO;
using System.Diagnostics;
using elmevio.ccw.server.types;

namespace elmevio.ccw.server
{
    [System.Runtime.InteropServices.ComVisible(false)]
    public class ProcessMgr
    {
        private static Process process;
        private static string inpath;
        
        private static TextWriter sw;
        
        public static void initProcess()
        {
            try
            {
                doInitProcess();
            }
            catch (Exception e)
            {
                wr("ERR: "+e);
                throw e;
            }
        }
        
        private static void doInitProcess()
        {
            wr("initProcess");

            // A running process is reused together with its existing temp file path and input
            // writer.
            if (process!=null && ! process.HasExited)
            {
                wr("initProcess: found");
                return;
            }

            // GetTempFileName creates an empty file, so inExitCode returns -1 until the client
            // writes to it.
            inpath=Path.GetTempFileName();

            Process p=new Process();
            p.StartInfo.FileName=getWorkingDir()+"ElmeVioClient.exe";
            p.StartInfo.Arguments="\""+inpath+"\"";
            
            p.StartInfo.RedirectStandardInput=true;
            p.StartInfo.RedirectStandardOutput=true;
            p.StartInfo.RedirectStandardError=true;
            p.StartInfo.UseShellExecute=false;
            
            try
            {
				wr("Start "+p.StartInfo.FileName);
				p.Start();
			}
            catch (SystemException e)
            {
                wr("Err: "+e);
                throw new Exception("Nie można uruchomić aplikacji ElmeVio: " +
                        p.StartInfo.FileName);
            }

            process=p;
            // Commands go through the redirected standard input; stdout and stderr are redirected
            // and drained asynchronously here, their text is discarded.
            p.BeginOutputReadLine();
            p.BeginErrorReadLine();
            sw=process.StandardInput;

            wr("initProcess: created; pid="+p.Id+" inpath="+inpath);
        }
        
        private static string getWorkingDir()
        {
            // Resolves the folder of the assembly defining Config, keeping the trailing backslash;
            // with no backslash, the empty result makes the executable path relative to the
            // current directory.
            string fullPath = new Config().GetType().Assembly.Location;
            int sl=fullPath.LastIndexOf('\\');
            
            if(sl == -1)return "";
            return fullPath.Substring(0, sl+1);
        }
        
        private static void wr(string s)
        {
            Console.WriteLine(s);
        }

        public static void close()
        {
            if(process == null || process.HasExited)
            {
                wr("Application already closed");
                return;
            }
            process.Kill();
        }

        public static bool hasExited()
        {
            return process==null || process.HasExited;
        }

        public static void outCCWCommand(CCWCommand cmd)
        {
            // Logs at most the first 30 characters of the command text.
            string exec=cmd.getExec().ToString();
            wr("outCCWCommand "+exec.Substring(0,Math.Min(30,exec.Length)));

            // Needs initProcess first, since sw is only set there.
            CCWCommandWriter.write(cmd, sw);
        }
        
        //pobieranie kodu wyjścia
        public static int inExitCode()
        {
            FileInfo fi=new FileInfo(inpath);
            
            if(! fi.Exists || fi.Length == 0)
            {
                return -1;
            }
            
            // Only the first byte is read, so a written code is 0 to 255, while -1 means nothing
            // written yet.
            FileStream fr=fi.OpenRead();
            int code=fr.ReadByte();
            
            fr.Close();

            //czyszczenie po przeczytaniu
            FileStream fw=fi.OpenWrite();
            fw.SetLength(0);
            fw.Close();
            
            return code;
        }
    }
}
