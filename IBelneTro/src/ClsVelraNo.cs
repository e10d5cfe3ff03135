/*
 * Declares the root factory contract: four read-only identity strings and fourteen New* creators,
 * one for each service interface in this namespace, of which only NewClsIni takes an argument.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("C22CC6FE-A2C0-41E2-93A4-6FB50F29C460")]
    public interface ClsVelraNo
    {
        string Nombre { get; }
        string Version { get; }
        string AssemblyName { get; }
        string Path { get; }
        /// <summary>
        /// ClsPathItems has no creator here; ClsPath.DescomponerRuta returns one.
        /// </summary>
        ClsIni NewClsIni(string strPathIni);
        ClsPath NewClsPath();
        ClsVersionString NewClsVersionString();
        ClsFtp NewClsFtp();
        ClsHash NewClsHash();
        ClsIsxdl NewClsIsxdl();
        ClsFileOP NewClsFileOP();
        ClsArchivos NewClsArchivos();
        ClsCarpetas NewClsCarpetas();
        ClsInfoSO NewClsInfoSO();
        ClsLog NewClsLog();
        ClsStrings NewClsStrings();
        ClsActiveX NewClsActiveX();
        ClsControlesImaging NewClsControlesImaging();
    }
}
