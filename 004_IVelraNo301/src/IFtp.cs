using System;
using Microsoft.VisualBasic;
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_1
{
    /// <summary>
    /// Interface para acceso a acciones FTP
    /// </summary>
    [Guid("A8CBB1FC-7A7B-4A99-90B9-F976D4363B6A")]
    public interface IFtp
    {

        /// <summary>
        /// Sube ficheros al FTP
        /// </summary>
        /// <param name="strPath">Directorio o fichero a subir</param>
        /// <param name="strUrl">URL del ftp a donde se subirá el archivo con el siguiente formato: ftp://IP/path/arhcivo.extensión</param>
        /// <param name="strUsuario">Usuario del FTP remoto</param>
        /// <param name="strPassword">Contraseña del FTP remoto</param>
        bool Upload2Ftp(string strPath, string strUrl, string strUsuario, string strPassword, ref string strMensajeError);

        /// <summary>
        /// Parameter order differs from Upload2Ftp: URL before path, and credentials are optional
        /// and last, defaulting to empty strings.
        /// </summary>
        bool DownloadFromFtp(string strUrl, string strPath, ref string strMensajeError, string strUsuario = "", string strPassword = "");
    }
}
