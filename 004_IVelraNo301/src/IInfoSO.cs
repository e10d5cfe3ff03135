using System;
using System.Runtime.InteropServices;
using IVelraNo_3_0_1.My;
namespace IVelraNo_3_0_1
{
    /// <summary>
    /// Interface para acceso a informacion del SO
    /// </summary>
    [Guid("FEF5A646-29F7-4D35-882F-05B6A07E53FC")]
    public interface IInfoSO
    {
        /// <summary>
        /// The separator defaults to ";" and joins several addresses into one string.
        /// </summary>
        string ObtenerDireccionesIP(string strSeparador = ";");
        /// <summary>
        /// Takes the same separator default as ObtenerDireccionesIP.
        /// </summary>
        string ObtenerUltimoOctetoDireccionesIP(string strSeparador = ";");
    }
}
