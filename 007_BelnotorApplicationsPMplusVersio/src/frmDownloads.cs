/*
 * Lists available downloads as an HTML page in an embedded browser control. GenerateHtmDoc builds
 * the page from a list of VersionDetails, taking its wording from hidden labels whose texts come
 * from the resource object. When a link in the page is followed, the Navigated handler puts the
 * list back and, for web PDF or TXT targets, passes the address to Process.Start; any other target
 * only gets an info message. m_htmDoc is shared by both methods, so the page can be restored after
 * every navigation.
 */
using System;
using System.Threading;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using System.IO;
using System.Net;

namespace Belnotor.Applications.PMplus.Versions
{
	public class frmDownloads : System.Windows.Forms.Form
	{
        /// <summary>
        /// Supplied by the caller and only used in the constructor to set control texts.
        /// </summary>
        private Belnotor.Applications.PMplus.Common.Resource m_res;
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.SaveFileDialog dlgTarget;
		private System.Windows.Forms.Label lblInfo;
		internal System.Windows.Forms.LinkLabel lblInternet;
		private System.Windows.Forms.Label lblManDownload;
		private System.Windows.Forms.Label lblDownload;
		private System.Windows.Forms.Label lblCancel;
        private System.Windows.Forms.Button cmdClose;
		private System.Windows.Forms.WebBrowser webCtl;
		private System.Windows.Forms.Label lblDate;
		private System.Windows.Forms.Label lblDoc;
		private System.Windows.Forms.Label lblFile;
		/// <summary>
		/// The hidden labels from here down to lblBetaVersion are never shown; GenerateHtmDoc reads
		/// their localised Text as wording for the page.
		/// </summary>
		private System.Windows.Forms.Label lblVersion;
		private System.Windows.Forms.Label lblUpdate;
		private System.Windows.Forms.Label lblInstInfo;
		private System.Windows.Forms.PictureBox pictureBox1;
		private System.Windows.Forms.Label lblBetaUpdate;
		private System.Windows.Forms.Label lblBetaVersion;

        private String m_cadVersion = String.Empty;
        /// <summary>
        /// Last page built by GenerateHtmDoc, kept so webCtl_Navigated can restore it after a link
        /// was followed.
        /// </summary>
        private String m_htmDoc = String.Empty;
        private String m_htmDocTop = "<html><head></head><body>";
        private String m_htmDocEnd = "</body></html>";
        /// <summary>
        /// In these templates '#' stands for a double quote and is swapped in GenerateHtmDoc. $A$
        /// is the visible text and $B$ the file name appended to the download site address.
        /// </summary>
        private String m_htmHeadline = "<font size=#-1#><span style=#font-family: MS Sans Serif; font-weight: bold;#>$A$<br></span></font>";
        private String m_htmLinkline = "<font size=#-1#><span style=#font-family: MS Sans Serif;#>&nbsp;&nbsp;&nbsp;<a href=#https://www.downloads.example/$B$#>$A$</a><br></span></font>";
        private String m_htmSubLine = "<font size=#-1#><span style=#font-family: MS Sans Serif;#>&nbsp;&nbsp;&nbsp;$A$<br></span></font>";
        private String m_htmLine = "<hr style=#width: 100%; height: 2px;#>";


		public frmDownloads(Common.Resource res)
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

            this.m_res = res;

            // Each call hands one control to the resource object to set its strings. The hidden
            // labels are included because GenerateHtmDoc uses their texts.
            this.m_res.SetControlResStringsbyControl(this as Control);
            this.m_res.SetControlResStringsbyControl(this.lblInfo as Control);
            this.m_res.SetControlResStringsbyControl(this.lblInstInfo as Control);
            this.m_res.SetControlResStringsbyControl(this.cmdClose as Control);
            this.m_res.SetControlResStringsbyControl(this.lblDownload as Control);
            this.m_res.SetControlResStringsbyControl(this.lblCancel as Control);
            this.m_res.SetControlResStringsbyControl(this.lblManDownload as Control);
            this.m_res.SetControlResStringsbyControl(this.lblInternet as Control);
            this.m_res.SetControlResStringsbyControl(this.lblUpdate as Control);
            this.m_res.SetControlResStringsbyControl(this.lblVersion as Control);
            this.m_res.SetControlResStringsbyControl(this.lblFile as Control);
            this.m_res.SetControlResStringsbyControl(this.lblDoc as Control);
            this.m_res.SetControlResStringsbyControl(this.lblDate as Control);
            this.m_res.SetControlResStringsbyControl(this.lblBetaVersion as Control);
            this.m_res.SetControlResStringsbyControl(this.lblBetaUpdate as Control);
        }

