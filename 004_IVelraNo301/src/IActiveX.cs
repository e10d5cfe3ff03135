using System;
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_1
{
    /// <summary>
    /// Interface para acceso a dll vía regsvr32
    /// </summary>
    [Guid("579FE452-478D-4007-AA02-9A23B76674F8")]
    public interface IActiveX
    {
        /// <summary>
        /// The result reports success as a boolean rather than throwing.
        /// </summary>
        bool Register(string strPath);

        /// <summary>
        /// Mirrors Register for the same DLL path.
        /// </summary>
        bool Unregister(string strPath);
    }
}
