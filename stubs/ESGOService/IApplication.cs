// Stand-in for the licence server's COM class ESGOService.IApplication (module login of the BaSYS system),
// made by 010's CreateObject("ESGOService.IApplication"). There is no licence server here: every login is refused.
using System.Runtime.InteropServices;

namespace ESGOService
{
    [ComVisible(true), ProgId("ESGOService.IApplication")]
    public class IApplication
    {
        string system;

        /// <summary>Starts the service for a system ("BaSYS6", "BaSYS").</summary>
        public void Start(string systemName)
        {
            system = systemName;
        }

        /// <summary>Logs a licence point in; no system here holds a licence, so it is refused.</summary>
        public bool Login(int moduleId, int mode)
        {
            return false;
        }

        /// <summary>Logs a licence point out; none was ever logged in.</summary>
        public void Logout(int moduleId)
        {
        }
    }
}
