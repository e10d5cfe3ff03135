/*
 * Declares two string-returning queries. ClsFactory.NewClsComputerInfo hands out instances.
 */
using System.Runtime.InteropServices;

namespace IVelraNo_3_0_2
{
	[
	Guid("4874198D-AD64-4283-84C0-061366C31CD5")
	]
	public interface IComputerInfo
	{
		string GetUniqueID();
		string GetComputerInfoAsXml();
	}
}
