using System;
using System.Security;
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_1
{
    /// <summary>
    /// Interface para las funciones de String
    /// </summary>
    [Guid("6A966041-684D-4BDC-8032-1A969B8881EC")]
    public interface IStrings
    {
        /// <summary>
        /// Devuelve la posición del primer caracter de una cadena que resulte igual a un caracter de otra. Similar a la función Strpbrk de C++
        /// </summary>
        /// <param name="strEntrada">Cadena que se va a explorar</param>
        /// <param name="strCaracteresBusqueda">Cadena buscada</param>
        /// <returns>Devuelve cadena vacía si no se encontró o si hubo error</returns>
        string ContainsAny(string strEntrada, string strCaracteresBusqueda);
    }
}
