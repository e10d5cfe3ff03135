/*
 * Declares one member that takes an input string and a string of characters.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("DF9580DA-C8FA-49AA-8CC9-FCE8EAAEE545")]
    public interface ClsStrings
    {
        string ContainsAny(string strEntrada, string strCaracteresBusqueda);
    }
}
