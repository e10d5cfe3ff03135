/*
 * Declares folder queries that take or return path strings. ClsFactory.NewClsCarpetas hands out
 * instances.
 */
using System;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic.CompilerServices;

namespace IVelraNo_3_0_2
{
    [
        Guid("76C79B2D-9D9D-48C8-B117-0E242D525F09")
    ]
    public interface ICarpetas
    {
        bool Existe(string strPath);
        string DirectorioPadre(string strPath);
        string DirectorioRaiz(string strPath);
        string DirectorioWindows();
        string DirectorioTemp();
        string DirectorioSystem32();
        /// <summary>
        /// Takes a dialog title and a starting folder and returns a string.
        /// </summary>
        string SeleccionarCarpeta(string strTituloDialogo, string strDirInicial);
    }
}
