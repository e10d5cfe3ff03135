/*
 * Declares two members taking a path; GenerarArchivoVersion's second argument defaults to
 * "version.ini".
 */
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_0
{
    [Guid("E107CDFD-B1C2-4DD8-B0DB-84C3004EF41D")]
    public interface IHash
    {
        string ComputeSha1(string strPath);
        bool GenerarArchivoVersion(string strPathInstalador, string strNombreArchivoVersion = "version.ini");
    }
}
