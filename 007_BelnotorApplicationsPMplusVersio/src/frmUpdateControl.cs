/*
 * Asks whether to run the update search. Execute hides the dialog, has Versions read the web
 * versions XML and then the web information XML, and sets the exit code to 1. Cancel or closing
 * the window leaves the exit code at 0.
 */
using System;
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.Versions
{
    public partial class frmUpdateControl : Form
    {
        private Versions m_versions;
        private Belnotor.Applications.PMplus.Common.Resource m_res;
        int m_exitCode = 0;

        public int ExitCode
        {
            get 
            { 
                return m_exitCode; 
            }
            set 
            { 
                m_exitCode = value; 
            }
        }

        public frmUpdateControl(Common.Resource res)
        {
            InitializeComponent();

            this.m_res = res;

            this.m_res.SetControlResStringsbyControl(this as Control);
            this.m_res.SetControlResStringsbyControl(this.cmdExecute as Control);
            this.m_res.SetControlResStringsbyControl(this.cmdCancel as Control);
            this.m_res.SetControlResStringsbyControl(this.lblInfo as Control);
            this.m_res.SetControlResStringsbyControl(this.lblQuestion as Control);
        }

        /// <summary>
        /// Stores the Versions instance before ShowDialog, because cmdExecute_Click uses it.
        /// Returns only after the dialog has closed.
        /// </summary>
        public void OpenForm(Versions versions)
        {
            this.m_versions = versions;
            this.ShowDialog();
        }


        private void cmdExecute_Click(object sender, EventArgs e)
        {
            // Hides the dialog before the two reads run in this order. The exit code is set only
            // after both calls have returned.
            this.Hide();
            this.m_versions.ReadWebVersionsXml();
            this.m_versions.ReadWebInformationXml();
            this.m_exitCode = 1;
            this.Close();
        }

        private void frmUpdateControl_FormClosed(object sender, FormClosedEventArgs e)
        {
        }

        private void cmdCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
