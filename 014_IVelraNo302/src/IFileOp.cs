/*
 * Declares a stateful batch file operation. Callers set the boolean options, CustomText and
 * ParentWnd, then fill the lists with ClearFiles, AddFiles or the separate source and destination
 * methods. The parameterless MoveFiles, CopyFiles, DeleteFiles or RenameFiles call then acts on
 * that stored state.
 */
using System;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic.CompilerServices;

namespace IVelraNo_3_0_2
{
    [
        Guid("F039B3BA-3CA7-4707-8574-71850040187F")
    ]
    public interface IFileOP
    {
        // Properties:
        bool AllowUndo
        {
            get;
            set;
        }

        bool ConfirmMakeDir
        {
            get;
            set;
        }

        bool ConfirmOperation
        {
            get;
            set;
        }

        string CustomText
        {
            get;
            set;
        }

        bool IncludeDirectories
        {
            get;
            set;
        }

        /// <summary>
        /// Declared as int, so callers pass a window handle as an int value.
        /// </summary>
        int ParentWnd
        {
            get;
            set;
        }

        bool RenameOnCollision
        {
            get;
            set;
        }

        bool SilentMode
        {
            get;
            set;
        }

        // Methods:
        bool MoveFiles();

        bool CopyFiles();

        bool DeleteFiles();

        bool RenameFiles();

        void ClearSourceFiles();

        /// <summary>
        /// Passed by ref, so the implementation can change the caller's string.
        /// </summary>
        void AddSourceFile(ref string sFilename);

        void ClearDestFiles();

        void AddDestFile(ref string sFilename);

        void ClearFiles();

        void AddFiles(string sOrigin, string sDestination);
    }
}
