// Stand-in for the licence server's COM class BaSYSDLL.IBaSYSDLL (version, protection, module unlock, help),
// made by 010's CreateObject("BaSYSDLL.IBaSYSDLL"). No BaSYS system is installed here: it refuses every licence.
using System.Runtime.InteropServices;

namespace BaSYSDLL
{
    [ComVisible(true), ProgId("BaSYSDLL.IBaSYSDLL")]
    public class IBaSYSDLL
    {
        /// <summary>Version of the installed BaSYS system; none is installed.</summary>
        public string GetCurVersion()
        {
            return "";
        }

        /// <summary>Is the system protected by a valid dongle? No dongle here.</summary>
        public bool Protection()
        {
            return false;
        }

        /// <summary>Is the module unlocked? No module is unlocked here.</summary>
        public bool ValidLicense(string ModulNr, int Flag)
        {
            return false;
        }

        /// <summary>Opens the help; there is no help file of an installed system, so nothing is shown (0).</summary>
        public short HelpStart(int hWnd, string appName, string sprung, string hlpFile, int uCommand)
        {
            return 0;
        }
    }
}
