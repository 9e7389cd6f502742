/*
 * Initialises Versions from the command-line arguments and shows the update-check dialog modally.
 * It then calls StartDownload and returns the dialog's exit code as the process exit code.
 */
using System;
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.Versions
{
    static class Program
    {
        /// <summary>
        /// Der Haupteinstiegspunkt für die Anwendung.
        /// </summary>
        [STAThread]
        static int Main(string[] args)
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            
            Versions versions = new Versions();
            versions.InitApplication(args);
            
            frmUpdateControl frm = new frmUpdateControl(versions.ResManager);
            frm.OpenForm(versions);
            // Read after OpenForm returns, since ShowDialog blocks until the dialog closes: 1 when
            // the user ran the check, otherwise 0.
            int exitCode = frm.ExitCode;
            // Runs whether or not the web data was read in the dialog.
            versions.StartDownload();            
            versions = null;

            return exitCode;
        }
    }
}
