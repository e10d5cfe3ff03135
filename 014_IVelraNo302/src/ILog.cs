/*
 * Declares a settable log path and a Log method that takes one string.
 */
using System;
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_2
{
    [
        Guid("2367574F-83FB-4226-89F9-F0C38A3043E5")
    ]
    public interface ILog
    {
        string Path2Log
        {
            get;
            set;
        }
        void Log(string Cadena);
    }
}
