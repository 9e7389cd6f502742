using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.DataQuery
{
    static class Program
    {
        /// <summary>
        /// PMplus.DataQuery.exe c/&lt;config&gt; a/&lt;action&gt; l/&lt;language&gt; p/&lt;path&gt; d/&lt;path&gt;
        /// [o/&lt;source&gt; s/&lt;server&gt; b/&lt;database&gt; t/&lt;table&gt;], as the Data library starts it. The
        /// values are not quoted, so a token without "x/" continues the value before it.
        /// </summary>
        [STAThread]
        static int Main(string[] args)
        {
            Dictionary<string, string> arg = new Dictionary<string, string>();
            string key = null;
            foreach (string a in args)
            {
                if (a.Length > 1 && a[1] == '/')
                    arg[key = a.Substring(0, 1)] = a.Substring(2);
                else if (key != null)
                    arg[key] += " " + a;
            }

            Application.EnableVisualStyles();
            frmConfig frm = new frmConfig(arg["l"], arg["p"]);
            if (arg.ContainsKey("o"))
                frm.InitConfigItem(arg["o"], arg["s"], arg["b"], arg["t"]);
            return frm.StartAction(arg["a"], arg["c"]) ? 1 : 0;
        }
    }
}
