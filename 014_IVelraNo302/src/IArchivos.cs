/*
 * Declares file operations over path strings and returns bool results. ClsFactory.NewClsArchivos
 * hands out instances.
 */
using System;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic.CompilerServices;

namespace IVelraNo_3_0_2
{
    [
        Guid("35C0B4C3-322F-43AA-BB97-AB208C304FC2")
    ]
    public interface IArchivos
    {
        bool Existe(string strPath);
        string GenerarRutaTemp(string strCarpeta = null);
        bool MoverArchivo(string strPathOrigen, string strPathDestino, bool bConfirmarOperacion = true);
        bool CopiarArchivo(string strPathOrigen, string strPathDestino, bool bConfirmarOperacion = true);
        /// <summary>
        /// The parameter is optional for COM callers, with a null default. Because it is ref, the
        /// implementation can write back into the caller's variable.
        /// </summary>
        bool IniciarAplicacionDocumento(string strRutaDoc, [Optional][DefaultParameterValue((string)null)] ref string strMensajeError);
    }
}
