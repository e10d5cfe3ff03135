using System;
using System.Runtime.InteropServices;
using IVelraNo_3_0_1.My;

namespace IVelraNo_3_0_1
{
    /// <summary>
    /// The values are the option identifiers passed to SetOption; keep the numbers stable.
    /// </summary>
    [Guid("121B51A9-ABD4-4D06-84A2-F8F9834E2401")]
    public enum EnumIdxdlOption : int
    {
        Title = 0, //Legend
        Simple = 1, //Is simple donwload
        Label = 2, //Title to be showed
        Description = 3, //Text to show
        Language = 4, //0 for English (Only English supported)
        Smallwizardimage = 5 //Small image for the dialog box (45x45)
    }

    /// <summary>
    /// Interface para acceso a Isxdl
    /// </summary>
    [Guid("70C48380-6D19-4DFE-AE2B-D843035B7AF3")]
    public interface IIsxdl
    {
        /// <summary>
        /// Downloads a single file, separately from the AddFile and DownloadFiles queue.
        /// </summary>
        bool DescargarArchivo(string strUrl, string strPath);
        void ClearFiles();
        /// <summary>
        /// Options are meant to be set before DownloadFiles.
        /// </summary>
        bool SetOption(EnumIdxdlOption OptionId, string strValue);
        /// <summary>
        /// Queues a file; ClearFiles empties the queue and DownloadFiles processes it.
        /// </summary>
        void AddFile(string strUrl, string strPath);
        bool DownloadFiles();
    }
}
