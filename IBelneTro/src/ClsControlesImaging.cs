/*
 * Defines a six-value enum of controls and an interface whose members act either on one enum value
 * or on all of them, each returning a bool.
 */
using System.Runtime.InteropServices;
namespace IBelneTro
{
    [Guid("15B01CC6-C069-4953-9D04-03051FB47F51")]
    public enum ControlImagingEnum : int
    {
        Admin = 1,
        Edit = 2,
        Scan = 3,
        Annotation = 4,
        Thumbnail = 5,
        OCR = 6
    }
    [Guid("7DFCD460-16A8-47FD-869B-A0F5042FB971")]
    public interface ClsControlesImaging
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
