/*
 * Declares folder queries: Existe returns a bool and every other member returns a path string.
 */
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_0
{
    [Guid("F1F547FE-25E9-4DA3-B8D2-8EE8C1A6F469")]
    public interface ICarpetas
    {
        bool Existe(string strPath);
        string DirectorioPadre(string strPath);
        string DirectorioRaiz(string strPath);
        /// <summary>
        /// These three take no arguments.
        /// </summary>
        string DirectorioWindows();
        string DirectorioTemp();
        string DirectorioSystem32();
        string SeleccionarCarpeta(string strTituloDialogo, string strDirInicial);
    }
}
