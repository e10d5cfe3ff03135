/*
 * Declares two string-returning members whose separator argument defaults to a semicolon.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("D9F46AAB-0B58-4521-A394-7FC5B7CF0F31")]
    public interface ClsInfoSO
    {
        string ObtenerDireccionesIP(string strSeparador = ";");
        string ObtenerUltimoOctetoDireccionesIP(string strSeparador = ";");
    }
}
