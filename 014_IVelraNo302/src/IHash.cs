/*
 * Declares hashing of files by path and of text, each returning a string.
 */
using System;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic.CompilerServices;

namespace IVelraNo_3_0_2
{
    [
    Guid("AB28D685-FC6B-4057-9207-569A7A016DD6")
    ]
    public interface IHash
    {
        string ComputeSha1(string strPath);
        string ComputeSha512(string strPath);
        string ComputeStringSha1(string strText);
        string ComputeStringSha512(string strText);
        /// <summary>
        /// The version file name defaults to "version.ini" when the caller omits it.
        /// </summary>
        bool GenerarArchivoVersion(string strPathInstalador, string strNombreArchivoVersion = "version.ini");
    } // IHash
}
