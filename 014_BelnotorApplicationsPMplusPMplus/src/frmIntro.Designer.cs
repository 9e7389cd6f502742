namespace Belnotor.Applications.PMplus.PMplusIntro
{
  partial class frmIntro
  {
    /// <summary>
    /// Required designer variable.
    /// </summary>
    private System.ComponentModel.IContainer components = null;

    /// <summary>
    /// Clean up any resources being used.
    /// </summary>
    /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    protected override void Dispose(bool disposing)
    {
      if (disposing && (components != null))
      {
        components.Dispose();
      }
      base.Dispose(disposing);
    }

    #region Windows Form Designer generated code

    /// <summary>
    /// Required method for Designer support - do not modify
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
      this.components = new System.ComponentModel.Container();
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmIntro));
      this.tsmDemo = new System.Windows.Forms.ToolStripMenuItem();
      this.ttpMain = new System.Windows.Forms.ToolTip(this.components);
      this.mnuImport = new Belnotor.Applications.Controls.ExtendedLabelMenuItem();
      this.panel5 = new System.Windows.Forms.Panel();
      this.lblSubTitle = new System.Windows.Forms.Label();
      this.lblInfo = new System.Windows.Forms.Label();
      this.lblTitel = new System.Windows.Forms.Label();
      this.panel6 = new System.Windows.Forms.Panel();
      this.lblInternet = new System.Windows.Forms.LinkLabel();
      this.lblEMail = new System.Windows.Forms.LinkLabel();
      this.label2 = new System.Windows.Forms.Label();
      this.txtLanguage = new System.Windows.Forms.TextBox();
      this.panel7 = new System.Windows.Forms.Panel();
      this.mnuLicense = new Belnotor.Applications.Controls.ExtendedLabelMenuItem();
      this.mnuDoc = new Belnotor.Applications.Controls.ExtendedLabelMenuItem();
      this.cboVersions = new System.Windows.Forms.ComboBox();
      this.mnuConfig = new Belnotor.Applications.Controls.ExtendedLabelMenuItem();
      this.mnuSetup = new Belnotor.Applications.Controls.ExtendedLabelMenuItem();
      this.pictureBox1 = new System.Windows.Forms.PictureBox();
      this.mstMain = new System.Windows.Forms.MenuStrip();
      this.tsmFile = new System.Windows.Forms.ToolStripMenuItem();
      this.tsmEnd = new System.Windows.Forms.ToolStripMenuItem();
      this.tsmAction = new System.Windows.Forms.ToolStripMenuItem();
      this.tsmSetup = new System.Windows.Forms.ToolStripMenuItem();
      this.tsmConfig = new System.Windows.Forms.ToolStripMenuItem();
      this.toolStripSeparator5 = new System.Windows.Forms.ToolStripSeparator();
      this.tsmLicense = new System.Windows.Forms.ToolStripMenuItem();
      this.toolStripSeparator6 = new System.Windows.Forms.ToolStripSeparator();
      this.tsmImport = new System.Windows.Forms.ToolStripMenuItem();
      this.tsmHelp = new System.Windows.Forms.ToolStripMenuItem();
      this.tsmDoc = new System.Windows.Forms.ToolStripMenuItem();
      this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
      this.tsmInfo = new System.Windows.Forms.ToolStripMenuItem();
      this.pictureBox2 = new System.Windows.Forms.PictureBox();
      this.lblVideoQuest = new System.Windows.Forms.Label();
      this.lblVideoTitle = new System.Windows.Forms.Label();
      this.lblVideoQuest1 = new System.Windows.Forms.Label();
      this.panel5.SuspendLayout();
      this.panel6.SuspendLayout();
      this.panel7.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
      this.mstMain.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).BeginInit();
      this.SuspendLayout();
      // 
      // tsmDemo
      // 
      this.tsmDemo.Name = "tsmDemo";
      this.tsmDemo.Size = new System.Drawing.Size(198, 22);
      this.tsmDemo.Tag = "10113";
      this.tsmDemo.Text = "Demo-Lizenz anfordern";
      this.tsmDemo.Visible = false;
      // 
      // mnuImport
      // 
      this.mnuImport.BackColor = System.Drawing.Color.White;
      this.mnuImport.ColorOff = System.Drawing.Color.White;
      this.mnuImport.ColorOn = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(64)))));
      this.mnuImport.Cursor = System.Windows.Forms.Cursors.Hand;
      this.mnuImport.File = "";
      this.mnuImport.FileError = Belnotor.Applications.Controls.ExtendedLabelMenuItem.ErrorType.None;
      this.mnuImport.FileErrorInfo = "";
      this.mnuImport.FileErrorTitle = "";
      this.mnuImport.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.mnuImport.ForeColor = System.Drawing.Color.White;
      this.mnuImport.Image = ((System.Drawing.Image)(resources.GetObject("mnuImport.Image")));
      this.mnuImport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
      this.mnuImport.ImageOff = ((System.Drawing.Image)(resources.GetObject("mnuImport.ImageOff")));
      this.mnuImport.ImageOn = ((System.Drawing.Image)(resources.GetObject("mnuImport.ImageOn")));
      this.mnuImport.InsertText = " ";
      this.mnuImport.Location = new System.Drawing.Point(10, 200);
      this.mnuImport.Name = "mnuImport";
      this.mnuImport.Size = new System.Drawing.Size(313, 36);
      this.mnuImport.TabIndex = 11;
      this.mnuImport.Tag = "10108";
      this.mnuImport.Text = " Konfigurationen PM+ 2.x importieren";
      this.mnuImport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
      // 
      // panel5
      // 
      this.panel5.BackColor = System.Drawing.Color.White;
      this.panel5.Controls.Add(this.lblSubTitle);
      this.panel5.Controls.Add(this.lblInfo);
      this.panel5.Controls.Add(this.lblTitel);
      this.panel5.ForeColor = System.Drawing.Color.Black;
      this.panel5.Location = new System.Drawing.Point(0, 27);
      this.panel5.Name = "panel5";
      this.panel5.Size = new System.Drawing.Size(459, 99);
      this.panel5.TabIndex = 19;
      // 
      // lblSubTitle
      // 
      this.lblSubTitle.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.lblSubTitle.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(70)))));
      this.lblSubTitle.Location = new System.Drawing.Point(8, 22);
      this.lblSubTitle.Name = "lblSubTitle";
      this.lblSubTitle.Size = new System.Drawing.Size(448, 25);
      this.lblSubTitle.TabIndex = 1;
      this.lblSubTitle.Tag = "10201";
      this.lblSubTitle.Text = "PM+ Begrüßungsbildschirm";
      // 
      // lblInfo
      // 
      this.lblInfo.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.lblInfo.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(30)))));
      this.lblInfo.Location = new System.Drawing.Point(10, 44);
      this.lblInfo.Name = "lblInfo";
      this.lblInfo.Size = new System.Drawing.Size(369, 50);
      this.lblInfo.TabIndex = 0;
      this.lblInfo.Tag = "10202";
      this.lblInfo.Text = "Zur PM+ Einrichtung arbeiten Sie die einzelnen Aktionen von oben nach unten ab. K" +
    "licken Sie bitte auf den entsprechenden Schalter und folgen den Anweisungen.";
      // 
      // lblTitel
      // 
      this.lblTitel.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.lblTitel.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(70)))));
      this.lblTitel.Location = new System.Drawing.Point(5, 3);
      this.lblTitel.Name = "lblTitel";
      this.lblTitel.Size = new System.Drawing.Size(396, 25);
      this.lblTitel.TabIndex = 0;
      this.lblTitel.Tag = "10200";
      this.lblTitel.Text = "PM+ Begrüßungsbildschirm";
      // 
      // panel6
      // 
      this.panel6.Controls.Add(this.lblInternet);
      this.panel6.Controls.Add(this.lblEMail);
      this.panel6.Controls.Add(this.label2);
      this.panel6.Location = new System.Drawing.Point(0, 369);
      this.panel6.Name = "panel6";
      this.panel6.Size = new System.Drawing.Size(327, 62);
      this.panel6.TabIndex = 21;
      // 
      // lblInternet
      // 
      this.lblInternet.AutoSize = true;
      this.lblInternet.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(34)))));
      this.lblInternet.LinkColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(50)))));
      this.lblInternet.Location = new System.Drawing.Point(9, 42);
      this.lblInternet.Name = "lblInternet";
      this.lblInternet.Size = new System.Drawing.Size(111, 13);
      this.lblInternet.TabIndex = 28;
      this.lblInternet.TabStop = true;
      this.lblInternet.Tag = "2105";
      this.lblInternet.Text = "www.engineering-office.example";
      this.lblInternet.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lblInternet_LinkClicked);
      // 
      // lblEMail
      // 
      this.lblEMail.AutoSize = true;
      this.lblEMail.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(34)))));
      this.lblEMail.LinkColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(50)))));
      this.lblEMail.Location = new System.Drawing.Point(9, 27);
      this.lblEMail.Name = "lblEMail";
      this.lblEMail.Size = new System.Drawing.Size(105, 13);
      this.lblEMail.TabIndex = 29;
      this.lblEMail.TabStop = true;
      this.lblEMail.Tag = "2106";
      this.lblEMail.Text = "info@engineering-office.example";
      this.lblEMail.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lblEMail_LinkClicked);
      // 
      // label2
      // 
      this.label2.BackColor = System.Drawing.Color.Transparent;
      this.label2.Cursor = System.Windows.Forms.Cursors.Default;
      this.label2.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.label2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(34)))));
      this.label2.Location = new System.Drawing.Point(10, 9);
      this.label2.Name = "label2";
      this.label2.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.label2.Size = new System.Drawing.Size(148, 22);
      this.label2.TabIndex = 27;
      this.label2.Text = "Ing.-Büro Muster";
      // 
      // txtLanguage
      // 
      this.txtLanguage.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
      this.txtLanguage.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.txtLanguage.ForeColor = System.Drawing.Color.Maroon;
      this.txtLanguage.Location = new System.Drawing.Point(637, 23);
      this.txtLanguage.Name = "txtLanguage";
      this.txtLanguage.Size = new System.Drawing.Size(36, 20);
      this.txtLanguage.TabIndex = 22;
      this.txtLanguage.Text = "DE";
      this.txtLanguage.Visible = false;
      // 
      // panel7
      // 
      this.panel7.BackColor = System.Drawing.Color.White;
      this.panel7.Controls.Add(this.mnuLicense);
      this.panel7.Controls.Add(this.mnuImport);
      this.panel7.Controls.Add(this.mnuDoc);
      this.panel7.Controls.Add(this.cboVersions);
      this.panel7.Controls.Add(this.mnuConfig);
      this.panel7.Controls.Add(this.mnuSetup);
      this.panel7.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(64)))));
      this.panel7.Location = new System.Drawing.Point(0, 123);
      this.panel7.Name = "panel7";
      this.panel7.Size = new System.Drawing.Size(327, 241);
      this.panel7.TabIndex = 23;
      // 
      // mnuLicense
      // 
      this.mnuLicense.BackColor = System.Drawing.Color.White;
      this.mnuLicense.ColorOff = System.Drawing.Color.White;
      this.mnuLicense.ColorOn = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(64)))));
      this.mnuLicense.Cursor = System.Windows.Forms.Cursors.Hand;
      this.mnuLicense.File = "";
      this.mnuLicense.FileError = Belnotor.Applications.Controls.ExtendedLabelMenuItem.ErrorType.None;
      this.mnuLicense.FileErrorInfo = "";
      this.mnuLicense.FileErrorTitle = "";
      this.mnuLicense.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.mnuLicense.ForeColor = System.Drawing.Color.White;
      this.mnuLicense.Image = ((System.Drawing.Image)(resources.GetObject("mnuLicense.Image")));
      this.mnuLicense.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
      this.mnuLicense.ImageOff = ((System.Drawing.Image)(resources.GetObject("mnuLicense.ImageOff")));
      this.mnuLicense.ImageOn = ((System.Drawing.Image)(resources.GetObject("mnuLicense.ImageOn")));
      this.mnuLicense.InsertText = " ";
      this.mnuLicense.Location = new System.Drawing.Point(10, 154);
      this.mnuLicense.Name = "mnuLicense";
      this.mnuLicense.Size = new System.Drawing.Size(313, 36);
      this.mnuLicense.TabIndex = 17;
      this.mnuLicense.Tag = "10104";
      this.mnuLicense.Text = " Lizenzierung ausführen";
      this.mnuLicense.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
      this.mnuLicense.Click += new System.EventHandler(this.mnuLicense_Click);
      // 
      // mnuDoc
      // 
      this.mnuDoc.BackColor = System.Drawing.Color.White;
      this.mnuDoc.ColorOff = System.Drawing.Color.White;
      this.mnuDoc.ColorOn = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(64)))));
      this.mnuDoc.Cursor = System.Windows.Forms.Cursors.Hand;
      this.mnuDoc.File = "";
      this.mnuDoc.FileError = Belnotor.Applications.Controls.ExtendedLabelMenuItem.ErrorType.None;
      this.mnuDoc.FileErrorInfo = "";
      this.mnuDoc.FileErrorTitle = "";
      this.mnuDoc.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.mnuDoc.ForeColor = System.Drawing.Color.White;
      this.mnuDoc.Image = ((System.Drawing.Image)(resources.GetObject("mnuDoc.Image")));
      this.mnuDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
      this.mnuDoc.ImageOff = ((System.Drawing.Image)(resources.GetObject("mnuDoc.ImageOff")));
      this.mnuDoc.ImageOn = ((System.Drawing.Image)(resources.GetObject("mnuDoc.ImageOn")));
      this.mnuDoc.InsertText = " ";
      this.mnuDoc.Location = new System.Drawing.Point(10, 6);
      this.mnuDoc.Name = "mnuDoc";
      this.mnuDoc.Size = new System.Drawing.Size(313, 36);
      this.mnuDoc.TabIndex = 16;
      this.mnuDoc.Tag = "10101";
      this.mnuDoc.Text = " Starthinweise";
      this.mnuDoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
      // 
      // cboVersions
      // 
      this.cboVersions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.cboVersions.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(64)))));
      this.cboVersions.FormattingEnabled = true;
      this.cboVersions.Location = new System.Drawing.Point(12, 54);
      this.cboVersions.Name = "cboVersions";
      this.cboVersions.Size = new System.Drawing.Size(299, 21);
      this.cboVersions.TabIndex = 15;
      this.cboVersions.Tag = "10106";
      this.cboVersions.SelectedIndexChanged += new System.EventHandler(this.cboVersions_TextChanged);
      // 
      // mnuConfig
      // 
      this.mnuConfig.BackColor = System.Drawing.Color.White;
      this.mnuConfig.ColorOff = System.Drawing.Color.White;
      this.mnuConfig.ColorOn = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(64)))));
      this.mnuConfig.Cursor = System.Windows.Forms.Cursors.Hand;
      this.mnuConfig.File = "";
      this.mnuConfig.FileError = Belnotor.Applications.Controls.ExtendedLabelMenuItem.ErrorType.None;
      this.mnuConfig.FileErrorInfo = "";
      this.mnuConfig.FileErrorTitle = "";
      this.mnuConfig.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.mnuConfig.ForeColor = System.Drawing.Color.White;
      this.mnuConfig.Image = ((System.Drawing.Image)(resources.GetObject("mnuConfig.Image")));
      this.mnuConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
      this.mnuConfig.ImageOff = ((System.Drawing.Image)(resources.GetObject("mnuConfig.ImageOff")));
      this.mnuConfig.ImageOn = ((System.Drawing.Image)(resources.GetObject("mnuConfig.ImageOn")));
      this.mnuConfig.InsertText = " ";
      this.mnuConfig.Location = new System.Drawing.Point(10, 108);
      this.mnuConfig.Name = "mnuConfig";
      this.mnuConfig.Size = new System.Drawing.Size(313, 36);
      this.mnuConfig.TabIndex = 14;
      this.mnuConfig.Tag = "10107";
      this.mnuConfig.Text = " AutoCAD für PM+ konfigurieren";
      this.mnuConfig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
      // 
      // mnuSetup
      // 
      this.mnuSetup.BackColor = System.Drawing.Color.White;
      this.mnuSetup.ColorOff = System.Drawing.Color.White;
      this.mnuSetup.ColorOn = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(64)))));
      this.mnuSetup.Cursor = System.Windows.Forms.Cursors.Hand;
      this.mnuSetup.File = "";
      this.mnuSetup.FileError = Belnotor.Applications.Controls.ExtendedLabelMenuItem.ErrorType.None;
      this.mnuSetup.FileErrorInfo = "";
      this.mnuSetup.FileErrorTitle = "";
      this.mnuSetup.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.mnuSetup.ForeColor = System.Drawing.Color.White;
      this.mnuSetup.Image = ((System.Drawing.Image)(resources.GetObject("mnuSetup.Image")));
      this.mnuSetup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
      this.mnuSetup.ImageOff = ((System.Drawing.Image)(resources.GetObject("mnuSetup.ImageOff")));
      this.mnuSetup.ImageOn = ((System.Drawing.Image)(resources.GetObject("mnuSetup.ImageOn")));
      this.mnuSetup.InsertText = " ";
      this.mnuSetup.Location = new System.Drawing.Point(10, 76);
      this.mnuSetup.Name = "mnuSetup";
      this.mnuSetup.Size = new System.Drawing.Size(313, 36);
      this.mnuSetup.TabIndex = 13;
      this.mnuSetup.Tag = "10105";
      this.mnuSetup.Text = " PM+ Setup ausführen";
      this.mnuSetup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
      // 
      // pictureBox1
      // 
      this.pictureBox1.Cursor = System.Windows.Forms.Cursors.Hand;
      this.pictureBox1.Image = global::Belnotor.Applications.PMplus.PMplusIntro.Properties.Resources.Hintergrund;
      this.pictureBox1.Location = new System.Drawing.Point(329, 121);
      this.pictureBox1.Name = "pictureBox1";
      this.pictureBox1.Size = new System.Drawing.Size(393, 309);
      this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
      this.pictureBox1.TabIndex = 24;
      this.pictureBox1.TabStop = false;
      this.pictureBox1.Click += new System.EventHandler(this.pictureBox1_Click);
      // 
      // mstMain
      // 
      this.mstMain.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsmFile,
            this.tsmAction,
            this.tsmHelp});
      this.mstMain.Location = new System.Drawing.Point(0, 0);
      this.mstMain.Name = "mstMain";
      this.mstMain.ShowItemToolTips = true;
      this.mstMain.Size = new System.Drawing.Size(712, 24);
      this.mstMain.TabIndex = 25;
      this.mstMain.Tag = "10020";
      this.mstMain.Text = "mstIntro";
      // 
      // tsmFile
      // 
      this.tsmFile.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsmEnd});
      this.tsmFile.Name = "tsmFile";
      this.tsmFile.Size = new System.Drawing.Size(46, 20);
      this.tsmFile.Tag = "10030";
      this.tsmFile.Text = "Datei";
      // 
      // tsmEnd
      // 
      this.tsmEnd.Name = "tsmEnd";
      this.tsmEnd.Size = new System.Drawing.Size(120, 22);
      this.tsmEnd.Tag = "10031";
      this.tsmEnd.Text = "Beenden";
      this.tsmEnd.Click += new System.EventHandler(this.tsmEnd_Click);
      // 
      // tsmAction
      // 
      this.tsmAction.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsmSetup,
            this.tsmConfig,
            this.toolStripSeparator5,
            this.tsmLicense,
            this.toolStripSeparator6,
            this.tsmImport});
      this.tsmAction.Name = "tsmAction";
      this.tsmAction.Size = new System.Drawing.Size(74, 20);
      this.tsmAction.Tag = "10050";
      this.tsmAction.Text = "Ausführen";
      // 
      // tsmSetup
      // 
      this.tsmSetup.Name = "tsmSetup";
      this.tsmSetup.Size = new System.Drawing.Size(147, 22);
      this.tsmSetup.Tag = "10105";
      this.tsmSetup.Text = "Setup";
      this.tsmSetup.Click += new System.EventHandler(this.tsmSetup_Click);
      // 
      // tsmConfig
      // 
      this.tsmConfig.Name = "tsmConfig";
      this.tsmConfig.Size = new System.Drawing.Size(147, 22);
      this.tsmConfig.Tag = "10107";
      this.tsmConfig.Text = "Konfiguration";
      this.tsmConfig.Click += new System.EventHandler(this.tsmConfig_Click);
      // 
      // toolStripSeparator5
      // 
      this.toolStripSeparator5.Name = "toolStripSeparator5";
      this.toolStripSeparator5.Size = new System.Drawing.Size(144, 6);
      // 
      // tsmLicense
      // 
      this.tsmLicense.Name = "tsmLicense";
      this.tsmLicense.Size = new System.Drawing.Size(147, 22);
      this.tsmLicense.Tag = "10104";
      this.tsmLicense.Text = "Lizenzierung";
      this.tsmLicense.Click += new System.EventHandler(this.tsmLicense_Click);
      // 
      // toolStripSeparator6
      // 
      this.toolStripSeparator6.Name = "toolStripSeparator6";
      this.toolStripSeparator6.Size = new System.Drawing.Size(144, 6);
      // 
      // tsmImport
      // 
      this.tsmImport.Name = "tsmImport";
      this.tsmImport.Size = new System.Drawing.Size(147, 22);
      this.tsmImport.Tag = "10108";
      this.tsmImport.Text = "Update";
      this.tsmImport.Click += new System.EventHandler(this.tsmImport_Click);
      // 
      // tsmHelp
      // 
      this.tsmHelp.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsmDoc,
            this.toolStripSeparator1,
            this.tsmInfo});
      this.tsmHelp.Name = "tsmHelp";
      this.tsmHelp.Size = new System.Drawing.Size(44, 20);
      this.tsmHelp.Tag = "10040";
      this.tsmHelp.Text = "Hilfe";
      // 
      // tsmDoc
      // 
      this.tsmDoc.Name = "tsmDoc";
      this.tsmDoc.Size = new System.Drawing.Size(180, 22);
      this.tsmDoc.Tag = "10101";
      this.tsmDoc.Text = "Dokumentation";
      this.tsmDoc.Click += new System.EventHandler(this.mnuDoc_Click);
      // 
      // toolStripSeparator1
      // 
      this.toolStripSeparator1.Name = "toolStripSeparator1";
      this.toolStripSeparator1.Size = new System.Drawing.Size(177, 6);
      // 
      // tsmInfo
      // 
      this.tsmInfo.Name = "tsmInfo";
      this.tsmInfo.Size = new System.Drawing.Size(180, 22);
      this.tsmInfo.Tag = "10114";
      this.tsmInfo.Text = "toolStripMenuItem1";
      this.tsmInfo.Click += new System.EventHandler(this.tsmInfo_Click);
      // 
      // pictureBox2
      // 
      this.pictureBox2.Cursor = System.Windows.Forms.Cursors.Hand;
      this.pictureBox2.Image = global::Belnotor.Applications.PMplus.PMplusIntro.Properties.Resources.Solution2;
      this.pictureBox2.Location = new System.Drawing.Point(461, 49);
      this.pictureBox2.Name = "pictureBox2";
      this.pictureBox2.Size = new System.Drawing.Size(253, 77);
      this.pictureBox2.TabIndex = 26;
      this.pictureBox2.TabStop = false;
      this.pictureBox2.Click += new System.EventHandler(this.pictureBox2_Click);
      // 
      // lblVideoQuest
      // 
      this.lblVideoQuest.AutoSize = true;
      this.lblVideoQuest.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(192)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      this.lblVideoQuest.Location = new System.Drawing.Point(489, 9);
      this.lblVideoQuest.Name = "lblVideoQuest";
      this.lblVideoQuest.Size = new System.Drawing.Size(72, 13);
      this.lblVideoQuest.TabIndex = 27;
      this.lblVideoQuest.Tag = "10205";
      this.lblVideoQuest.Text = "lblVideoQuest";
      this.lblVideoQuest.Visible = false;
      // 
      // lblVideoTitle
      // 
      this.lblVideoTitle.AutoSize = true;
      this.lblVideoTitle.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(192)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      this.lblVideoTitle.Location = new System.Drawing.Point(557, 9);
      this.lblVideoTitle.Name = "lblVideoTitle";
      this.lblVideoTitle.Size = new System.Drawing.Size(64, 13);
      this.lblVideoTitle.TabIndex = 27;
      this.lblVideoTitle.Tag = "10206";
      this.lblVideoTitle.Text = "lblVideoTitle";
      this.lblVideoTitle.Visible = false;
      // 
      // lblVideoQuest1
      // 
      this.lblVideoQuest1.AutoSize = true;
      this.lblVideoQuest1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(192)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      this.lblVideoQuest1.Location = new System.Drawing.Point(524, 26);
      this.lblVideoQuest1.Name = "lblVideoQuest1";
      this.lblVideoQuest1.Size = new System.Drawing.Size(72, 13);
      this.lblVideoQuest1.TabIndex = 27;
      this.lblVideoQuest1.Tag = "10207";
      this.lblVideoQuest1.Text = "lblVideoQuest";
      this.lblVideoQuest1.Visible = false;
      // 
      // frmIntro
      // 
      this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.BackColor = System.Drawing.Color.White;
      this.ClientSize = new System.Drawing.Size(712, 439);
      this.Controls.Add(this.lblVideoTitle);
      this.Controls.Add(this.lblVideoQuest1);
      this.Controls.Add(this.lblVideoQuest);
      this.Controls.Add(this.mstMain);
      this.Controls.Add(this.pictureBox1);
      this.Controls.Add(this.panel7);
      this.Controls.Add(this.txtLanguage);
      this.Controls.Add(this.panel6);
      this.Controls.Add(this.panel5);
      this.Controls.Add(this.pictureBox2);
      this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
      this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
      this.MaximizeBox = false;
      this.MinimizeBox = false;
      this.Name = "frmIntro";
      this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
      this.Tag = "10010";
      this.Text = "frmIntro";
      this.Load += new System.EventHandler(this.frmIntro_Load);
      this.Shown += new System.EventHandler(this.frmIntro_Shown);
      this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.frmIntro_KeyDown);
      this.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.frmIntro_KeyPress);
      this.panel5.ResumeLayout(false);
      this.panel6.ResumeLayout(false);
      this.panel6.PerformLayout();
      this.panel7.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
      this.mstMain.ResumeLayout(false);
      this.mstMain.PerformLayout();
      ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).EndInit();
      this.ResumeLayout(false);
      this.PerformLayout();

    }

    #endregion

    private System.Windows.Forms.ToolTip ttpMain;
    private Controls.ExtendedLabelMenuItem mnuImport;
    private System.Windows.Forms.Panel panel5;
    private System.Windows.Forms.Label lblTitel;
    private System.Windows.Forms.Panel panel6;
    internal System.Windows.Forms.LinkLabel lblInternet;
    internal System.Windows.Forms.LinkLabel lblEMail;
    public System.Windows.Forms.Label label2;
    private System.Windows.Forms.ToolStripMenuItem tsmDemo;
    private System.Windows.Forms.TextBox txtLanguage;
    private System.Windows.Forms.Panel panel7;
    private System.Windows.Forms.ComboBox cboVersions;
    private Controls.ExtendedLabelMenuItem mnuConfig;
    private Controls.ExtendedLabelMenuItem mnuSetup;
    private Controls.ExtendedLabelMenuItem mnuDoc;
    private Controls.ExtendedLabelMenuItem mnuLicense;
    private System.Windows.Forms.PictureBox pictureBox1;
    private System.Windows.Forms.MenuStrip mstMain;
    private System.Windows.Forms.ToolStripMenuItem tsmFile;
    private System.Windows.Forms.ToolStripMenuItem tsmEnd;
    private System.Windows.Forms.ToolStripMenuItem tsmAction;
    private System.Windows.Forms.ToolStripMenuItem tsmSetup;
    private System.Windows.Forms.ToolStripMenuItem tsmConfig;
    private System.Windows.Forms.ToolStripSeparator toolStripSeparator5;
    private System.Windows.Forms.ToolStripMenuItem tsmLicense;
    private System.Windows.Forms.ToolStripSeparator toolStripSeparator6;
    private System.Windows.Forms.ToolStripMenuItem tsmImport;
    private System.Windows.Forms.ToolStripMenuItem tsmHelp;
    private System.Windows.Forms.PictureBox pictureBox2;
    private System.Windows.Forms.Label lblInfo;
    private System.Windows.Forms.Label lblSubTitle;
    private System.Windows.Forms.ToolStripMenuItem tsmDoc;
    private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
    private System.Windows.Forms.ToolStripMenuItem tsmInfo;
    private System.Windows.Forms.Label lblVideoQuest;
    private System.Windows.Forms.Label lblVideoTitle;
    private System.Windows.Forms.Label lblVideoQuest1;
  }
}
