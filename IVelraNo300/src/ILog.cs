/*
 * Declares a settable log path and a member that takes one string.
 */
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_0
{
    [Guid("8EA0C7AA-5BED-4116-B206-F31D6FBFBF08")]
    public interface ILog
    {
        string Path2Log { get; set; }
        void Log(string Cadena);
    }
}
