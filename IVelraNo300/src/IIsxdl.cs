/*
 * Defines a six-value option enum and an interface with a one-shot URL-to-path call, plus a batch
 * API in which ClearFiles, SetOption and AddFile set up state.
 */
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_0
{
    [Guid("7291E98A-D712-49CC-A7C8-246FA789FD23")]
    public enum EnumIdxdlOption : int
    {
        Title = 0,
        Simple = 1,
        Label = 2,
        Description = 3,
        Language = 4,
        Smallwizardimage = 5
    }
    [Guid("EC0564AF-BA58-4C5C-8E27-FA6CB118415C")]
    public interface IIsxdl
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
