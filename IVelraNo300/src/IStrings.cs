/*
 * Declares one member that takes an input string and a string of characters.
 */
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_0
{
    [Guid("6C64D179-CC3A-4261-9C10-33038C6522DE")]
    public interface IStrings
    {
        string ContainsAny(string strEntrada, string strCaracteresBusqueda);
    }
}
