using System;
using System.Runtime.InteropServices;
using IVelraNo_3_0_1.My;

namespace IVelraNo_3_0_1
{
    /// <summary>
    /// Interface para acceso a los ficheros de Log
    /// </summary>
    [Guid("8B9915F5-59D2-4714-8CE0-A1F519189804")]
    public interface ILog
    {
        /// <summary>
        /// Read-write, so the log destination can change between calls to Log.
        /// </summary>
        string Path2Log { get; set; }
        /// <summary>
        /// Writes one message to the file given by Path2Log.
        /// </summary>
        void Log(string Cadena);
    }
}
