using System;
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.PMplusIntro
{
  static class Program
  {
    /// <summary>
    /// Any argument (the setup passes one after installing) opens the start information at once.
    /// </summary>
    [STAThread]
    static void Main(string[] args)
    {
      // frmIntro reads IntroConfig.xml from the current directory; a shortcut starts it in the
      // installation folder.
      Environment.CurrentDirectory = Application.StartupPath;
      Application.EnableVisualStyles();
      Application.Run(new frmIntro(args.Length > 0));
    }
  }
}
