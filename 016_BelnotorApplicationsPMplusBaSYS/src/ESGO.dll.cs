/*
 * Native ESGO.dll imports: ESGO_Check tests one module for a system at a path, and ESGO_State
 * fills in that system's address and type.
 */
namespace Belnotor.Applications.PMplus.BaSYS;

using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

public partial class Security
{
	[DllImport("ESGO.dll")]
	public static extern bool ESGO_Check(string SystemPath, string Systemname, string ModuleNumber);

	[DllImport("ESGO.dll")]
	public static extern bool ESGO_State(string SystemPath, string SystemName, ref int Address, ref int Type);
}