        /// <summary>
        /// Builds one block per item: a bold heading, an optional info line, links to the setup
        /// file and its PDF document, and a date line. A rule separates consecutive blocks.
        /// </summary>
        public void GenerateHtmDoc(List<VersionDetails> fileList)
        {
            try
            {
                // Starts from the page head on every call, so a second call replaces the page
                // rather than appending to it.
                this.m_htmDoc = this.m_htmDocTop;
                // Quotes are put in once, before the loop, so each item only fills the $A$/$B$
                // placeholders.
                string htmHeadline = this.m_htmHeadline.Replace('#', '"');
                string htmLinkline = this.m_htmLinkline.Replace('#', '"');
                string htmSubLine = this.m_htmSubLine.Replace('#', '"');
                string htmLine = this.m_htmLine.Replace('#', '"');
                // Counts items so a rule is added only between blocks: with 3 items, rules follow
                // the first and second but not the third.
                int i = 0;
                foreach (VersionDetails item in fileList)
                {
                    i++;
                    string updType = string.Empty;
                    switch (item.UpdateType)
                    {
                        case 0 :
                            updType = this.lblVersion.Text;
                            break;
                        case 1:
                            updType = this.lblUpdate.Text;
                            break;
                        case 2:
                            updType = "Servicepack";
                            break;
                        case 3:
                            updType = "Hotfix";
                            break;
                        case 4:
                            updType = this.lblBetaVersion.Text;
                            break;
                        case 5:
                            updType = this.lblBetaUpdate.Text;
                            break;
                    }

                    // Item text is HTML-encoded before insertion, so only the template's own
                    // markup stays live. With the default label texts, type 1 and version "5.2"
                    // give "PM+ Update 5.2".
                    this.m_htmDoc += htmHeadline.Replace("$A$", WebUtility.HtmlEncode("PM+ " + updType + " " + item.SetupVersion));
                    // The info line is skipped only when SetupInfo equals the empty string.
                    if (item.SetupInfo != string.Empty)
                    {
                        this.m_htmDoc += htmSubLine.Replace("$A$", WebUtility.HtmlEncode(item.SetupInfo));
                    }

                    // The document link is the setup file name with its extension changed, e.g.
                    // "setup.exe" becomes "setup.pdf".
                    string docFile = System.IO.Path.ChangeExtension(item.SetupFile, ".pdf");
                    // $A$ is filled first, then $B$ receives the bare file name, which the
                    // template appends to the download site address.
                    this.m_htmDoc += htmLinkline.Replace("$A$", WebUtility.HtmlEncode(this.lblFile.Text + ": " + item.SetupFile)).Replace("$B$", WebUtility.HtmlEncode(item.SetupFile));
                    this.m_htmDoc += htmLinkline.Replace("$A$", WebUtility.HtmlEncode(this.lblDoc.Text + ": " + docFile)).Replace("$B$", WebUtility.HtmlEncode(docFile));
                    // Formats the date with the short date pattern ("d") of the current thread's
                    // culture.
                    this.m_htmDoc += htmSubLine.Replace("$A$", WebUtility.HtmlEncode(this.lblDate.Text + ": " + item.SetupDate.ToString("d",Thread.CurrentThread.CurrentCulture)));
                    if (i < fileList.Count)
                    {
                        this.m_htmDoc += htmLine;
                    }
                }
                this.m_htmDoc += this.m_htmDocEnd;
                // Setting DocumentText loads the page through about:blank, which raises Navigated;
                // the handler ignores that address.
                this.webCtl.DocumentText = this.m_htmDoc;
                // Mono's WebBrowser has no engine and shows nothing (as with 006's ExtendedWebControl), so
                // there the list goes to the desktop's viewer as a file.
                if (Type.GetType("Mono.Runtime") != null)
                {
                    // Fixed name in the temp folder, so each call overwrites the previous file.
                    string htmFile = Path.Combine(Path.GetTempPath(), "PMplusDownloads.htm");
                    File.WriteAllText(htmFile, this.m_htmDoc, System.Text.Encoding.UTF8);
                    Common.Helper.StartDocument(htmFile);
                }
            }
            catch (Exception e)
            {
                // Any error while building the page is shown as a stop message, and the form stays
                // open.
                MessageBox.Show(e.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
        }

        private void cmdClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Runs after every navigation, including those caused by setting DocumentText.
        /// </summary>
        private void webCtl_Navigated(object sender, WebBrowserNavigatedEventArgs e)
        {
            // Skips the about:blank navigations raised by setting DocumentText here and in
            // GenerateHtmDoc. Without this check, restoring the page below would trigger the
            // handler again.
            if (this.webCtl.Url.ToString() != "about:blank")
            {
                bool fileDownload = false;
                Uri url = this.webCtl.Url;
                // Extension of the whole address: a documentation link ending "setup.pdf" gives
                // ".PDF", a setup link ending "setup.exe" gives ".EXE".
                string ext = Path.GetExtension(url.ToString()).ToUpper();
                // Only absolute http or https addresses count as file downloads.
                bool webScheme = url.IsAbsoluteUri && (url.Scheme == Uri.UriSchemeHttp || url.Scheme == Uri.UriSchemeHttps);
                if (webScheme && (ext == ".PDF" || ext == ".TXT"))
                {
                    fileDownload = true;
                }

                // Puts the list back in place of whatever page the browser navigated to, before
                // the target is opened.
                this.webCtl.DocumentText = this.m_htmDoc;

                if (fileDownload == true)
                {
                    // Hands the full address to Process.Start.
                    System.Diagnostics.Process.Start(url.ToString());
                }
                else
                {
                    // Any other link, including a setup file ending ".exe", only shows info
                    // message "6001"; the list has already been restored.
                    Common.Msg.MsgBox(Belnotor.Applications.PMplus.Common.Msg.MessageType.Info, "6001");
                }
            } 
        }

        private void frmDownloads_FormClosed(object sender, FormClosedEventArgs e)
        {
        }

        /// <summary>
        /// Opens the download site's start page.
        /// </summary>
        private void lblInternet_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            Common.Helper.StartDocument("https://www.downloads.example");
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmDownloads));
            this.dlgTarget = new System.Windows.Forms.SaveFileDialog();
            this.lblInfo = new System.Windows.Forms.Label();
            this.lblInternet = new System.Windows.Forms.LinkLabel();
            this.lblManDownload = new System.Windows.Forms.Label();
            this.lblDownload = new System.Windows.Forms.Label();
            this.lblCancel = new System.Windows.Forms.Label();
            this.cmdClose = new System.Windows.Forms.Button();
            this.webCtl = new System.Windows.Forms.WebBrowser();
            this.lblDate = new System.Windows.Forms.Label();
            this.lblDoc = new System.Windows.Forms.Label();
            this.lblFile = new System.Windows.Forms.Label();
            this.lblVersion = new System.Windows.Forms.Label();
            this.lblUpdate = new System.Windows.Forms.Label();
            this.lblInstInfo = new System.Windows.Forms.Label();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
			this.lblBetaUpdate = new System.Windows.Forms.Label();
			this.lblBetaVersion = new System.Windows.Forms.Label();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
			this.SuspendLayout();
			//
			// dlgTarget
			//
			this.dlgTarget.Filter = "Alle Dateien (*.*)|*.*";
			//
			// lblInfo
			//
			this.lblInfo.AutoSize = true;
			this.lblInfo.Location = new System.Drawing.Point(8, 50);
			this.lblInfo.Name = "lblInfo";
			this.lblInfo.Size = new System.Drawing.Size(272, 13);
			this.lblInfo.TabIndex = 4;
			this.lblInfo.Tag = "6800";
			this.lblInfo.Text = "Folgende Aktualisierungen stehen zum Download bereit:";
			//
			// lblInternet
			//
			this.lblInternet.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.lblInternet.AutoSize = true;
			this.lblInternet.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.lblInternet.Location = new System.Drawing.Point(155, 300);
			this.lblInternet.Name = "lblInternet";
			this.lblInternet.Size = new System.Drawing.Size(130, 15);
			this.lblInternet.TabIndex = 24;
			this.lblInternet.TabStop = true;
			this.lblInternet.Tag = "6810";
			this.lblInternet.Text = "www.downloads.example";
			this.lblInternet.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lblInternet_LinkClicked);
			//
			// lblManDownload
			//
			this.lblManDownload.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.lblManDownload.AutoSize = true;
			this.lblManDownload.Location = new System.Drawing.Point(9, 303);
			this.lblManDownload.Name = "lblManDownload";
			this.lblManDownload.Size = new System.Drawing.Size(140, 13);
			this.lblManDownload.TabIndex = 25;
			this.lblManDownload.Tag = "6809";
			this.lblManDownload.Text = "Download über Homepage: ";
			//
			// lblDownload
			//
			this.lblDownload.AutoSize = true;
			this.lblDownload.ForeColor = System.Drawing.Color.Maroon;
			this.lblDownload.Location = new System.Drawing.Point(372, 287);
			this.lblDownload.Name = "lblDownload";
			this.lblDownload.Size = new System.Drawing.Size(55, 13);
			this.lblDownload.TabIndex = 26;
			this.lblDownload.Tag = "6805";
			this.lblDownload.Text = "Download";
			this.lblDownload.Visible = false;
			//
			// lblCancel
			//
			this.lblCancel.AutoSize = true;
			this.lblCancel.ForeColor = System.Drawing.Color.Maroon;
			this.lblCancel.Location = new System.Drawing.Point(391, 287);
			this.lblCancel.Name = "lblCancel";
			this.lblCancel.Size = new System.Drawing.Size(59, 13);
			this.lblCancel.TabIndex = 26;
			this.lblCancel.Tag = "6806";
			this.lblCancel.Text = "Abbrechen";
			this.lblCancel.Visible = false;
			//
			// cmdClose
			//
			this.cmdClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.cmdClose.BackColor = System.Drawing.Color.White;
			this.cmdClose.Location = new System.Drawing.Point(398, 299);
			this.cmdClose.Name = "cmdClose";
			this.cmdClose.Size = new System.Drawing.Size(96, 25);
			this.cmdClose.TabIndex = 1;
			this.cmdClose.Tag = "6811";
			this.cmdClose.Text = "Schließen";
			this.cmdClose.UseVisualStyleBackColor = false;
			this.cmdClose.Click += new System.EventHandler(this.cmdClose_Click);
			//
			// webCtl
			//
			this.webCtl.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
								| System.Windows.Forms.AnchorStyles.Left)
								| System.Windows.Forms.AnchorStyles.Right)));
			this.webCtl.Location = new System.Drawing.Point(11, 67);
			this.webCtl.MinimumSize = new System.Drawing.Size(20, 20);
			this.webCtl.Name = "webCtl";
			this.webCtl.Size = new System.Drawing.Size(483, 219);
			this.webCtl.TabIndex = 27;
			this.webCtl.Navigated += new System.Windows.Forms.WebBrowserNavigatedEventHandler(this.webCtl_Navigated);
			//
			// lblDate
			//
			this.lblDate.AutoSize = true;
			this.lblDate.ForeColor = System.Drawing.Color.Maroon;
			this.lblDate.Location = new System.Drawing.Point(433, 289);
			this.lblDate.Name = "lblDate";
			this.lblDate.Size = new System.Drawing.Size(38, 13);
			this.lblDate.TabIndex = 26;
			this.lblDate.Tag = "6816";
			this.lblDate.Text = "Datum";
			this.lblDate.Visible = false;
			//
			// lblDoc
			//
			this.lblDoc.AutoSize = true;
			this.lblDoc.ForeColor = System.Drawing.Color.Maroon;
			this.lblDoc.Location = new System.Drawing.Point(455, 290);
			this.lblDoc.Name = "lblDoc";
			this.lblDoc.Size = new System.Drawing.Size(38, 13);
			this.lblDoc.TabIndex = 26;
			this.lblDoc.Tag = "6815";
			this.lblDoc.Text = "Datum";
			this.lblDoc.Visible = false;
			//
			// lblFile
			//
			this.lblFile.AutoSize = true;
			this.lblFile.ForeColor = System.Drawing.Color.Maroon;
			this.lblFile.Location = new System.Drawing.Point(477, 290);
			this.lblFile.Name = "lblFile";
			this.lblFile.Size = new System.Drawing.Size(32, 13);
			this.lblFile.TabIndex = 26;
			this.lblFile.Tag = "6814";
			this.lblFile.Text = "Datei";
			this.lblFile.Visible = false;
			//
			// lblVersion
			//
			this.lblVersion.AutoSize = true;
			this.lblVersion.ForeColor = System.Drawing.Color.Maroon;
			this.lblVersion.Location = new System.Drawing.Point(499, 290);
			this.lblVersion.Name = "lblVersion";
			this.lblVersion.Size = new System.Drawing.Size(42, 13);
			this.lblVersion.TabIndex = 26;
			this.lblVersion.Tag = "6813";
			this.lblVersion.Text = "Version";
			this.lblVersion.Visible = false;
			//
			// lblUpdate
			//
			this.lblUpdate.AutoSize = true;
			this.lblUpdate.ForeColor = System.Drawing.Color.Maroon;
			this.lblUpdate.Location = new System.Drawing.Point(521, 290);
			this.lblUpdate.Name = "lblUpdate";
			this.lblUpdate.Size = new System.Drawing.Size(42, 13);
			this.lblUpdate.TabIndex = 26;
			this.lblUpdate.Tag = "6812";
			this.lblUpdate.Text = "Update";
			this.lblUpdate.Visible = false;
			//
			// lblInstInfo
			//
			this.lblInstInfo.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
								| System.Windows.Forms.AnchorStyles.Right)));
			this.lblInstInfo.Location = new System.Drawing.Point(52, 9);
			this.lblInstInfo.Name = "lblInstInfo";
			this.lblInstInfo.Size = new System.Drawing.Size(439, 32);
			this.lblInstInfo.TabIndex = 4;
			this.lblInstInfo.Tag = "6855";
			this.lblInstInfo.Text = "Zur Installation der Updates beenden Sie bitte die aktive PM+-Sitzung! Folgen Sie" +
				" unbedingt den Hinweisen der enthaltenen Installationsanweisungen!";
			//
			// pictureBox1
			//
			this.pictureBox1.Image = global::Belnotor.Applications.PMplus.Versions.Properties.Resources.Information32;
			this.pictureBox1.Location = new System.Drawing.Point(11, 9);
			this.pictureBox1.Name = "pictureBox1";
			this.pictureBox1.Size = new System.Drawing.Size(35, 32);
			this.pictureBox1.TabIndex = 28;
			this.pictureBox1.TabStop = false;
			//
			// lblBetaUpdate
			//
			this.lblBetaUpdate.AutoSize = true;
			this.lblBetaUpdate.ForeColor = System.Drawing.Color.Maroon;
			this.lblBetaUpdate.Location = new System.Drawing.Point(311, 290);
			this.lblBetaUpdate.Name = "lblBetaUpdate";
			this.lblBetaUpdate.Size = new System.Drawing.Size(55, 13);
			this.lblBetaUpdate.TabIndex = 26;
			this.lblBetaUpdate.Tag = "6817";
			this.lblBetaUpdate.Text = "Download";
			this.lblBetaUpdate.Visible = false;
			//
			// lblBetaVersion
			//
			this.lblBetaVersion.AutoSize = true;
			this.lblBetaVersion.ForeColor = System.Drawing.Color.Maroon;
			this.lblBetaVersion.Location = new System.Drawing.Point(311, 310);
			this.lblBetaVersion.Name = "lblBetaVersion";
			this.lblBetaVersion.Size = new System.Drawing.Size(55, 13);
			this.lblBetaVersion.TabIndex = 26;
			this.lblBetaVersion.Tag = "6818";
			this.lblBetaVersion.Text = "Download";
			this.lblBetaVersion.Visible = false;
			//
			// frmDownloads
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(503, 332);
			this.Controls.Add(this.pictureBox1);
			this.Controls.Add(this.webCtl);
			this.Controls.Add(this.cmdClose);
			this.Controls.Add(this.lblUpdate);
			this.Controls.Add(this.lblVersion);
			this.Controls.Add(this.lblFile);
			this.Controls.Add(this.lblDoc);
			this.Controls.Add(this.lblDate);
			this.Controls.Add(this.lblCancel);
			this.Controls.Add(this.lblBetaVersion);
			this.Controls.Add(this.lblBetaUpdate);
			this.Controls.Add(this.lblDownload);
			this.Controls.Add(this.lblManDownload);
			this.Controls.Add(this.lblInternet);
			this.Controls.Add(this.lblInstInfo);
			this.Controls.Add(this.lblInfo);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.MinimumSize = new System.Drawing.Size(500, 300);
			this.Name = "frmDownloads";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Tag = "6802";
			this.Text = "PM+ - Downloads";
			this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.frmDownloads_FormClosed);
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();
        }
        #endregion
	}
}
