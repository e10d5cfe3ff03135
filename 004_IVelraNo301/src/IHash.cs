using System;
using System.Security.Cryptography;
using System.Security;
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_1
{
    /// <summary>
    /// Interface para el cálculo de hashes de archivos
    /// </summary>
    [Guid("63186625-39EB-4033-8EA7-50076A91846A")]
    public interface IHash
    {
        /// <summary>
        /// Returns the SHA-1 of the file at the given path as a string.
        /// </summary>
        string ComputeSha1(string strPath);

        /// <summary>
        /// Genera un archivo version.ini que contendrá datos como la fecha de creación del archivo, su hash SHA1 y la versión del archivo para posterioremente ser comprobado contra el manifest.ini
        /// </summary>
        /// <param name="strPathInstalador">Ruta del instalador</param>
        /// <param name="strNombreArchivoVersion">Nombre del archivo de la versión</param>
        /// <returns>Verdadero o falso</returns>
        bool GenerarArchivoVersion(string strPathInstalador, string strNombreArchivoVersion = "version.ini");
    }
}
