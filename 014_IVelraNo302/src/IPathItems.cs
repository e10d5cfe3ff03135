/*
 * Four settable strings form the value that IPath.DescomponerRuta returns and IPath.ComponerRuta
 * reads back.
 */
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_2
{
    [
    Guid("C72A0792-9730-4AAE-821B-0259DD6AA48F")
    ]
    public interface IPathItems
    {
        string Drive
        { get; set; }
        string Directory
        { get; set; }
        string FileName
        { get; set; }
        string Extension
        { get; set; }

    }
}
