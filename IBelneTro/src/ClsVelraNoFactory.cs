/*
 * Implements the root factory contract by handing every New* call to one Factory created in the
 * constructor and kept in a private field. The identity properties read the executing assembly,
 * which is the assembly holding this code and not the caller, so Nombre, AssemblyName, Path and
 * Version describe this library. Members are public and implemented implicitly, so callers can use
 * them through the interface or on the class.
 */
using System;
using System.Diagnostics;
using System.Reflection;
using InterfaceFactoryFromGAC40;

namespace IBelneTro
{
	/// <summary>
	/// Factory of the IBelneTro set, as ClsFactory of IVelraNo_3_0_1/3_0_2: each New* method asks
	/// InterfaceFactoryFromGAC40 for the highest-version class in the GAC that implements the type.
	/// </summary>
	public class ClsVelraNoFactory : ClsVelraNo
	{
		private Factory _factory;

		public string Nombre
		{
			get
			{
				// Keeps the text before the first comma of the display name, e.g. "Lib,
				// Version=..., Culture=neutral" yields "Lib".
				var _ri = Assembly.GetExecutingAssembly().FullName;
				return _ri.Substring(0, _ri.IndexOf(","));
			}
		}
		public string AssemblyName
		{
			get { return Assembly.GetExecutingAssembly().FullName; }
		}
		public string Version
		{
			// Reads the product version from the file's version resource at Path, not the assembly
			// version, and trims surrounding whitespace.
			get { return FileVersionInfo.GetVersionInfo(Path).ProductVersion.Trim(); }
		}
		public string Path
		{
			get { return Assembly.GetExecutingAssembly().Location; }
		}

		public ClsIni NewClsIni(string strPathIni)
		{
			// Unlike the other creators, this one passes the ini path on to CreateInstance in a
			// one-element object array.
			Object[] ctorParms = { strPathIni };
			return _factory.CreateInstance<ClsIni>(ctorParms);
		}
		public ClsPath NewClsPath()
		{
			return _factory.CreateInstance<ClsPath>();
		}
		public ClsVersionString NewClsVersionString()
		{
			return _factory.CreateInstance<ClsVersionString>();
		}
		public ClsFtp NewClsFtp()
		{
			return _factory.CreateInstance<ClsFtp>();
		}
		public ClsHash NewClsHash()
		{
			return _factory.CreateInstance<ClsHash>();
		}
		public ClsIsxdl NewClsIsxdl()
		{
			return _factory.CreateInstance<ClsIsxdl>();
		}
		public ClsFileOP NewClsFileOP()
		{
			return _factory.CreateInstance<ClsFileOP>();
		}
		public ClsArchivos NewClsArchivos()
		{
			return _factory.CreateInstance<ClsArchivos>();
		}
		public ClsCarpetas NewClsCarpetas()
		{
			return _factory.CreateInstance<ClsCarpetas>();
		}
		public ClsInfoSO NewClsInfoSO()
		{
			return _factory.CreateInstance<ClsInfoSO>();
		}
		public ClsLog NewClsLog()
		{
			return _factory.CreateInstance<ClsLog>();
		}
		public ClsStrings NewClsStrings()
		{
			return _factory.CreateInstance<ClsStrings>();
		}
		public ClsActiveX NewClsActiveX()
		{
			return _factory.CreateInstance<ClsActiveX>();
		}
		public ClsControlesImaging NewClsControlesImaging()
		{
			return _factory.CreateInstance<ClsControlesImaging>();
		}

		public ClsVelraNoFactory() : base()
		{
			// Every New* method dereferences _factory, so the field is set here before any of them
			// can run.
			_factory = new Factory();
		}
	}
}
