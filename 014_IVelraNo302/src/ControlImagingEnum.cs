/*
 * Lists six imaging control kinds, numbered 1 to 6, that IControlesImaging methods take.
 */
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_2
{
	[
	Guid("6F8985D8-7796-4C0D-B57A-FDCA1B35DDCE")
	]
	public enum ControlImagingEnum
	{
		Admin = 1,
		Edit = 2,
		Scan = 3,
		Annotation = 4,
		Thumbnail = 5,
		OCR = 6
	}
}
