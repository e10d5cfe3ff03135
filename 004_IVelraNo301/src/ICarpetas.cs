using System;
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_1
{
    /// <summary>
    /// Interface para acceso a las carpetas
    /// </summary>
    [Guid("E24DA3F4-36EB-4360-9519-DB438EA06EA6")]
    public interface ICarpetas
    {
        /// <summary>
        /// Same name as IArchivos.Existe but a separate contract, meant for folders.
        /// </summary>
        bool Existe(string strPath);
        /// <summary>
        /// Takes a path and returns its parent folder as a string.
        /// </summary>
        string DirectorioPadre(string strPath);

        /// <summary>
        /// Devuelve el directorio raiz de una unidad lógica de texto
        /// </summary>
        /// <param name="strPath">Ruta para la que se calcula el directorio raiz</param>
        /// <returns>Ruta del directorio raiz de la unidad lógica EN MAYUSCULAS</returns>
        string DirectorioRaiz(string strPath);


        /// <summary>
        /// Devuelve el directorio 'Windows' del sistema operativo
        /// </summary>
        /// <returns>Devuelve el directorio del Sistema Operativo</returns>
        string DirectorioWindows();

        /// <summary>
        /// Devuelve el directorio 'Temp' 
        /// </summary>
        /// <returns>Devuelve el directorio temporal (Ej: C:\Users\usuario\AppData\Local\Temp\ )</returns>
        string DirectorioTemp();

        /// <summary>
        /// Devuelve el directorio 'System32' del sistema operativo
        /// </summary>
        /// <returns>Devuelve el directorio System32 del Sistema Operativo</returns>
        string DirectorioSystem32();

        /// <summary>
        /// Muestra un diálogo que permite seleccionar una carpeta
        /// </summary>
        /// <param name="strTituloDialogo">Título con el que aparece el diálogo</param>
        /// <param name="strDirInicial">Carpeta por donde se inicia la búsqueda</param>
        /// <returns>Carpeta seleccionada o cadena vacía o ""  </returns>
        string SeleccionarCarpeta(string strTituloDialogo, string strDirInicial);
    }
}
