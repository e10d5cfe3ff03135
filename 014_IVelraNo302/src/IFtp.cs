/*
 * Declares an upload and a download that each return a bool and write text back through a ref
 * string.
 */
using System;
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_2
{
    [
    Guid("6FC5DA5C-CF51-4120-A250-9F930EA74D24")
    ]
    public interface IFtp
    {
        bool Upload2Ftp(string strPath, string strUrl, string strUsuario, string strPassword, ref string strMensajeError);
        /// <summary>
        /// The ref parameter comes before the two optional ones because optional parameters must
        /// come last. User and password default to empty strings.
        /// </summary>
        bool DownloadFromFtp(string strUrl, string strPath, ref string strMensajeError, string strUsuario = "", string strPassword = "");
    }
}
