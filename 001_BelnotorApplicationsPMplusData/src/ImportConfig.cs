/*
 * StartImport has an empty body and does nothing when called.
 */
using System.Data.SqlClient;

namespace Belnotor.Applications.PMplus.Data
{
    public class ImportConfig
    {
        public void StartImport()
        {
        }
    }
}
