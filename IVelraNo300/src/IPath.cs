/*
 * Declares path string helpers and a four-part path record; DescomponerRuta returns an IPathItems
 * and ComponerRuta takes one back, converting between a full path and its parts.
 */
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_0
{
    [Guid("CA18DD51-A62E-4D17-BD78-813AA9EB9D2F")]
    public interface IPath
    {
        string Combinar2(string strPath1, string strPath2);
        string CombinarDirArchExt(string strCarpeta, string strArchivo, string strExtension);
        /// <summary>
        /// Only the first two paths are required; the other three default to empty strings.
        /// </summary>
        string UnirPaths(string strPath1, string strPath2, string strPath3 = "", string strPath4 = "", string strPath5 = "");
        /// <summary>
        /// Here the bool comes before the path, unlike in the other members.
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
    [Guid("35E325B4-6533-4DC7-A177-2077A4B38277")]
    public interface IPathItems
    {
        string Drive { get; set; }
        string Directory { get; set; }
        string FileName { get; set; }
        string Extension { get; set; }
    }
}
