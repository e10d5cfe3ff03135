using System;
using Microsoft.VisualBasic;
using System.Runtime.InteropServices;
using System.IO;

namespace IVelraNo_3_0_1
{
    /// <summary>
    /// Interface para acceso a los ficheros Ini
    /// </summary>
    [Guid("C042DB38-1343-419F-ABD2-19D0434B75D5")]
    public interface IIni
    {
        //En principio no es necesario (Se usan funciones C++ que solo admiten string)
        bool BoolFromStr(string strValor);

        //En principio no es necesario (Se usan funciones C++ que solo admiten string)
        string StrFromBool(bool bValor);

        /// <summary>
        /// Read-only; the INI file path is fixed when ClsFactory.NewClsIni creates the instance.
        /// </summary>
        string Path { get; }

        ///<summary>
        /// Indica si el fichero seleccionado existe
        ///</summary>
        ///<returns>Existe el la ruta indicada</returns>
        bool Exists { get; }

        /// <summary>
        /// Needs both section and entry; ExisteSeccion checks the section alone.
        /// </summary>
        bool ExisteEntrada(string sSection, string sEntry);
        bool ExisteSeccion(string sSection);
        /// <summary>
        /// sKey defaults to an empty string when omitted.
        /// </summary>
        void DeleteKey(string sSection, string sKey = "");

        ///<summary>
        /// Elimina la seccion especificada (clave Incluida)
        ///</summary>
        ///<param name="sSection">Sección que se va a eliminar del fichero Ini</param>
        void DeleteSection(string sSection);

        ///<summary>
        /// Obtiene el valor de una clave del fichero .Ini
        ///</summary>
        ///<param name="sSection">Sección que contiene la clave definida por el parámetro ClaveNombre</param>
        ///<param name="sKeyName">Nombre de la clave que se va a leer</param>
        ///<param name="sDefault">Valor devuelto si no es posible leer la clave definida</param>
        ///<returns>Valor de la clave</returns>
        /// <remarks>Si el valor es null devuelve el parámetro 'sDefault's</remarks>
        string ReadEntry(string sSection, string sKeyName, string sDefault = "");

        ///<summary>
        /// Actualiza el valor de una clave en una sección concreta del fichero Ini
        ///</summary>
        ///<param name="sSection">Sección que contiene la clave definida por el parámetro ClaveNombre</param>
        ///<param name="sKeyName">Nombre de la clave que se va a escribir</param>
        ///<param name="sValue">Valor que se le asiganará a la clave</param>
        void WriteEntry(string sSection, string sKeyName, string sValue);

        ///<summary>
        /// Carga los nombres de las claves que pertenecen a una sección concreta
        ///</summary>
        ///<param name="sSection">Sección a la que pertenecen las claves que se obtienen. Si no existe la devolución es nula</param>
        ///<returns>Array con las claves pertenecientes a una determinada sección</returns>
        string[] ReadSection(string sSection); 

        ///<summary>
        /// Carga los nombres de las secciones que existen en el fichero ini
        ///</summary>
        ///<returns>Array con los nombres de las secciones del fichero Ini</returns>
        string[] ReadSections();

        /// <summary>
        /// Devuelve la ruta del directorio de la aplicación que usa esta clase a través de su propiedad Reflection
        /// </summary>
        /// <param name="backSlash">Indica que la ruta esté terminada en contrabarra</param>
        /// <returns>Ruta de la aplicación</returns>
        string AppPath(bool backSlash = false);
    }
}
