/*
 * Declares Register and Unregister, each taking a path and returning a bool.
 * ClsFactory.NewClsActiveX hands out instances.
 */
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_2
{
	[
		Guid("D64F66B9-9F2A-4E6A-8493-DD9C60F86556")
	]
	public interface IActiveX
	{
		bool Register(string strPath);

		bool Unregister(string strPath);


	} // IActiveX
}
