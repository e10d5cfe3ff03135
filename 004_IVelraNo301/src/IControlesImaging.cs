/*
 * Declares COM-visible contracts for checking and switching the compatibility of six imaging
 * controls, one at a time by enum value or all together.
 */
using System;
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_1
{
    /// <summary>
    /// The fixed Guid and explicit values 1 to 6 keep the enum's identity and numbers stable for
    /// COM callers.
    /// </summary>
    [Guid("7B5C90E0-4D51-4A76-8460-2DAF92E3DAFD")]
    public enum ControlImagingEnum : int
    {
        Admin = 1,
        Edit = 2,
        Scan = 3,
        Annotation = 4,
        Thumbnail = 5,
        OCR = 6
    }
    /// <summary>
    /// Interface para acceso a los componentes de imaging de Windows
    /// </summary>
    [Guid("C9049C67-CB8A-437F-9F85-D176F93C4CE3")]
    public interface IControlesImaging
    {
        /// <summary>
        /// Returns a bool and also passes a result back through the ref bCompatible argument.
        /// </summary>
        bool EsCompatible(ControlImagingEnum control, ref bool bCompatible);
        bool ActivarCompatibilidad(ControlImagingEnum control);
        bool DesactivarCompatibilidad(ControlImagingEnum control);
        bool TodosCompatibles(ref bool bCompatible);
        bool ActivarCompatibilidadTodos();
        bool DesactivarCompatibilidadTodos();

    }
}
