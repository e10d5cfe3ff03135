using System;
using System.Collections.Generic;
using Microsoft.VisualBasic;
using System.Runtime.InteropServices;
using IVelraNo_3_0_1.My;
using System.Diagnostics;
using System.IO;
using System.Collections;
using System.Reflection;


namespace IVelraNo_3_0_1
{
    /// <summary>
    /// Static-only logger; the static constructor fixes the daily file path and prunes old files
    /// once per process, before first use.
    /// </summary>
    class SimpleLog
    {
        /// <summary>
        /// Empty until the static constructor runs; LogDirectoryPath and Log both derive the
        /// directory from this value.
        /// </summary>
        private static string _logFilePath = string.Empty;

        /// <summary>
        /// Calcula la ruta del archivo de log y limpia los logs antiguos
        /// </summary>
        static SimpleLog()
        {
            // The process name is part of the file name, so each host process writes its own daily
            // log, e.g. "winword.20240105.log" style names.
            Process procesoActual = Process.GetCurrentProcess();
            //La ruta del log está en appdata en Lorvivex\VelraNo\Log
            string DirAppDataLorvivex = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Lorvivex");
            string DirAppDataInstalacion = Path.Combine(DirAppDataLorvivex, "VelraNo");
            string DirParaLog = Path.Combine(DirAppDataInstalacion, "Log");
            // The date is fixed when the type initialises, so a process running past midnight
            // keeps writing to the previous day's file.
            _logFilePath = Path.Combine(DirParaLog, procesoActual.ProcessName + "." + DateTime.Today.ToString("yyyyMMdd") + ".log");
            //limpiamos después de 7 días
            LimpiarLogsAntiguos(7);
        }

        /// <summary>
        /// Deletes every *.log in the log directory whose last write is more than the given number
        /// of days before today's midnight, including files from other processes.
        /// </summary>
        private static void LimpiarLogsAntiguos(int limiteDiasAntiguedad) {
            // Any failure, including a missing directory on first run, is swallowed so type
            // initialisation never throws.
            try {
                foreach (var strArchivoLog in Directory.GetFiles(LogDirectoryPath, "*.log")) {
                    var fileInfo = new FileInfo(strArchivoLog);

                    // Today is midnight, so a file written at 10:00 eight days ago gives 7.58 days
                    // and is deleted, while one written seven days ago at any hour stays.
                    var tiempoDesdeEscrituraUltimaVez = (DateTime.Today - fileInfo.LastWriteTime);
                    if (tiempoDesdeEscrituraUltimaVez.TotalDays > limiteDiasAntiguedad)
                        File.Delete(strArchivoLog);
                }
            }
            catch (Exception ex) { }
        }

        /// <summary>
        /// Follows LogPath, so assigning LogPath moves both the file and the directory that later
        /// writes create.
        /// </summary>
        public static string LogDirectoryPath {
            get {
                return Path.GetDirectoryName( _logFilePath );
            }
        }
        /// <summary>
        /// The setter does not repeat the cleanup; old logs in a newly assigned directory stay.
        /// </summary>
        public static string LogPath {
            get { return _logFilePath; }
            set { _logFilePath = value; }
        }

