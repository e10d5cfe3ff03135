/*
 * Declares file operations over path strings; four report their outcome as a bool and two return
 * strings.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("0E9662DA-4AF7-4159-8D57-13A349AAC35F")]
    public interface ClsArchivos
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
