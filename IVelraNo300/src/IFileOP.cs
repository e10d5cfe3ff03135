/*
 * Declares settable option properties, source and destination file lists managed by Add and Clear
 * members, and four bool-returning operations without parameters, so the properties and lists are
 * their only declared inputs.
 */
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_0
{
    [Guid("5EAA2B35-7BAD-4341-A66C-C0AD88FCB8EA")]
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
        /// The filename is passed by ref, while AddFiles takes both names by value.
        /// </summary>
        void AddSourceFile(ref string sFilename);
        void ClearDestFiles();
        void AddDestFile(ref string sFilename);
        void ClearFiles();
        void AddFiles(string sOrigin, string sDestination);
    }
}
