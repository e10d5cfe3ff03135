using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using Microsoft.VisualBasic.CompilerServices;

namespace IVelraNo_3_0_2
{
    /// <summary>
    /// Process-wide log: every call appends to one file per process per day, and the directory is
    /// created on demand before each write.
    /// </summary>
    public class SimpleLog
    {
        private static string _logFilePath = string.Empty;
        public SimpleLog()
        {
        }
        /// <summary>
        /// Runs once per AppDomain before the first member use. The file name is fixed here, so a
        /// process running past midnight keeps writing to the previous day's file.
        /// </summary>
        static SimpleLog()
        {
            SimpleLog._logFilePath = string.Empty;
            Process currentProcess = Process.GetCurrentProcess();
            // Example: process "WINWORD" on a day in the 2020s yields
            // "<AppData>\Lorvivex\VelraNo\Log\WINWORD.yyyyMMdd.log" with that day's eight
            // digits.
            SimpleLog._logFilePath = Path.Combine(
                Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), @"Lorvivex\VelraNo\Log"),
                currentProcess.ProcessName + "." + DateTime.Today.ToString("yyyyMMdd") + ".log");
            // Purging happens at type initialisation only, so old logs are removed once per
            // process start, not on every write.
            SimpleLog.LimpiarLogsAntiguos(7);
        }
        /// <summary>
        /// Deletes *.log files in the log folder whose last write is more than the given number of
        /// days before today's midnight. Any failure, including a missing folder on first run, ends
        /// the whole sweep silently.
        /// </summary>
        private static void LimpiarLogsAntiguos(int limiteDiasAntiguedad)
        {
            // Eliminar los archivos logs con antigüedad (última escritura) superior a limiteDiasAntiguedad días
            try
            {
                // Obtener la lista de archivos (*.log)
                string[] logFiles = Directory.GetFiles(SimpleLog.LogDirectoryPath, "*.log");
                int maxIteraciones = logFiles.Length - 1;
                int i = 0;

                while (i <= maxIteraciones)
                {
                    Object objectLastWriteTime = new FileInfo(Convert.ToString(logFiles[i])).LastWriteTime;
                    // Measured from DateTime.Today rather than Now, so a file written at 23:00
                    // seven days ago counts as just over 7 days and is deleted with a limit of 7.
                    Object objectTotalDays = DateTime.Today.Subtract(Convert.ToDateTime(objectLastWriteTime)).TotalDays;

                    if (Convert.ToDouble(objectTotalDays) > limiteDiasAntiguedad)
                    {
                        File.Delete(logFiles[i]);
                    }
                    i++;
                }
            } catch(Exception ex) {}
        }

        /// <summary>
        /// Derived from LogPath, so assigning LogPath also moves the folder that is created on
        /// write.
        /// </summary>
        public static string LogDirectoryPath
        {
            get
            {
                return System.IO.Path.GetDirectoryName(_logFilePath);
            }
        }

        /// <summary>
        /// Setting this does not rerun the purge; old files are only swept in the folder chosen at
        /// type initialisation.
        /// </summary>
        public static string LogPath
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
        /// <summary>
        /// Crea un directorio a partir de una ruta, incluso si ni uno de sus 'padres' existe (crea el árbol de directorios completo).
        /// </summary>
        /// <param name="strDirPath">La ruta del directorio a crear.</param>
        private static void CreateDirectoryBubble(string strDirPath)
        {
            if (!Directory.Exists(strDirPath))
            {
                // El directorio 'hijo' no existe
                // Se procede a guardar la siguiente ruta en el 'stack' para crearlo posteriormente
                Stack<string> stackPath = new Stack<string>();
                // Intentar buscar un directorio existente
                while (true)
                {
                    // Returns null at a root; the search stops there, and the following create
                    // throws if that root does not exist.
                    string FolderNonBubble = Path.GetDirectoryName(strDirPath);
                    if (FolderNonBubble != null && !Directory.Exists(FolderNonBubble))
                    {
                        // El directorio 'padre' no existe aún
                        // Guardar en 'stack' la siguiente ruta para crearla gradualmente
                        stackPath.Push(strDirPath);
                        strDirPath = FolderNonBubble; // Seguimos buscando recursivamente el siguiente 'padre a crear'
                    }
                    else
                    {
                        // El directorio 'padre' existe
                        break;
                    }
                }
                // Crear el directorio ahora y los directorios contenidos gradualmente
                Directory.CreateDirectory(strDirPath); // Crear el directorio donde guardaremos el log
                while (stackPath.Count > 0)
                {
                    strDirPath = stackPath.Pop();
                    Directory.CreateDirectory(strDirPath); // Crear la siguiente subcarpeta de la ruta completa apuntada por el log
                }
            }
        }
        /// <summary>
        /// Never throws: any failure, from stack inspection to file access, drops the message
        /// silently.
        /// </summary>
        public static void Log(string strMensaje)
        {
            // Logear la llamada al método que invoca, seguida de strMensaje

            try
            {
                StackTrace objStackTrace = new StackTrace();

                // Frame 1 is the immediate caller of Log, so the trace names that method. Adding a
                // wrapper around Log would shift this to the wrapper.
                Object frameCallInteresed = objStackTrace.GetFrames()[1];
                Object methodCallInteresed = NewLateBinding.LateGet(frameCallInteresed, null, "GetMethod", new object[] {}, null, null, null);

                // Line format: "[<DateTime.Now in current culture>][DeclaringType.Method]
                // message".
                Object logMensaje = "[" + Conversions.ToString(DateTime.Now) + "]" +
                            "[" + Convert.ToString(NewLateBinding.LateGet(NewLateBinding.LateGet(methodCallInteresed, null, "DeclaringType", new object[] {}, null, null, null), null, "Name", new object[] {}, null, null, null)) + "." + Convert.ToString(NewLateBinding.LateGet(methodCallInteresed, null, "Name", new object[] {}, null, null, null)) + "]";

                string logPath = Path.GetDirectoryName(_logFilePath);
                if (!Directory.Exists(logPath))
                {
                    CreateDirectoryBubble(logPath); // Crear el árbol de subdirectorios que contiene "logPath" en caso de no existir
                }
                StreamWriter logFile;
                // Both branches append or create; the file is opened and closed on each call, so
                // concurrent callers can collide and lose lines silently.
                if (!File.Exists(_logFilePath))
                {
                    logFile = new StreamWriter(_logFilePath);
                }
                else
                {
                    logFile = File.AppendText(_logFilePath);
                }
                string strTrace = logMensaje + " " + strMensaje;
                try
                {
                    logFile.WriteLine(strTrace);
                }
                finally
                {
                    logFile.Close();
                }

            }
            catch (Exception e)
            {
            }
        }
    }
}
