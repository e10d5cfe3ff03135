/*
 * Declares path string helpers. DescomponerRuta returns an IPathItems, and ComponerRuta takes one,
 * so the two methods work as a pair.
 */
using System;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic.CompilerServices;

namespace IVelraNo_3_0_2
{
    [
    Guid("1F2A67F6-E0F1-4F0E-835B-8ADCBC61A031")
    ]
    public interface IPath
    {
        string Combinar2(string strPath1, string strPath2);
        string CombinarDirArchExt(string strCarpeta, string strArchivo, string strExtension);
        /// <summary>
        /// Only the first two parts are required. The other three default to empty strings.
        /// </summary>
        string UnirPaths(string strPath1, string strPath2, string strPath3 = "", string strPath4 = "", string strPath5 = "");
        /// <summary>
        /// The bool comes first, before the path.
        /// </summary>
        string Contrabarra(bool bTerminarConCb, string strPath);
        string RutaWinWordExe { get; }
        string RutaMsAccessExe { get; }
        IPathItems DescomponerRuta(string FullPath);
        string ComponerRuta(IPathItems partesPath);
        string GetExtension(string strPath);
        string GetParentFolder(string strPath);
        string GetFileNameWithExtension(string strPath);
        string GetFileNameWithoutExtension(string strPath);
    }
}
