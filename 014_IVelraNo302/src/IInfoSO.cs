/*
 * Both methods return one string whose parts are joined by the separator, which defaults to ";".
 */
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_2
{
    [
        Guid("1BBE7EA0-D7A9-4DFB-9758-FB127983718B")

    ]

    public interface IInfoSO
    {
        string ObtenerDireccionesIP(string strSeparador = ";");
        string ObtenerUltimoOctetoDireccionesIP(string strSeparador = ";");
    }
}
