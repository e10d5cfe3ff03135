/*
 * Declares two operations that each take a path string and return a bool.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("2E6BBCB8-AF0B-4D25-8CA0-CFCFD5A100BD")]
    public interface ClsActiveX
    {
        bool Register(string strPath);
        bool Unregister(string strPath);
    }
}
