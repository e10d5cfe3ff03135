using System;
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_1
{
    /// <summary>
    /// Interface con la API de version.dll para acceder a las versiones de ficheros
    /// </summary>
    [Guid("E76BEC89-85F8-4CE0-923C-82D4701D78C7")]
    public interface IVersionString
    {

        ///<summary>
        ///Compara dos versiones en formato distrib.build.minor.revision. Si alguna de las versiones recibidas no cumple es formato se devolverá un error.
        ///No hay que indicar el formato de las cadenas de entrada
        ///</summary>
        ///<param name="strVersion1">Versión a comparar</param>
        ///<param name="strVersion2">Versión a la que se va comparar</param>
        ///<returns>0 si son iguales, 1 si versión 1 es mayor ques versión 2, -1 si versión 1 es menor que versión 2</returns>
        int Comparar(string strVersion1, string strVersion2);

        ///<summary>
        ///Devuelve verdadero si la primera versión es menor que la segunda
        ///</summary>
        ///<param name="strVersion1">Versión a comparar</param>
        ///<param name="strVersion2">Versión a la que se va comparar</param>
        bool MenorQue(string strVersion1, string strVersion2);
        /// <summary>
        /// Each comparison helper applies the ordering of Comparar to its two arguments.
        /// </summary>
        bool MayorQue(string strVersion1, string strVersion2);
        bool MenorIgualQue(string strVersion1, string strVersion2);
        bool MayorIgualQue(string strVersion1, string strVersion2);
        /// <summary>
        /// Equality follows Comparar rather than string equality.
        /// </summary>
        bool IgualQue(string strVersion1, string strVersion2);
        bool DistintoDe(string strVersion1, string strVersion2);

        ///<summary>
        ///Devuelve la versión de producto de un archivo
        ///</summary>
        ///<param name="strFilePath">Ruta del archivo del que hay que coger la versión de producto</param>
        ///<returns>Version del producto extraída del archivo</returns>
        string GetProductVersion(string strFilePath);
        /// <summary>
        /// File version is read separately from product version, and the two can differ.
        /// </summary>
        string GetFileVersion(string strFilePath);
    }
}
