using System;
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.DbToXML
{
    static class Program
    {
        /// <summary>
        /// PMplusDbToXML.exe "/s&lt;mdb file&gt;" "/t&lt;xml file&gt;" /a, as the add-in's import wizard starts it.
        /// </summary>
        [STAThread]
        static void Main(string[] args)
        {
            Application.EnableVisualStyles();
            frmMain frm = new frmMain();
            foreach (string a in args)
            {
                if (a.StartsWith("/s"))
                    frm.MdbFilename = a.Substring(2);
                else if (a.StartsWith("/t"))
                    frm.XmlFilename = a.Substring(2);
                else if (a == "/a")
                    frm.AutoStart = true;
            }
            Application.Run(frm);
        }
    }
}
