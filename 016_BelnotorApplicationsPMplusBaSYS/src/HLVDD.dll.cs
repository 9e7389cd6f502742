/*
 * Native HLVDD.DLL imports for dongle access, each returning a ushort status where zero means
 * success; callers log in before checking availability and log out afterwards.
 */
namespace Belnotor.Applications.PMplus.BaSYS;

using System.Runtime.InteropServices;

public partial class Security
{
	[DllImport("HLVDD.DLL")]
	public static extern ushort HL_LOGIN(
		ushort modad,
		ushort access,
		byte[] refkey,
		byte[] verkey);

	[DllImport("HLVDD.DLL")]
	public static extern ushort HL_LOGOUT();

	[DllImport("HLVDD.DLL")]
	public static extern ushort HL_AVAIL();

	[DllImport("HLVDD.DLL")]
	public static extern ushort HL_CODE(
		byte[] data,
		ushort count);
}
