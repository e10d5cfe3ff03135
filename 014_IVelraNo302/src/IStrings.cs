/*
 * Declares one method that takes an input string and a string of search characters and returns a
 * string.
 */
using System.Runtime.InteropServices;
using Microsoft.VisualBasic.CompilerServices;

namespace IVelraNo_3_0_2
{
    [
    Guid("DCAB9F19-41F3-4DA4-92B2-F93ADEE63100")
    ]
    public interface IStrings
    {
        string ContainsAny(string strEntrada, string strCaracteresBusqueda);
    }
}
