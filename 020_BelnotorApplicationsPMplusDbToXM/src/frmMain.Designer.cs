namespace Belnotor.Applications.PMplus.DbToXML
{
    partial class frmMain
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmMain));
            this.btnStart = new System.Windows.Forms.Button();
            this.openFileDialogMdb = new System.Windows.Forms.OpenFileDialog();
            this.btnMdbFile = new System.Windows.Forms.Button();
            this.txtMdbFile = new System.Windows.Forms.TextBox();
            this.button1 = new System.Windows.Forms.Button();
            this.saveFileDialogXml = new System.Windows.Forms.SaveFileDialog();
            this.btnCancel = new System.Windows.Forms.Button();
            this.progressBarKonvert = new System.Windows.Forms.ProgressBar();
            this.lblMdbFile = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.txtXmlFile = new System.Windows.Forms.TextBox();
            this.btnXmlFile = new System.Windows.Forms.Button();
            this.txtVersion = new System.Windows.Forms.TextBox();
            this.SuspendLayout();
            // 
            // btnStart
            // 
            this.btnStart.Enabled = false;
            this.btnStart.Location = new System.Drawing.Point(247, 139);
            this.btnStart.Name = "btnStart";
            this.btnStart.Size = new System.Drawing.Size(100, 28);
            this.btnStart.TabIndex = 0;
            this.btnStart.Text = "Start";
            this.btnStart.UseVisualStyleBackColor = true;
            this.btnStart.Click += new System.EventHandler(this.btnStart_Click);
            // 
            // openFileDialogMdb
            // 
            this.openFileDialogMdb.FileName = "PMplus.mdb";
            this.openFileDialogMdb.Filter = "Konfigurations-Datenbank|PMplus.mdb";
            this.openFileDialogMdb.ValidateNames = false;
            // 
            // btnMdbFile
            // 
            this.btnMdbFile.Location = new System.Drawing.Point(422, 23);
            this.btnMdbFile.Name = "btnMdbFile";
            this.btnMdbFile.Size = new System.Drawing.Size(31, 28);
            this.btnMdbFile.TabIndex = 1;
            this.btnMdbFile.Text = "...";
            this.btnMdbFile.UseVisualStyleBackColor = true;
            this.btnMdbFile.Click += new System.EventHandler(this.btnMdbFile_Click);
            // 
            // txtMdbFile
            // 
            this.txtMdbFile.BackColor = System.Drawing.SystemColors.Control;
            this.txtMdbFile.Location = new System.Drawing.Point(10, 28);
            this.txtMdbFile.Name = "txtMdbFile";
            this.txtMdbFile.ReadOnly = true;
            this.txtMdbFile.Size = new System.Drawing.Size(406, 20);
            this.txtMdbFile.TabIndex = 2;
            // 
            // button1
            // 
            this.button1.Location = new System.Drawing.Point(27, 122);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(67, 24);
            this.button1.TabIndex = 0;
            this.button1.Text = "Start";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Visible = false;
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // saveFileDialogXml
            // 
            this.saveFileDialogXml.FileName = "PMplusDef.xml";
            this.saveFileDialogXml.Filter = "Konfigurations-Datei|*.xml";
            // 
            // btnCancel
            // 
            this.btnCancel.Location = new System.Drawing.Point(353, 139);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(100, 28);
            this.btnCancel.TabIndex = 0;
            this.btnCancel.Text = "Abbrechen";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // progressBarKonvert
            // 
            this.progressBarKonvert.Location = new System.Drawing.Point(11, 105);
            this.progressBarKonvert.Maximum = 13;
            this.progressBarKonvert.Name = "progressBarKonvert";
            this.progressBarKonvert.Size = new System.Drawing.Size(405, 11);
            this.progressBarKonvert.Step = 1;
            this.progressBarKonvert.TabIndex = 3;
            this.progressBarKonvert.Visible = false;
            // 
            // lblMdbFile
            // 
            this.lblMdbFile.AutoSize = true;
            this.lblMdbFile.Location = new System.Drawing.Point(12, 9);
            this.lblMdbFile.Name = "lblMdbFile";
            this.lblMdbFile.Size = new System.Drawing.Size(133, 13);
            this.lblMdbFile.TabIndex = 4;
            this.lblMdbFile.Text = "Konfigurations-Datenbank:";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(13, 60);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(105, 13);
            this.label1.TabIndex = 7;
            this.label1.Text = "Konfigurations-Datei:";
            // 
            // txtXmlFile
            // 
            this.txtXmlFile.BackColor = System.Drawing.SystemColors.Control;
            this.txtXmlFile.Location = new System.Drawing.Point(11, 79);
            this.txtXmlFile.Name = "txtXmlFile";
            this.txtXmlFile.ReadOnly = true;
            this.txtXmlFile.Size = new System.Drawing.Size(405, 20);
            this.txtXmlFile.TabIndex = 6;
            // 
            // btnXmlFile
            // 
            this.btnXmlFile.Location = new System.Drawing.Point(422, 74);
            this.btnXmlFile.Name = "btnXmlFile";
            this.btnXmlFile.Size = new System.Drawing.Size(31, 28);
            this.btnXmlFile.TabIndex = 5;
            this.btnXmlFile.Text = "...";
            this.btnXmlFile.UseVisualStyleBackColor = true;
            this.btnXmlFile.Click += new System.EventHandler(this.btnXmlFile_Click);
            // 
            // txtVersion
            // 
            this.txtVersion.Location = new System.Drawing.Point(126, 141);
            this.txtVersion.Name = "txtVersion";
            this.txtVersion.Size = new System.Drawing.Size(78, 20);
            this.txtVersion.TabIndex = 8;
            this.txtVersion.Text = "3.0.0";
            this.txtVersion.Visible = false;
            // 
            // frmMain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(468, 179);
            this.Controls.Add(this.txtVersion);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.txtXmlFile);
            this.Controls.Add(this.btnXmlFile);
            this.Controls.Add(this.lblMdbFile);
            this.Controls.Add(this.progressBarKonvert);
            this.Controls.Add(this.txtMdbFile);
            this.Controls.Add(this.btnMdbFile);
            this.Controls.Add(this.button1);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnStart);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.HelpButton = true;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmMain";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Konvertierung PM+-Konfigurations-Datenbank";
            this.HelpButtonClicked += new System.ComponentModel.CancelEventHandler(this.frmMain_HelpButtonClicked);
            this.Load += new System.EventHandler(this.frmMain_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private System.Windows.Forms.Button btnStart;
        private System.Windows.Forms.OpenFileDialog openFileDialogMdb;
        private System.Windows.Forms.Button btnMdbFile;
        private System.Windows.Forms.TextBox txtMdbFile;
        private System.Windows.Forms.Button button1;
        private System.Windows.Forms.SaveFileDialog saveFileDialogXml;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.ProgressBar progressBarKonvert;
        private System.Windows.Forms.Label lblMdbFile;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox txtXmlFile;
        private System.Windows.Forms.Button btnXmlFile;
        private System.Windows.Forms.TextBox txtVersion;
    }
}
