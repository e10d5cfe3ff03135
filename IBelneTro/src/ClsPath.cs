/*
 * Declares path string helpers and a four-part path record; DescomponerRuta returns a ClsPathItems
 * and ComponerRuta takes one back, converting between a full path and its parts.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("8EBB41F8-E836-4CA1-9A9D-2EAB72089ADB")]
    public interface ClsPath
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
        ClsPathItems DescomponerRuta(string FullPath);
        string ComponerRuta(ClsPathItems partesPath);
        string GetExtension(string strPath);
        string GetParentFolder(string strPath);
        string GetFileNameWithExtension(string strPath);
        string GetFileNameWithoutExtension(string strPath);
    }
    [Guid("1AFF1CC4-8303-47AD-BB07-EEB7B5A911EB")]
    public interface ClsPathItems
    {
        string Drive { get; set; }
        string Directory { get; set; }
        string FileName { get; set; }
        string Extension { get; set; }
    }
}
