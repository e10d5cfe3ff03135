/*
 * Declares an upload and a download addressed by a URL string rather than a Uri; each returns a
 * bool and an error message by ref.
 */
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_0
{
    [Guid("24E92CAD-10C8-40B6-8847-27E876C567A4")]
    public interface IFtp
    {
        bool Upload2Ftp(string strPath, string strUrl, string strUsuario, string strPassword, ref string strMensajeError);
        bool DownloadFromFtp(string strUrl, string strPath, ref string strMensajeError, string strUsuario = "", string strPassword = "");
    }
}
