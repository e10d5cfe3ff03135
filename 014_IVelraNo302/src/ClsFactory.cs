/*
 * Gives COM clients one creatable entry point that reports details of the running assembly and
 * hands out helper objects. Each NewCls* method asks the shared Factory for an instance typed by
 * one of the interfaces in this namespace. NewClsIni is the only one that passes a constructor
 * argument, the INI path. The constructor must create that Factory before any NewCls* call can
 * work. The nested _ClsFactory interface fixes the dispatch IDs that COM callers bind to.
 */
using System;
using System.Diagnostics;
using System.Reflection;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;
using InterfaceFactoryFromGAC40;

namespace IVelraNo_3_0_2
{
	/// <summary>
	/// ClassInterfaceType.None stops the runtime from generating a class interface, so COM sees
	/// only _ClsFactory. The Guid repeats ClassId.
	/// </summary>
	[
		ComClass(ClsFactory.ClassId, ClsFactory.InterfaceId, ClsFactory.EventsId),
		ClassInterface(ClassInterfaceType.None),
		Guid("D5D1D4D9-3FF2-41A3-83E0-03F7D597FBBA")
	]
	public class ClsFactory : ClsFactory._ClsFactory
	{

		/// <summary>
		/// Set only in the constructor and shared by every NewCls* call on this instance.
		/// </summary>
		private Factory _factory;


		#region "Funciones públicas"

		// Retorna los datos del assembly en uso
		public string Nombre
		{
			get
			{
				// FullName has the form "Name, Version=..., Culture=..., PublicKeyToken=...".
				var _ri = Assembly.GetExecutingAssembly().FullName;
				return _ri.Substring(0, _ri.IndexOf(Convert.ToString(",")));
			}
		}
		public string AssemblyName
		{
			get
			{
				return Assembly.GetExecutingAssembly().FullName;
			}
		}
		public string Version
		{
			get
			{
				// Reads ProductVersion from the file at Path and trims surrounding whitespace.
				return FileVersionInfo.GetVersionInfo(Path).ProductVersion.Trim();
			}
		}
		public string Path
		{
			get
			{
				return Assembly.GetExecutingAssembly().Location;
			}
		}
		public IIni NewClsIni(string strPathIni)
		{
			// The array holds the constructor arguments in order, so the INI path is the only one
			// passed.
			Object[] ctorParms = { strPathIni };
			return _factory.CreateInstance<IIni>(ctorParms);
		}
		public IPath NewClsPath()
		{
			return _factory.CreateInstance<IPath>();
		}
		public IVersionString NewClsVersionString()
		{
			return _factory.CreateInstance<IVersionString>();
		}
		public IFtp NewClsFtp()
		{
			return _factory.CreateInstance<IFtp>();
		}
		public IHash NewClsHash()
		{
			return _factory.CreateInstance<IHash>();
		}
		public IIsxdl NewClsIsxdl()
		{
			return _factory.CreateInstance<IIsxdl>();
		}
		public IFileOP NewClsFileOP()
		{
			return _factory.CreateInstance<IFileOP>();
		}
		public IArchivos NewClsArchivos()
		{
			return _factory.CreateInstance<IArchivos>();
		}
		public ICarpetas NewClsCarpetas()
		{
			return _factory.CreateInstance<ICarpetas>();
		}
		public IInfoSO NewClsInfoSO()
		{
			return _factory.CreateInstance<IInfoSO>();
		}
		public ILog NewClsLog()
		{
			return _factory.CreateInstance<ILog>();
		}
		public IStrings NewClsStrings()
		{
			return _factory.CreateInstance<IStrings>();
		}
		public IActiveX NewClsActiveX()
		{
			return _factory.CreateInstance<IActiveX>();
		}
		public IControlesImaging NewClsControlesImaging()
		{
			return _factory.CreateInstance<IControlesImaging>();
		}
		public IComputerInfo NewClsComputerInfo()
		{
			return _factory.CreateInstance<IComputerInfo>();
		}
		#endregion

		#region "Constructor y Destructor"
		/// <summary>
		/// This is the first use of SimpleLog in this class. That use triggers its static
		/// constructor, which builds the log path and deletes old logs before these two lines are
		/// written.
		/// </summary>
		public ClsFactory() : base()
		{
			_factory = new Factory();
			SimpleLog.Log("Entrando en  constructor de ClsFactory");
			SimpleLog.Log("Saliendo de constructor de ClsFactory");
		}
		#endregion

		public const string ClassId = "D5D1D4D9-3FF2-41A3-83E0-03F7D597FBBA";

		public const string InterfaceId = "DC5CEB30-1D26-41DB-9BEB-AB3AD6C35AB9";

		public const string EventsId = "A63E6C99-C856-43A4-83F1-CF23B692A94A";

		/// <summary>
		/// Renumbering these DispIds would make clients that cached them call different members.
		/// </summary>
		[
			Guid(InterfaceId),
			ComVisible(true)
		]
		public interface _ClsFactory
		{

			// Properties:
			[DispId(1)]
			string Nombre
			{
				[DispId(1)]
				get;
			}

			[DispId(2)]
			string AssemblyName
			{
				[DispId(2)]
				get;
			}

			[DispId(3)]
			string Version
			{
				[DispId(3)]
				get;
			}

			[DispId(4)]
			string Path
			{
				[DispId(4)]
				get;
			}

			// Methods:
			[DispId(5)]
			IIni NewClsIni(string strPathIni);

			[DispId(6)]
			IPath NewClsPath();

			[DispId(7)]
			IVersionString NewClsVersionString();

			[DispId(8)]
			IFtp NewClsFtp();

			[DispId(9)]
			IHash NewClsHash();

			[DispId(10)]
			IIsxdl NewClsIsxdl();

			[DispId(11)]
			IFileOP NewClsFileOP();

			[DispId(12)]
			IArchivos NewClsArchivos();

			[DispId(13)]
			ICarpetas NewClsCarpetas();

			[DispId(14)]
			IInfoSO NewClsInfoSO();

			[DispId(15)]
			ILog NewClsLog();

			[DispId(16)]
			IStrings NewClsStrings();

			[DispId(17)]
			IActiveX NewClsActiveX();
			[DispId(18)]
			IControlesImaging NewClsControlesImaging();
			[DispId(19)]
			IComputerInfo NewClsComputerInfo();

		}
	}
}
