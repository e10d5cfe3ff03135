/*
 * Declares file operations over path strings; four report their outcome as a bool and two return
 * strings.
 */
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_0
{
    [Guid("96A7443B-9CCE-4AF2-A507-F4A90B1B789D")]
    public interface IArchivos
    {
        bool Existe(string strPath);
        string GenerarRutaTemp(string strCarpeta = null);
        bool MoverArchivo(string strPathOrigen, string strPathDestino, bool bConfirmarOperacion = true);
        bool CopiarArchivo(string strPathOrigen, string strPathDestino, bool bConfirmarOperacion = true);
        /// <summary>
        /// The by-ref error message is optional with a null default, so callers may leave it out.
        /// </summary>
        bool IniciarAplicacionDocumento(string strRutaDoc, [Optional, DefaultParameterValue(null)] ref string strMensajeError);
        string SeleccionarArchivo(string strDirectorioInicial, string fileTypeFilter);
    }
}
