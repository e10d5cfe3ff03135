/*
 * Declares an upload and a download addressed by System.Uri; each returns a bool and passes an
 * error message back by ref.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("F861B601-EE84-43DD-A266-3FBC6024F378")]
    public interface ClsFtp
    {
        bool Upload2Ftp(string strPath, System.Uri uri, string strUsuario, string strPassword, ref string strMensajeError);
        bool DownloadFromFtp(System.Uri uri, string strPath, ref string strMensajeError, string strUsuario = "", string strPassword = "");
    }
}
