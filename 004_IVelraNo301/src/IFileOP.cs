/*
 * Declares a COM-visible contract that combines option properties and source and destination file
 * lists with move, copy, delete and rename operations.
 */
using System;
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_1
{
    [Guid("DE552A86-F3A6-4D95-9D14-31C5763EEB5B")]
    public interface IFileOP
    {

        bool AllowUndo { get; set; }
        bool ConfirmMakeDir { get; set; }
        bool ConfirmOperation { get; set; }
        string CustomText { get; set; }

        bool IncludeDirectories { get; set; }
        int ParentWnd { get; set; }
        bool RenameOnCollision { get; set; }
        bool SilentMode { get; set; }

        bool MoveFiles();
        bool CopyFiles();
        bool DeleteFiles();
        bool RenameFiles();

        void ClearSourceFiles();
        /// <summary>
        /// The file name is passed by reference, so the callee may change the caller's variable.
        /// </summary>
        void AddSourceFile(ref string sFilename);
        void ClearDestFiles();
        void AddDestFile(ref string sFilename);

        void ClearFiles();
        void AddFiles(string sOrigin, string sDestination);
    }
}
