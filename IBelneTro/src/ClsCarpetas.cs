/*
 * Declares folder queries: Existe returns a bool and every other member returns a path string.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("0AD8EC18-B87F-4518-B878-4A37C9660F13")]
    public interface ClsCarpetas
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
