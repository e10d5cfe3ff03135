/*
 * Declares an int-returning comparison of two version strings and six bool relations over the same
 * pair of arguments, given in the same order.
 */
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_0
{
    [Guid("6B9E2601-885C-4A01-84C1-B6E98DF28D8C")]
    public interface IVersionString
    {
        int Comparar(string strVersion1, string strVersion2);
        bool MenorQue(string strVersion1, string strVersion2);
        bool MayorQue(string strVersion1, string strVersion2);
        bool MenorIgualQue(string strVersion1, string strVersion2);
        bool MayorIgualQue(string strVersion1, string strVersion2);
        bool IgualQue(string strVersion1, string strVersion2);
        bool DistintoDe(string strVersion1, string strVersion2);
    }
}
