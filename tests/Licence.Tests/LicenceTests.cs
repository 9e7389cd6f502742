/*
 * Runs the licence program's entry point the way the runtime starts it, then checks its exit code
 * and one licence query. Every case expects a refusal: -1 with no argument, with a wrong token,
 * and even with the expected token. A false result is expected from GetPMplusLicenses. Main runs
 * on its own STA thread, and in the no-argument case a timer closes the modal error box.
 */
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace Licence.Tests
{
    public class LicenceTests
    {
        const string Token = "f4a91ae5-80c2-4bcd-b5e9-569be56b93d5"; // the token Program.Main compares

        // PMplus.BaSYSLic.exe's start: Program.Main, as the runtime calls it.
        static int RunBaSYSLic(params string[] args)
        {
            MethodInfo main = typeof(Belnotor.Applications.PMplus.BaSYSLic.Security).Assembly.EntryPoint;
            int result = 0;
            // Main gets its own thread so the apartment can be set before Start, which is the only
            // time it can be set. The thread writes result, which is read only after Join.
            var t = new Thread(() => result = (int)main.Invoke(null, new object[] { args }));
            t.SetApartmentState(ApartmentState.STA);
            t.Start();
            t.Join();
            return result;
        }

        [Fact]
        public void BaSYSLicWithoutArgumentShowsReadErrorAndRefuses()
        {
            string shown = null;
            // The error MessageBox is modal: close it once it is open.
            var closer = new System.Threading.Timer(_ =>
            {
                // The first open form is taken as the error box and its caption is recorded. The
                // form is closed through Invoke because only its owning thread may close it. The
                // timer first fires after 500 ms and then every 500 ms on a pool thread.
                foreach (Form f in Application.OpenForms)
                {
                    shown = f.Text;
                    f.Invoke((MethodInvoker)f.Close);
                    return;
                }
            }, null, 500, 500);
            int rc = RunBaSYSLic();
            // Disposed only after Main has returned, so the timer keeps polling for the whole run.
            closer.Dispose();
            Assert.Equal(-1, rc);
            Assert.Equal("Fehler - Lizenz", shown);
        }

        [Fact]
        public void BaSYSLicWithWrongTokenRefuses()
        {
            Assert.Equal(-1, RunBaSYSLic("wrong"));
        }

        [Fact]
        public void BaSYSLicWithTokenRefusesThroughLicenceCheck()
        {
            Assert.Equal(-1, RunBaSYSLic(Token));
        }

        [Fact]
        public void BaSYSLicensesAreRefused()
        {
            Assert.False(new Belnotor.Applications.PMplus.BaSYS.BaApplication().GetPMplusLicenses());
        }
    }
}
