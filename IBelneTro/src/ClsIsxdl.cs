/*
 * Defines a six-value option enum and an interface with a one-shot URL-to-path call, plus a batch
 * API in which ClearFiles, SetOption and AddFile set up state.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("3B8582E1-AE57-4334-A25C-72A3897BFC78")]
    public enum EnumIdxdlOption : int
    {
        Title = 0,
        Simple = 1,
        Label = 2,
        Description = 3,
        Language = 4,
        Smallwizardimage = 5
    }
    [Guid("C615F22E-342F-4C1A-B2BE-02AC505E7BAA")]
    public interface ClsIsxdl
    {
        bool DescargarArchivo(string strUrl, string strPath);
        void ClearFiles();
        bool SetOption(EnumIdxdlOption OptionId, string strValue);
        void AddFile(string strUrl, string strPath);
        /// <summary>
        /// Takes no parameters, so it has no other declared input.
        /// </summary>
        bool DownloadFiles();
    }
}
