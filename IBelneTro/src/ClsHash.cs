/*
 * Declares two members taking a path; GenerarArchivoVersion's second argument defaults to
 * "version.ini".
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("FB9CB504-9488-48E4-8B11-6F8225DB0A4A")]
    public interface ClsHash
    {
        string ComputeSha1(string strPath);
        bool GenerarArchivoVersion(string strPathInstalador, string strNombreArchivoVersion = "version.ini");
    }
}
