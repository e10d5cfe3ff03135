using System;
using Microsoft.VisualBasic;
using System.Security;
using System.Runtime.InteropServices;
using System.IO;
using IVelraNo_3_0_1.My;

namespace IVelraNo_3_0_1
{
    /// <summary>
    /// Interface para acceso a las rutas de ficheros
    /// </summary>
    [Guid("2DEE45FB-7AE3-4FB2-9F5A-8D99984AC893")]
    public interface IPath
    {
        /// <summary>
        /// Joins exactly two paths; UnirPaths joins from two up to five.
        /// </summary>
        string Combinar2(string strPath1, string strPath2);
        /// <summary>
        /// Builds a full path from folder, file name and extension.
        /// </summary>
        string CombinarDirArchExt(string strCarpeta, string strArchivo, string strExtension);

        /// <summary>
        /// Optional segments default to empty strings, so callers pass only the parts they need.
        /// </summary>
        string UnirPaths(string strPath1, string strPath2, string strPath3 = "", string strPath4 = "", string strPath5 = "");

        /// <summary>
        /// Todas las rutas que empleemos en TS (al menos desde las funciones ansi de la DLL) 
        /// deberán tener doble contrabarra.
        /// </summary>
        /// <param name="bTerminarConCb">Determina si la ruta resultante debe acabar o no con una contrabarra</param>
        /// <param name="strPath">Ruta de origen de la cual cambiar las contrabarras por doble contrabarra</param>
        /// <returns>Ruta resultante</returns>
        string Contrabarra(bool bTerminarConCb, string strPath);

        //"C:\Program Files\Microsoft Office\Office12"
        string RutaWinWordExe { get; }
        //"C:\Archivos de programa\Microsoft Office\Office12\MSACCESS.EXE"
        string RutaMsAccessExe { get; }

        /// <summary>
        /// Splits a path into the drive, directory, file name and extension parts of IPathItems.
        /// </summary>
        IPathItems DescomponerRuta(string FullPath);
       
        /// <summary>
        /// Inverse of DescomponerRuta; it rebuilds a path from the same four parts.
        /// </summary>
        string ComponerRuta(IPathItems partesPath);

        /// <summary>
        /// Each Get* helper takes a path string and returns one piece of it.
        /// </summary>
        string GetExtension(string strPath);

        string GetParentFolder(string strPath);

        string GetFileNameWithExtension(string strPath);

        string GetFileNameWithoutExtension(string strPath);
    }

        /// <summary>
    /// Interface para acceso a las rutas de ficheros
    /// </summary>
    [Guid("426CD995-CF76-4FDA-88FC-B9327351D03B")]
    public interface IPathItems
    {
        /// <summary>
        /// Read-write, so a caller can change parts before passing them to ComponerRuta.
        /// </summary>
        string Drive { get; set; }
        string Directory { get; set; }
        string FileName { get; set; }
        string Extension { get; set; }
    }
}
