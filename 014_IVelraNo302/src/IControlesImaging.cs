/*
 * Declares per-control and all-controls operations keyed by ControlImagingEnum.
 */
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_2
{
	[
	Guid("ADF19A06-B72E-455F-AFB8-67F5B8A5F179")
	]
	public interface IControlesImaging
	{
		/// <summary>
		/// Returns two results: the bool return value and the ref bool written into the caller's
		/// variable.
		/// </summary>
		bool EsCompatible(ControlImagingEnum control, ref bool bCompatible);
		bool ActivarCompatibilidad(ControlImagingEnum control);
		bool DesactivarCompatibilidad(ControlImagingEnum control);
		bool TodosCompatibles(ref bool bCompatible);
		bool ActivarCompatibilidadTodos();
		bool DesactivarCompatibilidadTodos();
	}
}
