/*
 * Declares an empty class that has only a parameterless constructor.
 */
namespace Belnotor.Applications.PMplus.Data.PMplusDefDsTableAdapters {
    public class PMplusDefDs {

        public PMplusDefDs() {
        }
    }
}
