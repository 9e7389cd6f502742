namespace Belnotor.Applications.PMplus.Common
{
    partial class frmPdfViewer
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
         
        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmPdfViewer));
            this.webCtl = new Belnotor.Applications.Controls.ExtendedWebControl();
            this.lblPdfDocName = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // webCtl
            // 
            this.webCtl.AppTitle = "";
            this.webCtl.Dock = System.Windows.Forms.DockStyle.Fill;
            this.webCtl.Location = new System.Drawing.Point(0, 0);
            this.webCtl.MsgError = "";
            this.webCtl.MsgNotFile = "";
            this.webCtl.Name = "webCtl";
            this.webCtl.Size = new System.Drawing.Size(569, 395);
            this.webCtl.TabIndex = 6;
            // 
            // lblPdfDocName
            // 
            this.lblPdfDocName.AutoSize = true;
            this.lblPdfDocName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(192)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.lblPdfDocName.Location = new System.Drawing.Point(138, 60);
            this.lblPdfDocName.Name = "lblPdfDocName";
            this.lblPdfDocName.Size = new System.Drawing.Size(81, 13);
            this.lblPdfDocName.TabIndex = 7;
            this.lblPdfDocName.Tag = "6905";
            this.lblPdfDocName.Text = "lblPdfDocName";
            this.lblPdfDocName.Visible = false;
            // 
            // frmPdfViewer
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(569, 395);
            this.Controls.Add(this.webCtl);
            this.Controls.Add(this.lblPdfDocName);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmPdfViewer";
            this.Tag = "6900";
            this.Text = "frmPdfViewer";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmPdfViewer_FormClosing);
            this.Load += new System.EventHandler(this.frmPdfViewer_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private Belnotor.Applications.Controls.ExtendedWebControl webCtl;
        private System.Windows.Forms.Label lblPdfDocName;
    }
}
