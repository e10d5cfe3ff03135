/*
 * Declares members over one file exposed by the read-only Path and Exists properties: bool and
 * string conversion, existence checks, and reading, writing and deleting of sections and keys.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("5BEB70F5-6569-4CF8-BABE-56D3EC37F226")]
    public interface ClsIni
    {
        bool BoolFromStr(string strValor);
        string StrFromBool(bool bValor);
        string Path { get; }
        bool Exists { get; }
        bool ExisteEntrada(string sSection, string sEntry);
        bool ExisteSeccion(string sSection);
        /// <summary>
        /// sKey is optional and defaults to an empty string.
        /// </summary>
        void DeleteKey(string sSection, string sKey = "");
        void DeleteSection(string sSection);
        string ReadEntry(string sSection, string sKeyName, string sDefault = "");
        void WriteEntry(string sSection, string sKeyName, string sValue);
        string[] ReadSection(string sSection); 
        string[] ReadSections();
        string AppPath(bool backSlash = false);
    }
}
