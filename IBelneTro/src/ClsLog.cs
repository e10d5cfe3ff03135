/*
 * Declares a settable log path and a member that takes one string.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("83B467E9-5D51-40D0-AA23-94BDDC946103")]
    public interface ClsLog
    {
        string Path2Log { get; set; }
        void Log(string Cadena);
    }
}
