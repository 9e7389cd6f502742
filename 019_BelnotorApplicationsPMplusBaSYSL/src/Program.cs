/*
 * Runs the BaSYS license check as a process: returns 1 only when the first argument matches the
 * expected value and the module check passes, otherwise -1.
 */
using System;
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.BaSYSLic
{
  static class Program
  {
    /// <summary>
    /// Der Haupteinstiegspunkt für die Anwendung.
    /// </summary>
    [STAThread]
    static int Main(string[] args)
    {
      int result = -1;

      try
      {
        if (args[0] == "f4a91ae5-80c2-4bcd-b5e9-569be56b93d5" && Security.CheckModule("BKWUJ1122ZWBYJ"))
        {
          result = 1;
        }

      }
      catch
      {
        // This is also reached when no argument is given, because args[0] then throws.
        MessageBox.Show("Die BaSYS-Lizenzdaten konnten nicht gelesen werden!", "Fehler - Lizenz", MessageBoxButtons.OK, MessageBoxIcon.Error);
        result = -1;
      }

      return result;
    }
  }
}
