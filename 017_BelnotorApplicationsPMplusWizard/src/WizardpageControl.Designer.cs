namespace Belnotor.Applications.PMplus.Wizard
{
    partial class WizardpageControl
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private System.Windows.Forms.Panel pnlNavigate;
        public System.Windows.Forms.Button HelpButton;
        public System.Windows.Forms.Button NextButton;
        public System.Windows.Forms.Button BackButton;
        public System.Windows.Forms.Button CancelButton;
        private System.Windows.Forms.Panel pnlTop;
        private System.Windows.Forms.Label lblDescription;
        private System.Windows.Forms.Label lblTitle;
        private System.Windows.Forms.PictureBox picWizardpage;
        private System.Windows.Forms.Panel pnlMain;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip;
        private System.Windows.Forms.ToolStripMenuItem copyToolStripMenuItem;
        public System.Windows.Forms.RichTextBox ProtocolRichTextBox;
        public Belnotor.Applications.Controls.ExtendedProgressBar ProtocolProgressBar;
        public System.Windows.Forms.Button SaveButton;
        private System.Windows.Forms.SaveFileDialog rtfSaveFileDialog;
        private System.Windows.Forms.PictureBox picTarget;
        private System.Windows.Forms.Label lblInfo;
        public System.Windows.Forms.Button RepeatButton;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(WizardpageControl));
            this.pnlNavigate = new System.Windows.Forms.Panel();
            this.RepeatButton = new System.Windows.Forms.Button();
            this.SaveButton = new System.Windows.Forms.Button();
            this.HelpButton = new System.Windows.Forms.Button();
            this.NextButton = new System.Windows.Forms.Button();
            this.BackButton = new System.Windows.Forms.Button();
            this.CancelButton = new System.Windows.Forms.Button();
            this.pnlTop = new System.Windows.Forms.Panel();
            this.lblDescription = new System.Windows.Forms.Label();
            this.lblTitle = new System.Windows.Forms.Label();
            this.picWizardpage = new System.Windows.Forms.PictureBox();
            this.pnlMain = new System.Windows.Forms.Panel();
            this.lblInfo = new System.Windows.Forms.Label();
            this.picTarget = new System.Windows.Forms.PictureBox();
            this.ProtocolProgressBar = new Belnotor.Applications.Controls.ExtendedProgressBar();
            this.ProtocolRichTextBox = new System.Windows.Forms.RichTextBox();
            this.contextMenuStrip = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.copyToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.rtfSaveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.pnlNavigate.SuspendLayout();
            this.pnlTop.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picWizardpage)).BeginInit();
            this.pnlMain.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picTarget)).BeginInit();
            this.contextMenuStrip.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlNavigate
            // 
            this.pnlNavigate.BackColor = System.Drawing.SystemColors.Control;
            this.pnlNavigate.Controls.Add(this.RepeatButton);
            this.pnlNavigate.Controls.Add(this.SaveButton);
            this.pnlNavigate.Controls.Add(this.HelpButton);
            this.pnlNavigate.Controls.Add(this.NextButton);
            this.pnlNavigate.Controls.Add(this.BackButton);
            this.pnlNavigate.Controls.Add(this.CancelButton);
            this.pnlNavigate.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pnlNavigate.Location = new System.Drawing.Point(0, 322);
            this.pnlNavigate.Name = "pnlNavigate";
            this.pnlNavigate.Size = new System.Drawing.Size(540, 43);
            this.pnlNavigate.TabIndex = 17;
            // 
            // RepeatButton
            // 
            this.RepeatButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.RepeatButton.BackColor = System.Drawing.SystemColors.Control;
            this.RepeatButton.Cursor = System.Windows.Forms.Cursors.Default;
            this.RepeatButton.ForeColor = System.Drawing.SystemColors.ControlText;
            this.RepeatButton.Location = new System.Drawing.Point(181, 9);
            this.RepeatButton.Name = "RepeatButton";
            this.RepeatButton.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.RepeatButton.Size = new System.Drawing.Size(168, 25);
            this.RepeatButton.TabIndex = 21;
            this.RepeatButton.Tag = "4018";
            this.RepeatButton.Text = "Vorgang wiederholen";
            this.RepeatButton.UseVisualStyleBackColor = false;
            this.RepeatButton.Visible = false;
            this.RepeatButton.Click += new System.EventHandler(this.RepeatButton_Click);
            // 
            // SaveButton
            // 
            this.SaveButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.SaveButton.BackColor = System.Drawing.SystemColors.Control;
            this.SaveButton.Cursor = System.Windows.Forms.Cursors.Default;
            this.SaveButton.ForeColor = System.Drawing.SystemColors.ControlText;
            this.SaveButton.Location = new System.Drawing.Point(96, 9);
            this.SaveButton.Name = "SaveButton";
            this.SaveButton.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.SaveButton.Size = new System.Drawing.Size(81, 25);
            this.SaveButton.TabIndex = 20;
            this.SaveButton.Tag = "4006";
            this.SaveButton.Text = "Protokoll";
            this.SaveButton.UseVisualStyleBackColor = false;
            this.SaveButton.Visible = false;
            this.SaveButton.Click += new System.EventHandler(this.SaveButton_Click);
            // 
            // HelpButton
            // 
            this.HelpButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.HelpButton.BackColor = System.Drawing.SystemColors.Control;
            this.HelpButton.Cursor = System.Windows.Forms.Cursors.Default;
            this.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText;
            this.HelpButton.Location = new System.Drawing.Point(447, 9);
            this.HelpButton.Name = "HelpButton";
            this.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.HelpButton.Size = new System.Drawing.Size(81, 25);
            this.HelpButton.TabIndex = 19;
            this.HelpButton.Tag = "4000";
            this.HelpButton.Text = "&Hilfe";
            this.HelpButton.UseVisualStyleBackColor = false;
            this.HelpButton.Click += new System.EventHandler(this.cmdHilfe_Click);
            // 
            // NextButton
            // 
            this.NextButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.NextButton.BackColor = System.Drawing.SystemColors.Control;
            this.NextButton.Cursor = System.Windows.Forms.Cursors.Default;
            this.NextButton.ForeColor = System.Drawing.SystemColors.ControlText;
            this.NextButton.Location = new System.Drawing.Point(268, 9);
            this.NextButton.Name = "NextButton";
            this.NextButton.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.NextButton.Size = new System.Drawing.Size(81, 25);
            this.NextButton.TabIndex = 17;
            this.NextButton.Tag = "4002";
            this.NextButton.Text = "&Weiter >";
            this.NextButton.UseVisualStyleBackColor = false;
            this.NextButton.Click += new System.EventHandler(this.cmdNext_Click);
            // 
            // BackButton
            // 
            this.BackButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.BackButton.BackColor = System.Drawing.SystemColors.Control;
            this.BackButton.Cursor = System.Windows.Forms.Cursors.Default;
            this.BackButton.ForeColor = System.Drawing.SystemColors.ControlText;
            this.BackButton.Location = new System.Drawing.Point(186, 9);
            this.BackButton.Name = "BackButton";
            this.BackButton.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.BackButton.Size = new System.Drawing.Size(81, 25);
            this.BackButton.TabIndex = 16;
            this.BackButton.Tag = "4001";
            this.BackButton.Text = "< &Zurück";
            this.BackButton.UseVisualStyleBackColor = false;
            this.BackButton.Click += new System.EventHandler(this.cmdBack_Click);
            // 
            // CancelButton
            // 
            this.CancelButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.CancelButton.BackColor = System.Drawing.SystemColors.Control;
            this.CancelButton.Cursor = System.Windows.Forms.Cursors.Default;
            this.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CancelButton.Location = new System.Drawing.Point(360, 9);
            this.CancelButton.Name = "CancelButton";
            this.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.CancelButton.Size = new System.Drawing.Size(81, 25);
            this.CancelButton.TabIndex = 18;
            this.CancelButton.Tag = "4003";
            this.CancelButton.Text = "&Abbrechen";
            this.CancelButton.UseVisualStyleBackColor = false;
            this.CancelButton.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // pnlTop
            // 
            this.pnlTop.BackColor = System.Drawing.Color.White;
            this.pnlTop.Controls.Add(this.lblDescription);
            this.pnlTop.Controls.Add(this.lblTitle);
            this.pnlTop.Controls.Add(this.picWizardpage);
            this.pnlTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.pnlTop.Location = new System.Drawing.Point(0, 0);
            this.pnlTop.Name = "pnlTop";
            this.pnlTop.Size = new System.Drawing.Size(540, 66);
            this.pnlTop.TabIndex = 18;
            // 
            // lblDescription
            // 
            this.lblDescription.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblDescription.Location = new System.Drawing.Point(20, 23);
            this.lblDescription.Name = "lblDescription";
            this.lblDescription.Size = new System.Drawing.Size(432, 42);
            this.lblDescription.TabIndex = 18;
            this.lblDescription.Text = "Beschreibung";
            // 
            // lblTitle
            // 
            this.lblTitle.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblTitle.Location = new System.Drawing.Point(11, 7);
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.Size = new System.Drawing.Size(427, 16);
            this.lblTitle.TabIndex = 17;
            this.lblTitle.Text = "Titel";
            // 
            // picWizardpage
            // 
            this.picWizardpage.BackColor = System.Drawing.Color.White;
            this.picWizardpage.Dock = System.Windows.Forms.DockStyle.Right;
            this.picWizardpage.Image = global::Belnotor.Applications.PMplus.Wizard.Properties.Resources._PMplusWizard;
            this.picWizardpage.Location = new System.Drawing.Point(488, 0);
            this.picWizardpage.Name = "picWizardpage";
            this.picWizardpage.Size = new System.Drawing.Size(52, 66);
            this.picWizardpage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.picWizardpage.TabIndex = 16;
            this.picWizardpage.TabStop = false;
            // 
            // pnlMain
            // 
            this.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlMain.Controls.Add(this.lblInfo);
            this.pnlMain.Controls.Add(this.picTarget);
            this.pnlMain.Controls.Add(this.ProtocolProgressBar);
            this.pnlMain.Controls.Add(this.ProtocolRichTextBox);
            this.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlMain.Location = new System.Drawing.Point(0, 66);
            this.pnlMain.Name = "pnlMain";
            this.pnlMain.Size = new System.Drawing.Size(540, 256);
            this.pnlMain.TabIndex = 19;
            // 
            // lblInfo
            // 
            this.lblInfo.Location = new System.Drawing.Point(170, 72);
            this.lblInfo.Name = "lblInfo";
            this.lblInfo.Size = new System.Drawing.Size(334, 84);
            this.lblInfo.TabIndex = 3;
            this.lblInfo.Text = "Zusammenfassung";
            // 
            // picTarget
            // 
            this.picTarget.Dock = System.Windows.Forms.DockStyle.Left;
            this.picTarget.Image = ((System.Drawing.Image)(resources.GetObject("picTarget.Image")));
            this.picTarget.Location = new System.Drawing.Point(0, 0);
            this.picTarget.Name = "picTarget";
            this.picTarget.Size = new System.Drawing.Size(147, 254);
            this.picTarget.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.picTarget.TabIndex = 2;
            this.picTarget.TabStop = false;
            // 
            // ProtocolProgressBar
            // 
            this.ProtocolProgressBar.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.ProtocolProgressBar.CustomText = null;
            this.ProtocolProgressBar.DisplayStyle = Belnotor.Applications.Controls.ProgressBarDisplayText.Percentage;
            this.ProtocolProgressBar.DisplayText = true;
            this.ProtocolProgressBar.Location = new System.Drawing.Point(11, 230);
            this.ProtocolProgressBar.Name = "ProtocolProgressBar";
            this.ProtocolProgressBar.PositionY = 3D;
            this.ProtocolProgressBar.Size = new System.Drawing.Size(514, 16);
            this.ProtocolProgressBar.TabIndex = 1;
            this.ProtocolProgressBar.TextColor = System.Drawing.Color.Black;
            this.ProtocolProgressBar.TextFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ProtocolProgressBar.Visible = false;
            // 
            // ProtocolRichTextBox
            // 
            this.ProtocolRichTextBox.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.ProtocolRichTextBox.BackColor = System.Drawing.SystemColors.Control;
            this.ProtocolRichTextBox.ContextMenuStrip = this.contextMenuStrip;
            this.ProtocolRichTextBox.Location = new System.Drawing.Point(11, 11);
            this.ProtocolRichTextBox.Name = "ProtocolRichTextBox";
            this.ProtocolRichTextBox.ReadOnly = true;
            this.ProtocolRichTextBox.Size = new System.Drawing.Size(514, 214);
            this.ProtocolRichTextBox.TabIndex = 0;
            this.ProtocolRichTextBox.Text = "";
            this.ProtocolRichTextBox.Visible = false;
            // 
            // contextMenuStrip
            // 
            this.contextMenuStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.copyToolStripMenuItem});
            this.contextMenuStrip.Name = "contextMenuStrip";
            this.contextMenuStrip.Size = new System.Drawing.Size(122, 26);
            this.contextMenuStrip.Opening += new System.ComponentModel.CancelEventHandler(this.contextMenuStrip_Opening);
            this.contextMenuStrip.Click += new System.EventHandler(this.contextMenuStrip_Click);
            // 
            // copyToolStripMenuItem
            // 
            this.copyToolStripMenuItem.Name = "copyToolStripMenuItem";
            this.copyToolStripMenuItem.Size = new System.Drawing.Size(121, 22);
            this.copyToolStripMenuItem.Text = "Kopieren";
            // 
            // rtfSaveFileDialog
            // 
            this.rtfSaveFileDialog.Filter = "Textdateien|*.txt|Rich-Text-Format|*.rtf";
            // 
            // WizardpageControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.pnlMain);
            this.Controls.Add(this.pnlTop);
            this.Controls.Add(this.pnlNavigate);
            this.Name = "WizardpageControl";
            this.Size = new System.Drawing.Size(540, 365);
            this.Load += new System.EventHandler(this.WizardpageControl_Load);
            this.pnlNavigate.ResumeLayout(false);
            this.pnlTop.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.picWizardpage)).EndInit();
            this.pnlMain.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.picTarget)).EndInit();
            this.contextMenuStrip.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion
    }
}
