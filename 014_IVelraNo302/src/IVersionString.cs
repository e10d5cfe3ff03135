/*
 * Declares comparisons between two version strings. Comparar returns an int and the six named
 * checks each return a bool. Two more methods read a version string from a file path.
 */
using System;
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_2
{
    [
    Guid("76318B24-652B-4B26-AB7A-E48A559A1C50")
    ]
    public interface IVersionString
    {
        int Comparar(string strVersion1, string strVersion2);
        bool MenorQue(string strVersion1, string strVersion2);
        bool MayorQue(string strVersion1, string strVersion2);
        bool MenorIgualQue(string strVersion1, string strVersion2);
        bool MayorIgualQue(string strVersion1, string strVersion2);
        bool IgualQue(string strVersion1, string strVersion2);
        bool DistintoDe(string strVersion1, string strVersion2);
        /// <summary>
        /// GetProductVersion and GetFileVersion each take a file path rather than a version string.
        /// </summary>
        string GetProductVersion(string strFilePath);
        string GetFileVersion(string strFilePath);
    }
}
