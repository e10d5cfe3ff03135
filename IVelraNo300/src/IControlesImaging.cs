/*
 * Defines a six-value enum of controls and an interface whose members act either on one enum value
 * or on all of them, each returning a bool.
 */
using System.Runtime.InteropServices;
namespace IVelraNo_3_0_0
{
    [Guid("FA1E29C1-6E0F-4ABC-B4C4-F5D3AB71CD51")]
    public enum ControlImagingEnum : int
    {
        Admin = 1,
        Edit = 2,
        Scan = 3,
        Annotation = 4,
        Thumbnail = 5,
        OCR = 6
    }
    [Guid("53E4089F-4260-4E1B-8C6C-B7049C44A121")]
    public interface IControlesImaging
    {
        /// <summary>
        /// Two bools come back: the return value, and bCompatible through the ref parameter.
        /// </summary>
        bool EsCompatible(ControlImagingEnum control, ref bool bCompatible);
        bool ActivarCompatibilidad(ControlImagingEnum control);
        bool DesactivarCompatibilidad(ControlImagingEnum control);
        bool TodosCompatibles(ref bool bCompatible);
        bool ActivarCompatibilidadTodos();
        bool DesactivarCompatibilidadTodos();
    }
}
