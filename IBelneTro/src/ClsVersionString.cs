/*
 * Declares an int-returning comparison of two version strings and six bool relations over the same
 * pair of arguments, given in the same order.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("2305FDF1-7396-42BF-98C8-02FBFDAF29DC")]
    public interface ClsVersionString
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
