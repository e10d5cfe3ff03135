/*
 * Declares a single-call download plus a queued batch. Callers use ClearFiles, AddFile and
 * SetOption to prepare, then DownloadFiles.
 */
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_2
{
    [
    Guid("30326419-B5C9-4FF9-9E93-52E595130FB1")
    ]
    public interface IIsxdl
    {
        bool DescargarArchivo(string strUrl, string strPath);
        void ClearFiles();
        bool SetOption(EnumIdxdlOption OptionId, string strValue);
        void AddFile(string strUrl, string strPath);
        bool DownloadFiles();
    }
}
