using System;
using Microsoft.VisualBasic;
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_1
{
    /// <summary>
    /// Interface para acceso los ficheros
    /// </summary>
    [Guid("5D7DBDCF-AAF1-47DE-80B4-D014A7ED3369")]
    public interface IArchivos
    {
        
        /// <summary>
        /// Shares its name with ICarpetas.Existe; the two interfaces are separate COM contracts.
        /// </summary>
        bool Existe(string strPath);


        /// <summary>
        /// Devuelve la ruta temporal relativa a un directorio determinado y pueda ser empleada para crear directorios o ficheros temporales.
        /// </summary>
        /// <param name="strCarpeta">Carpeta a la que debe estar asociada la ruta temporal</param>
        /// <returns>Ruta temporal</returns>
        string GenerarRutaTemp(string strCarpeta = null);

        /// <summary>
        /// bConfirmarOperacion defaults to true, so callers that omit it get the confirming
        /// behaviour.
        /// </summary>
        bool MoverArchivo(string strPathOrigen, string strPathDestino, bool bConfirmarOperacion = true);

        /// <summary>
        /// Same default as MoverArchivo; pass false explicitly to run without confirmation.
        /// </summary>
        bool CopiarArchivo(string strPathOrigen, string strPathDestino, bool bConfirmarOperacion = true);

        /// <summary>
        /// strMensajeError is an optional ref parameter defaulting to null; COM callers may omit
        /// it.
        /// </summary>
        bool IniciarAplicacionDocumento(string strRutaDoc, [Optional, DefaultParameterValue(null)] ref string strMensajeError);
    }
}
