/*
 * Appends lines to a log file under the user's application data folder, named after the current
 * process and the day on which the log class was first used. Each line is tagged with the time and
 * the calling method. The static constructor fixes the file name and deletes old .log files. Each
 * Log call creates the folder if needed and opens, writes and closes the file. Failures in logging
 * are swallowed.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
namespace InterfaceFactoryFromGAC40
{
    class SimpleLog
    {

        /// <summary>
        /// The file name is the process name, a dot, the date as yyyyMMdd, and .log. It is computed
        /// once, so a process running past midnight keeps writing to the same file unless
        /// LogFilePath is set.
        /// </summary>
        static string _logFilePath = string.Empty;

        static SimpleLog()
        {
            Process p = Process.GetCurrentProcess();
            _logFilePath = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), @"Lorvivex\InterfaceFactoryFromGAC\Log"), p.ProcessName + "." + DateTime.Today.ToString("yyyyMMdd") + ".log");
            // Purging happens once per process, on first use of the class.
            LimpiarLogsAntiguos(7);
        }

        /// <summary>
        /// Deletes .log files whose last write time lies more than the limit in days before today's
        /// midnight; with 7, a file written 7.5 days earlier is removed. Any error, such as a
        /// missing folder, ends the purge silently.
        /// </summary>
        private static void LimpiarLogsAntiguos(int limiteDiasAntiguedad)
        {
            try
            {
                string[] logFiles = Directory.GetFiles(LogDirectoryPath, "*.log");
                for (int i = 0; i < logFiles.Length; i++)
                {
                    string path = logFiles[i];
                    var f = new FileInfo(path);
                    if (DateTime.Today.Subtract(f.LastWriteTime).TotalDays > limiteDiasAntiguedad)
                    {
                        File.Delete(path);
                    }
                }
            }
            catch (Exception ex)
            {
            }
        }

        /// <summary>
        /// Derived from the current file path, so it follows any change made through LogFilePath.
        /// </summary>
        public static string LogDirectoryPath
        {
            get
            {
                return Path.GetDirectoryName(_logFilePath);
            }
        }

        public static string LogFilePath
        {
            get
            {
                return _logFilePath;
            }

            set
            {
                _logFilePath = value;
            }
        }

        //esta funcion crea un directorio y su estructura si es necesaria  

        private static void CreateDirectoryBubble(string strDirPath)
        {
            // Walks upward, pushing each missing level, until the parent exists or there is no
            // parent, then creates the levels top-down by popping. For C:\a\b\c where only C:\a
            // exists, it pushes C:\a\b\c, creates C:\a\b, then pops and creates C:\a\b\c.
            if (Directory.Exists(strDirPath) == false)
            {
                Stack<string> s = new Stack<string>();
                while (true)
                {
                    string parentDir = Path.GetDirectoryName(strDirPath);
                    if (parentDir != null && Directory.Exists(parentDir) == false)
                    {
                        s.Push(strDirPath);
                        strDirPath = parentDir;
                    }
                    else
                    {
                        Directory.CreateDirectory(strDirPath);
                        if (s.Count == 0)
                            break;
                        strDirPath = s.Pop();
                    }
                }
            }
        }

        public static void Log(string strMensaje)
        {
            try
            {
                // Frame 1 is the method that called Log, so the tag names the caller's assembly,
                // type and method rather than Log itself.
                System.Reflection.MethodBase oActualMethod = new StackTrace().GetFrames()[1].GetMethod();
                string strQuien = "[" + Conversions.ToString(DateTime.Now) + "]";
                strQuien += "[" + oActualMethod.DeclaringType.Assembly.GetName().Name + "." + oActualMethod.DeclaringType.Name + "." + oActualMethod.Name + "]";
                //Determinamos el directorio del archivo de log y llamamos a la func CreateDirectoryBubble()  

                string strDirPath = Path.GetDirectoryName(_logFilePath);
                if (Directory.Exists(strDirPath) == false)
                {
                    CreateDirectoryBubble(strDirPath);
                }
                StreamWriter objStreamWriter = null;
                // A missing file is created and an existing one is appended to. The writer is
                // closed after every line, so each message reaches the file before Log returns.
                if ((!File.Exists(_logFilePath)))
                {
                    objStreamWriter = new StreamWriter(_logFilePath);
                }
                else
                {
                    objStreamWriter = File.AppendText(_logFilePath);
                }
                string strSalida = strQuien + " " + strMensaje;
                try
                {
                    objStreamWriter.WriteLine(strSalida);
                }
                finally
                {
                    objStreamWriter.Close();
                }
            }
            catch (Exception ex)
            {
            }
        }

    }
}