        ///<summary>Creates the directory strDirPath if it doesn't exist</summary>
        ///<param name="strDirPath">El directorio que queremos crear</param>
        private static void CreateDirectoryBubble(string strDirPath)
        {
            //que no exista ese directorio? entonces 
            if (!Directory.Exists(strDirPath))
            {
                //necesitaremos una pila por si queremos crear más de uno a la vez
                //Obtén directorios padre hasta que existan
                Stack<string> strDirPaths = new Stack<string>();
                // Walks up until an existing ancestor is found, stacking each missing level, then
                // creates them top-down by popping. For "A\B\C" with only "A" present it pushes C,
                // creates B, then pops and creates C.
                while (true)
                {
                    //obtenemos el directorio padre del que llega
                    string directoryPath = Path.GetDirectoryName(strDirPath);
                    //si ese padre no existe me guardo el que llega y me quedo con el padre
                    if (!Directory.Exists(directoryPath))
                    {
                        // If the path has no existing ancestor, for example a drive that does not
                        // exist, this loop does not end by itself.
                        strDirPaths.Push(strDirPath);
                        strDirPath = directoryPath;
                    }
                    //Y si el directorio padre ya existía: Crea / Quita de pila y si la pila está vacia terminamos
                    else
                    {
                        Directory.CreateDirectory(strDirPath);
                        if (strDirPaths.Count == 0)
                            break;
                        strDirPath = strDirPaths.Pop();
                    }
                }
            }
        }
        /// <summary>
        /// Appends one line "[now][Type.Method] message" to the current log file; every failure is
        /// swallowed.
        /// </summary>
        public static void Log(string strMensaje)
        {
            try
            {
                // Frame 1 is the direct caller of Log, so the written name is the caller's, not
                // Log itself.
                System.Reflection.MethodBase methodInfo = default(System.Reflection.MethodBase);
                // get calling method name
                methodInfo = new StackTrace().GetFrames()[1].GetMethod();

                // DateTime.Now is formatted with the current culture, so the timestamp layout
                // varies by machine.
                string strMsg = "[" + DateTime.Now + "]" + "[" + methodInfo.DeclaringType.Name + "." + methodInfo.Name + "]";
                string strLogDirectoryPath = Path.GetDirectoryName( _logFilePath );
                if (!Directory.Exists(strLogDirectoryPath )) {
                    CreateDirectoryBubble(strLogDirectoryPath);
                }
                StreamWriter LogFile = null;
                // Both branches end in append-or-create; the check only picks the constructor.
                if (!File.Exists(_logFilePath)) {
                    LogFile = new StreamWriter(_logFilePath);
                } else {
                    LogFile = File.AppendText(_logFilePath);
                }
                string strMensajeEscritura = strMsg + " " + strMensaje;
                LogFile.WriteLine(strMensajeEscritura);
                // Close is skipped if WriteLine throws, leaving the handle to the finalizer.
                LogFile.Close();
            }
            catch (Exception ex)
            {
                //no queremos que falle el programa por un log
            }
        }

    }
}
namespace IVelraNo_3_0_1 {
	/// <summary>
	/// Clase factoría que crea las instancias usadas por el cliente TS
	/// </summary>
	[Guid("A9B15414-C01F-4F36-8234-1AE19B15290A"), ClassInterface(ClassInterfaceType.None), ComClass(ClsFactory.ClassId, ClsFactory.InterfaceId, ClsFactory.EventsId)]public class ClsFactory : ClsFactory._ClsFactory {
		
		#region "Constantes"
		/// <summary>
		/// These GUIDs are the COM identity of the factory; changing any of them breaks clients
		/// registered against the old ones.
		/// </summary>
		public const string ClassId = "A9B15414-C01F-4F36-8234-1AE19B15290A";
		public const string InterfaceId = "14AC6FA6-88F5-40E7-96B1-A938056D5A89";
		public const string EventsId = "A3190A33-FBD1-4C2B-989F-C9BB1A03B7F1";
		#endregion
		#region "Constructor y destructor"
		/// <summary>
		/// Constructor de la clase. Configura el log de la aplicación.
		/// </summary>
		public ClsFactory() : base() {
			
			// Every factory instance reconfigures the shared My.Application log writer, so the
			// last constructor's settings are the ones in force.
			My.MyProject.Application.Log.DefaultFileLogWriter.BaseFileName = "LorvivexComun";
			My.MyProject.Application.Log.DefaultFileLogWriter.CustomLocation = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), "Lorvivex\\LorvivexComun");
			// AutoFlush makes each entry reach the file immediately, at the cost of a write per
			// entry.
			My.MyProject.Application.Log.DefaultFileLogWriter.AutoFlush = true;
			My.MyProject.Application.Log.WriteEntry("Entrando en  constructor de ClsFactory");
			My.MyProject.Application.Log.WriteEntry("Saliendo de constructor de ClsFactory");
		}
		
		#endregion
		#region "Propiedades"
		/// <summary>
		/// TS nos dice que anadamos esto para todas las clases
		/// </summary>
		public string Nombre {
			// Takes the simple name before the first comma of the full name, e.g.
			// "IVelraNo_3_0_1" from "IVelraNo_3_0_1, Version=..., Culture=...".
			get { return System.Reflection.Assembly.GetExecutingAssembly().FullName.Substring(0, System.Reflection.Assembly.GetExecutingAssembly().FullName.IndexOf(",")); }
		}
		
		public string AssemblyName {
			get { return System.Reflection.Assembly.GetExecutingAssembly().FullName; }
		}
		public string Version {
			get {
				// ProductVersion can be null when the file has no version resource, and Trim would
				// then throw.
				return System.Diagnostics.FileVersionInfo.GetVersionInfo(Path).ProductVersion.Trim();
			}
		}
		/// <summary>
		/// Location is the loaded assembly file, which is also the file Version reads.
		/// </summary>
		public string Path {
			get { return System.Reflection.Assembly.GetExecutingAssembly().Location; }
		}
		#endregion
		#region "Métodos"
		/// <summary>
		/// Every New* method builds a new Factory and returns a new instance; no helper is cached
		/// or shared between calls.
		/// </summary>
		public IIni NewClsIni(string strPathIni)
		{
			// The INI path is the only value passed through to the created instance.
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<IIni>(strPathIni);
		}
		
		public IPath NewClsPath()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<IPath>();
		}
		public IVersionString NewClsVersionString()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<IVersionString>();
		}
		public IFtp NewClsFtp()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<IFtp>();
		}
		public IHash NewClsHash()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<IHash>();
		}
		public IIsxdl NewClsIsxdl()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<IIsxdl>();
		}
		public IFileOP NewClsFileOP()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<IFileOP>();
		}
		public IArchivos NewClsArchivos()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<IArchivos>();
		}
		public ICarpetas NewClsCarpetas()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<ICarpetas>();
		}
		public IInfoSO NewClsInfoSO()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<IInfoSO>();
		}
		public ILog NewClsLog()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<ILog>();
		}
		public IStrings NewClsStrings()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<IStrings>();
		}
		public IActiveX NewClsActiveX()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<IActiveX>();
		}
		public IControlesImaging NewClsControlesImaging()
		{
			return new InterfaceFactoryFromGAC40.Factory().CreateInstance<IControlesImaging>();
		}
		#endregion
		#region "Clase _ClsFactory"
		/// <summary>
		/// Interfaz
		/// </summary>
		[Guid(ClsFactory.InterfaceId), ComVisible(true)]public interface _ClsFactory {
			#region "Propiedades"
			/// <summary>
			/// TS nos dice que anadamos esto para todas las clases
			/// </summary>
			[DispId(1)]string Nombre {
			// The DispIds are the late-bound contract for COM callers; renumbering or reusing one
			// breaks existing scripts.
			[DispId(1)] get;
			}
			
			
			[DispId(2)]string AssemblyName {
			[DispId(2)] get;
			}
			[DispId(3)]string Version {
			[DispId(3)] get;
			}
			[DispId(4)]string Path {
			[DispId(4)] get;
			}

			/// <summary>
			/// Methods continue the numbering after the four properties; add new members with
			/// numbers above 18.
			/// </summary>
			[DispId(5)] IIni NewClsIni(string strPathIni);

			[DispId(6)] IPath NewClsPath();
			[DispId(7)] IVersionString NewClsVersionString();
			[DispId(8)] IFtp NewClsFtp();
			[DispId(9)] IHash NewClsHash();
			[DispId(10)] IIsxdl NewClsIsxdl();
			[DispId(11)] IFileOP NewClsFileOP();
			[DispId(12)] IArchivos NewClsArchivos();
			[DispId(13)] ICarpetas NewClsCarpetas();
			[DispId(14)] IInfoSO NewClsInfoSO();
			[DispId(15)] ILog NewClsLog();
			[DispId(16)] IStrings NewClsStrings();
			[DispId(17)] IActiveX NewClsActiveX();
			[DispId(18)] IControlesImaging NewClsControlesImaging();
			#endregion
		}
		#endregion
	}
}
