/*
 * Declares settable option properties, source and destination file lists managed by Add and Clear
 * members, and four bool-returning operations without parameters, so the properties and lists are
 * their only declared inputs.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("87ECD799-1EDA-498C-9EB4-AA567B08759B")]
    public interface ClsFileOP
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
        /// The filename is passed by ref, while AddFiles takes both names by value.
        /// </summary>
        void AddSourceFile(ref string sFilename);
        void ClearDestFiles();
        void AddDestFile(ref string sFilename);
        void ClearFiles();
        void AddFiles(string sOrigin, string sDestination);
    }
}
