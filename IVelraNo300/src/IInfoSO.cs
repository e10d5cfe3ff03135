/*
 * Declares two string-returning members, and each one's separator argument defaults to a
 * semicolon.
 */
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_0
{
    [Guid("EA45E6A0-5C86-45B7-A8F5-15BFE3A7DC9D")]
    public interface IInfoSO
    {
        string ObtenerDireccionesIP(string strSeparador = ";");
        string ObtenerUltimoOctetoDireccionesIP(string strSeparador = ";");
    }
}
