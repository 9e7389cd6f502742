namespace Belnotor.Applications.Controls
{
  partial class ExtendedFilterControl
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

    #region Component Designer generated code

    private void InitializeComponent()
    {
      this.cmdHelp = new System.Windows.Forms.Button();
      this.cmdCancel = new System.Windows.Forms.Button();
      this.cmdDelete = new System.Windows.Forms.Button();
      this.chkNot = new System.Windows.Forms.CheckBox();
      this.cmdOK = new System.Windows.Forms.Button();
      this.grpFilter = new System.Windows.Forms.GroupBox();
      this.cmdCalendar = new System.Windows.Forms.Button();
      this.cboField = new ExtendedComboBox();
      this.lblValue = new System.Windows.Forms.Label();
      this.lblField = new System.Windows.Forms.Label();
      this.cboCompare = new ExtendedComboBox();
      this.cboValue = new ExtendedComboBox();
      this.cmdNew = new System.Windows.Forms.Button();
      this.cmdDeleteGroup = new System.Windows.Forms.Button();
      this.cmdAddGroup = new System.Windows.Forms.Button();
      this.grpQuery = new System.Windows.Forms.GroupBox();
      this.cboObjectSelection = new ExtendedComboBox();
      this.lstSqlString = new ExtendedListView();
      this.colSql = new System.Windows.Forms.ColumnHeader();
      this.grpConnect = new System.Windows.Forms.GroupBox();
      this.cboConnect = new ExtendedComboBox();
      this.cmdUpdate = new System.Windows.Forms.Button();
      this.lblTrue = new System.Windows.Forms.Label();
      this.lblFalse = new System.Windows.Forms.Label();
      this.cmdExtended = new System.Windows.Forms.Button();
      this.cmdSingle = new System.Windows.Forms.Button();
      this.grpFilter.SuspendLayout();
      this.grpQuery.SuspendLayout();
      this.grpConnect.SuspendLayout();
      this.SuspendLayout();
      // 
      // cmdHelp
      // 
      this.cmdHelp.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
      this.cmdHelp.BackColor = System.Drawing.SystemColors.Control;
      this.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default;
      this.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdHelp.Location = new System.Drawing.Point(365, 275);
      this.cmdHelp.Name = "cmdHelp";
      this.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.cmdHelp.Size = new System.Drawing.Size(81, 25);
      this.cmdHelp.TabIndex = 162;
      this.cmdHelp.Tag = "";
      this.cmdHelp.Text = "&Hilfe";
      this.cmdHelp.UseVisualStyleBackColor = false;
      this.cmdHelp.Click += new System.EventHandler(this.cmdHelp_Click);
      // 
      // cmdCancel
      // 
      this.cmdCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
      this.cmdCancel.BackColor = System.Drawing.SystemColors.Control;
      this.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default;
      this.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdCancel.Location = new System.Drawing.Point(278, 275);
      this.cmdCancel.Name = "cmdCancel";
      this.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.cmdCancel.Size = new System.Drawing.Size(81, 25);
      this.cmdCancel.TabIndex = 161;
      this.cmdCancel.Tag = "";
      this.cmdCancel.Text = "&Abbrechen";
      this.cmdCancel.UseVisualStyleBackColor = false;
      this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
      // 
      // cmdDelete
      // 
      this.cmdDelete.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
      this.cmdDelete.BackColor = System.Drawing.SystemColors.Control;
      this.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default;
      this.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdDelete.Location = new System.Drawing.Point(343, 173);
      this.cmdDelete.Name = "cmdDelete";
      this.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.cmdDelete.Size = new System.Drawing.Size(104, 25);
      this.cmdDelete.TabIndex = 155;
      this.cmdDelete.Tag = "";
      this.cmdDelete.Text = "Entfernen";
      this.cmdDelete.UseVisualStyleBackColor = false;
      this.cmdDelete.Click += new System.EventHandler(this.cmdDelete_Click);
      // 
      // chkNot
      // 
      this.chkNot.AutoSize = true;
      this.chkNot.Location = new System.Drawing.Point(17, 48);
      this.chkNot.Name = "chkNot";
      this.chkNot.Size = new System.Drawing.Size(43, 17);
      this.chkNot.TabIndex = 3;
      this.chkNot.Text = "Not";
      this.chkNot.UseVisualStyleBackColor = true;
      // 
      // cmdOK
      // 
      this.cmdOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
      this.cmdOK.BackColor = System.Drawing.SystemColors.Control;
      this.cmdOK.Cursor = System.Windows.Forms.Cursors.Default;
      this.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdOK.Location = new System.Drawing.Point(191, 275);
      this.cmdOK.Name = "cmdOK";
      this.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.cmdOK.Size = new System.Drawing.Size(81, 25);
      this.cmdOK.TabIndex = 160;
      this.cmdOK.Tag = "";
      this.cmdOK.Text = "OK";
      this.cmdOK.UseVisualStyleBackColor = false;
      this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
      // 
      // grpFilter
      // 
      this.grpFilter.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
      this.grpFilter.Controls.Add(this.cmdCalendar);
      this.grpFilter.Controls.Add(this.cboField);
      this.grpFilter.Controls.Add(this.lblValue);
      this.grpFilter.Controls.Add(this.lblField);
      this.grpFilter.Controls.Add(this.cboCompare);
      this.grpFilter.Controls.Add(this.cboValue);
      this.grpFilter.Location = new System.Drawing.Point(11, 12);
      this.grpFilter.Name = "grpFilter";
      this.grpFilter.Size = new System.Drawing.Size(326, 80);
      this.grpFilter.TabIndex = 154;
      this.grpFilter.TabStop = false;
      this.grpFilter.Text = "Filter definieren";
      // 
      // cmdCalendar
      // 
      this.cmdCalendar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
      this.cmdCalendar.BackColor = System.Drawing.SystemColors.Control;
      this.cmdCalendar.Cursor = System.Windows.Forms.Cursors.Default;
      this.cmdCalendar.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdCalendar.Location = new System.Drawing.Point(254, 44);
      this.cmdCalendar.Name = "cmdCalendar";
      this.cmdCalendar.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.cmdCalendar.Size = new System.Drawing.Size(59, 25);
      this.cmdCalendar.TabIndex = 164;
      this.cmdCalendar.Tag = "";
      this.cmdCalendar.Text = "Kalender";
      this.cmdCalendar.UseVisualStyleBackColor = false;
      this.cmdCalendar.Visible = false;
      this.cmdCalendar.Click += new System.EventHandler(this.cmdCalendar_Click);
      // 
      // cboField
      // 
      this.cboField.AllowedBlank = true;
      this.cboField.AllowedNull = true;
      this.cboField.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
      this.cboField.ButtonAnchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
      this.cboField.ButtonDistanceLeft = 3;
      this.cboField.ButtonDistanceTop = -3;
      this.cboField.ButtonHeight = 26;
      this.cboField.ButtonTag = "";
      this.cboField.ButtonText = "Durchsuchen ...";
      this.cboField.ButtonToolTipText = "";
      this.cboField.ButtonWidth = 100;
      this.cboField.DataSourceTag = "";
      this.cboField.DeleteKeyText = "";
      this.cboField.DeleteKeyValue = null;
      this.cboField.DeleteTextValue = false;
      this.cboField.DialogDescription = "Ordner wählen";
      this.cboField.DialogFilter = "Alle Dateien (*.*)|*.*";
      this.cboField.DialogTag = "";
      this.cboField.DialogTitle = "Datei wählen";
      this.cboField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.cboField.FormattingEnabled = true;
      this.cboField.GenerateKeys = true;
      this.cboField.InputType = ExtendedComboBox.ValueType.Text;
      this.cboField.InvalidChar = "";
      this.cboField.InvalidCharTag = "";
      this.cboField.Location = new System.Drawing.Point(66, 19);
      this.cboField.MaxValue = null;
      this.cboField.MinValue = null;
      this.cboField.Name = "cboField";
      this.cboField.ShowButton = false;
      this.cboField.ShowDialog = true;
      this.cboField.Size = new System.Drawing.Size(182, 21);
      this.cboField.Sorted = true;
      this.cboField.TabIndex = 1;
      this.cboField.TotalWidth = 285;
      this.cboField.SelectedIndexChanged += new System.EventHandler(this.cboField_SelectedIndexChanged);
      // 
      // lblValue
      // 
      this.lblValue.Location = new System.Drawing.Point(20, 49);
      this.lblValue.Name = "lblValue";
      this.lblValue.Size = new System.Drawing.Size(40, 18);
      this.lblValue.TabIndex = 6;
      this.lblValue.Text = "Wert:";
      this.lblValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
      // 
      // lblField
      // 
      this.lblField.Location = new System.Drawing.Point(20, 22);
      this.lblField.Name = "lblField";
      this.lblField.Size = new System.Drawing.Size(40, 18);
      this.lblField.TabIndex = 6;
      this.lblField.Text = "Feld:";
      this.lblField.TextAlign = System.Drawing.ContentAlignment.TopRight;
      // 
      // cboCompare
      // 
      this.cboCompare.AllowedBlank = true;
      this.cboCompare.AllowedNull = true;
      this.cboCompare.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
      this.cboCompare.ButtonAnchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
      this.cboCompare.ButtonDistanceLeft = 3;
      this.cboCompare.ButtonDistanceTop = -3;
      this.cboCompare.ButtonHeight = 26;
      this.cboCompare.ButtonTag = "";
      this.cboCompare.ButtonText = "Durchsuchen ...";
      this.cboCompare.ButtonToolTipText = "";
      this.cboCompare.ButtonWidth = 100;
      this.cboCompare.DataSourceTag = "";
      this.cboCompare.DeleteKeyText = "";
      this.cboCompare.DeleteKeyValue = null;
      this.cboCompare.DeleteTextValue = false;
      this.cboCompare.DialogDescription = "Ordner wählen";
      this.cboCompare.DialogFilter = "Alle Dateien (*.*)|*.*";
      this.cboCompare.DialogTag = "";
      this.cboCompare.DialogTitle = "Datei wählen";
      this.cboCompare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.cboCompare.FormattingEnabled = true;
      this.cboCompare.GenerateKeys = true;
      this.cboCompare.InputType = ExtendedComboBox.ValueType.Text;
      this.cboCompare.InvalidChar = "";
      this.cboCompare.InvalidCharTag = "";
      this.cboCompare.Items.AddRange(new object[] {
            "=",
            ">",
            ">=",
            "<",
            "<=",
            "<>",
            "Like"});
      this.cboCompare.Location = new System.Drawing.Point(254, 19);
      this.cboCompare.MaxValue = null;
      this.cboCompare.MinValue = null;
      this.cboCompare.Name = "cboCompare";
      this.cboCompare.ShowButton = false;
      this.cboCompare.ShowDialog = true;
      this.cboCompare.Size = new System.Drawing.Size(59, 21);
      this.cboCompare.TabIndex = 1;
      this.cboCompare.TotalWidth = 162;
      // 
      // cboValue
      // 
      this.cboValue.AllowedBlank = true;
      this.cboValue.AllowedNull = true;
      this.cboValue.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
      this.cboValue.ButtonAnchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
      this.cboValue.ButtonDistanceLeft = 3;
      this.cboValue.ButtonDistanceTop = -3;
      this.cboValue.ButtonHeight = 26;
      this.cboValue.ButtonTag = "";
      this.cboValue.ButtonText = "Durchsuchen ...";
      this.cboValue.ButtonToolTipText = "";
      this.cboValue.ButtonWidth = 100;
      this.cboValue.DataSourceTag = "";
      this.cboValue.DeleteKeyText = "";
      this.cboValue.DeleteKeyValue = null;
      this.cboValue.DeleteTextValue = false;
      this.cboValue.DialogDescription = "Ordner wählen";
      this.cboValue.DialogFilter = "Alle Dateien (*.*)|*.*";
      this.cboValue.DialogTag = "";
      this.cboValue.DialogTitle = "Datei wählen";
      this.cboValue.FormattingEnabled = true;
      this.cboValue.GenerateKeys = true;
      this.cboValue.InputType = ExtendedComboBox.ValueType.Text;
      this.cboValue.InvalidChar = "";
      this.cboValue.InvalidCharTag = "";
      this.cboValue.Location = new System.Drawing.Point(66, 46);
      this.cboValue.MaxValue = null;
      this.cboValue.MinValue = null;
      this.cboValue.Name = "cboValue";
      this.cboValue.ShowButton = false;
      this.cboValue.ShowDialog = true;
      this.cboValue.Size = new System.Drawing.Size(247, 21);
      this.cboValue.Sorted = true;
      this.cboValue.TabIndex = 1;
      this.cboValue.TotalWidth = 350;
      this.cboValue.SelectedIndexChanged += new System.EventHandler(this.cboValue_SelectedIndexChanged);
      this.cboValue.TextChanged += new System.EventHandler(this.cboValue_TextChanged);
      // 
      // cmdNew
      // 
      this.cmdNew.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
      this.cmdNew.BackColor = System.Drawing.SystemColors.Control;
      this.cmdNew.Cursor = System.Windows.Forms.Cursors.Default;
      this.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdNew.Location = new System.Drawing.Point(343, 18);
      this.cmdNew.Name = "cmdNew";
      this.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.cmdNew.Size = new System.Drawing.Size(104, 25);
      this.cmdNew.TabIndex = 156;
      this.cmdNew.Tag = "";
      this.cmdNew.Text = "Hinzufügen";
      this.cmdNew.UseVisualStyleBackColor = false;
      this.cmdNew.Click += new System.EventHandler(this.cmdNew_Click);
      // 
      // cmdDeleteGroup
      // 
      this.cmdDeleteGroup.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
      this.cmdDeleteGroup.BackColor = System.Drawing.SystemColors.Control;
      this.cmdDeleteGroup.Cursor = System.Windows.Forms.Cursors.Default;
      this.cmdDeleteGroup.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdDeleteGroup.Location = new System.Drawing.Point(343, 231);
      this.cmdDeleteGroup.Name = "cmdDeleteGroup";
      this.cmdDeleteGroup.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.cmdDeleteGroup.Size = new System.Drawing.Size(104, 25);
      this.cmdDeleteGroup.TabIndex = 157;
      this.cmdDeleteGroup.Tag = "";
      this.cmdDeleteGroup.Text = "Grp. auflösen";
      this.cmdDeleteGroup.UseVisualStyleBackColor = false;
      this.cmdDeleteGroup.Click += new System.EventHandler(this.cmdDeleteGroup_Click);
      // 
      // cmdAddGroup
      // 
      this.cmdAddGroup.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
      this.cmdAddGroup.BackColor = System.Drawing.SystemColors.Control;
      this.cmdAddGroup.Cursor = System.Windows.Forms.Cursors.Default;
      this.cmdAddGroup.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdAddGroup.Location = new System.Drawing.Point(343, 204);
      this.cmdAddGroup.Name = "cmdAddGroup";
      this.cmdAddGroup.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.cmdAddGroup.Size = new System.Drawing.Size(104, 25);
      this.cmdAddGroup.TabIndex = 158;
      this.cmdAddGroup.Tag = "";
      this.cmdAddGroup.Text = "Gruppierung";
      this.cmdAddGroup.UseVisualStyleBackColor = false;
      this.cmdAddGroup.Click += new System.EventHandler(this.cmdAddGroup_Click);
      // 
      // grpQuery
      // 
      this.grpQuery.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
      this.grpQuery.Controls.Add(this.cboObjectSelection);
      this.grpQuery.Controls.Add(this.lstSqlString);
      this.grpQuery.Location = new System.Drawing.Point(11, 95);
      this.grpQuery.Name = "grpQuery";
      this.grpQuery.Size = new System.Drawing.Size(326, 170);
      this.grpQuery.TabIndex = 153;
      this.grpQuery.TabStop = false;
      this.grpQuery.Text = "Aktuelle Abfrage";
      // 
      // cboObjectSelection
      // 
      this.cboObjectSelection.AllowedBlank = true;
      this.cboObjectSelection.AllowedNull = true;
      this.cboObjectSelection.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
      this.cboObjectSelection.ButtonAnchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
      this.cboObjectSelection.ButtonDistanceLeft = 3;
      this.cboObjectSelection.ButtonDistanceTop = -3;
      this.cboObjectSelection.ButtonHeight = 26;
      this.cboObjectSelection.ButtonTag = "";
      this.cboObjectSelection.ButtonText = "Durchsuchen ...";
      this.cboObjectSelection.ButtonToolTipText = "";
      this.cboObjectSelection.ButtonWidth = 100;
      this.cboObjectSelection.DataSourceTag = "";
      this.cboObjectSelection.DeleteKeyText = "";
      this.cboObjectSelection.DeleteKeyValue = null;
      this.cboObjectSelection.DeleteTextValue = false;
      this.cboObjectSelection.DialogDescription = "Ordner wählen";
      this.cboObjectSelection.DialogFilter = "Alle Dateien (*.*)|*.*";
      this.cboObjectSelection.DialogTag = "";
      this.cboObjectSelection.DialogTitle = "Datei wählen";
      this.cboObjectSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.cboObjectSelection.FormattingEnabled = true;
      this.cboObjectSelection.GenerateKeys = true;
      this.cboObjectSelection.InputType = ExtendedComboBox.ValueType.Text;
      this.cboObjectSelection.InvalidChar = "";
      this.cboObjectSelection.InvalidCharTag = "";
      this.cboObjectSelection.Location = new System.Drawing.Point(8, 139);
      this.cboObjectSelection.MaxValue = null;
      this.cboObjectSelection.MinValue = null;
      this.cboObjectSelection.Name = "cboObjectSelection";
      this.cboObjectSelection.ShowButton = false;
      this.cboObjectSelection.ShowDialog = true;
      this.cboObjectSelection.Size = new System.Drawing.Size(310, 21);
      this.cboObjectSelection.TabIndex = 3;
      this.cboObjectSelection.TotalWidth = 413;
      // 
      // lstSqlString
      // 
      this.lstSqlString.AllowColumnReorder = true;
      this.lstSqlString.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
      this.lstSqlString.ColorDark = System.Drawing.SystemColors.GradientActiveCaption;
      this.lstSqlString.ColorLight = System.Drawing.SystemColors.Window;
      this.lstSqlString.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.colSql});
      this.lstSqlString.CorrectionLength = 0;
      this.lstSqlString.CorrectionX = 0;
      this.lstSqlString.CorrectionY = 0;
      this.lstSqlString.FullRowSelect = true;
      this.lstSqlString.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None;
      this.lstSqlString.HideSelection = false;
      this.lstSqlString.ItemToolTipNamePosition = ExtendedListView.PositionType.None;
      this.lstSqlString.LabelEdit = true;
      this.lstSqlString.Location = new System.Drawing.Point(8, 19);
      this.lstSqlString.Name = "lstSqlString";
      this.lstSqlString.Size = new System.Drawing.Size(310, 116);
      this.lstSqlString.SqlLines = null;
      this.lstSqlString.TabIndex = 1;
      this.lstSqlString.UniqueItemText = false;
      this.lstSqlString.UseCompatibleStateImageBehavior = false;
      this.lstSqlString.View = System.Windows.Forms.View.Details;
      this.lstSqlString.ItemSelectionChanged += new System.Windows.Forms.ListViewItemSelectionChangedEventHandler(this.lstSqlString_ItemSelectionChanged);
      this.lstSqlString.SelectedIndexChanged += new System.EventHandler(this.lstSqlString_SelectedIndexChanged);
      this.lstSqlString.DoubleClick += new System.EventHandler(this.lstSqlString_DoubleClick);
      this.lstSqlString.KeyDown += new System.Windows.Forms.KeyEventHandler(this.lstSqlString_KeyDown);
      this.lstSqlString.Resize += new System.EventHandler(this.lstSqlString_Resize);
      // 
      // colSql
      // 
      this.colSql.Width = 289;
      // 
      // grpConnect
      // 
      this.grpConnect.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
      this.grpConnect.Controls.Add(this.chkNot);
      this.grpConnect.Controls.Add(this.cboConnect);
      this.grpConnect.Enabled = false;
      this.grpConnect.Location = new System.Drawing.Point(343, 95);
      this.grpConnect.Name = "grpConnect";
      this.grpConnect.Size = new System.Drawing.Size(106, 72);
      this.grpConnect.TabIndex = 152;
      this.grpConnect.TabStop = false;
      this.grpConnect.Text = "Verknüpfung";
      // 
      // cboConnect
      // 
      this.cboConnect.AllowedBlank = true;
      this.cboConnect.AllowedNull = true;
      this.cboConnect.ButtonAnchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
      this.cboConnect.ButtonDistanceLeft = 3;
      this.cboConnect.ButtonDistanceTop = -3;
      this.cboConnect.ButtonHeight = 26;
      this.cboConnect.ButtonTag = "";
      this.cboConnect.ButtonText = "Durchsuchen ...";
      this.cboConnect.ButtonToolTipText = "";
      this.cboConnect.ButtonWidth = 100;
      this.cboConnect.DataSourceTag = "";
      this.cboConnect.DeleteKeyText = "";
      this.cboConnect.DeleteKeyValue = null;
      this.cboConnect.DeleteTextValue = false;
      this.cboConnect.DialogDescription = "Ordner wählen";
      this.cboConnect.DialogFilter = "Alle Dateien (*.*)|*.*";
      this.cboConnect.DialogTag = "";
      this.cboConnect.DialogTitle = "Datei wählen";
      this.cboConnect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.cboConnect.FormattingEnabled = true;
      this.cboConnect.GenerateKeys = true;
      this.cboConnect.InputType = ExtendedComboBox.ValueType.Text;
      this.cboConnect.InvalidChar = "";
      this.cboConnect.InvalidCharTag = "";
      this.cboConnect.Items.AddRange(new object[] {
            "And",
            "Or"});
      this.cboConnect.Location = new System.Drawing.Point(16, 19);
      this.cboConnect.MaxValue = null;
      this.cboConnect.MinValue = null;
      this.cboConnect.Name = "cboConnect";
      this.cboConnect.ShowButton = false;
      this.cboConnect.ShowDialog = true;
      this.cboConnect.Size = new System.Drawing.Size(70, 21);
      this.cboConnect.TabIndex = 1;
      this.cboConnect.TotalWidth = 173;
      // 
      // cmdUpdate
      // 
      this.cmdUpdate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
      this.cmdUpdate.BackColor = System.Drawing.SystemColors.Control;
      this.cmdUpdate.Cursor = System.Windows.Forms.Cursors.Default;
      this.cmdUpdate.Enabled = false;
      this.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdUpdate.Location = new System.Drawing.Point(343, 45);
      this.cmdUpdate.Name = "cmdUpdate";
      this.cmdUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.cmdUpdate.Size = new System.Drawing.Size(104, 25);
      this.cmdUpdate.TabIndex = 159;
      this.cmdUpdate.Tag = "";
      this.cmdUpdate.Text = "Aktualisieren";
      this.cmdUpdate.UseVisualStyleBackColor = false;
      this.cmdUpdate.Click += new System.EventHandler(this.cmdUpdate_Click);
      // 
      // lblTrue
      // 
      this.lblTrue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
      this.lblTrue.AutoSize = true;
      this.lblTrue.ForeColor = System.Drawing.SystemColors.Control;
      this.lblTrue.Location = new System.Drawing.Point(36, 276);
      this.lblTrue.Name = "lblTrue";
      this.lblTrue.Size = new System.Drawing.Size(18, 13);
      this.lblTrue.TabIndex = 163;
      this.lblTrue.Text = "Ja";
      this.lblTrue.Visible = false;
      // 
      // lblFalse
      // 
      this.lblFalse.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
      this.lblFalse.AutoSize = true;
      this.lblFalse.ForeColor = System.Drawing.SystemColors.Control;
      this.lblFalse.Location = new System.Drawing.Point(60, 276);
      this.lblFalse.Name = "lblFalse";
      this.lblFalse.Size = new System.Drawing.Size(29, 13);
      this.lblFalse.TabIndex = 163;
      this.lblFalse.Text = "Nein";
      this.lblFalse.Visible = false;
      // 
      // cmdExtended
      // 
      this.cmdExtended.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
      this.cmdExtended.BackColor = System.Drawing.SystemColors.Control;
      this.cmdExtended.Cursor = System.Windows.Forms.Cursors.Default;
      this.cmdExtended.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdExtended.Location = new System.Drawing.Point(11, 275);
      this.cmdExtended.Name = "cmdExtended";
      this.cmdExtended.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.cmdExtended.Size = new System.Drawing.Size(110, 25);
      this.cmdExtended.TabIndex = 160;
      this.cmdExtended.Tag = "";
      this.cmdExtended.Text = "Erweiterte Eingabe";
      this.cmdExtended.UseVisualStyleBackColor = false;
      this.cmdExtended.Click += new System.EventHandler(this.tglExtended_Click);
      // 
      // cmdSingle
      // 
      this.cmdSingle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
      this.cmdSingle.BackColor = System.Drawing.SystemColors.Control;
      this.cmdSingle.Cursor = System.Windows.Forms.Cursors.Default;
      this.cmdSingle.ForeColor = System.Drawing.SystemColors.ControlText;
      this.cmdSingle.Location = new System.Drawing.Point(11, 275);
      this.cmdSingle.Name = "cmdSingle";
      this.cmdSingle.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.cmdSingle.Size = new System.Drawing.Size(110, 25);
      this.cmdSingle.TabIndex = 160;
      this.cmdSingle.Tag = "";
      this.cmdSingle.Text = "Erweiterte Eingabe";
      this.cmdSingle.UseVisualStyleBackColor = false;
      this.cmdSingle.Click += new System.EventHandler(this.tglExtended_Click);
      // 
      // ExtendedFilterControl
      // 
      this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.Controls.Add(this.cmdSingle);
      this.Controls.Add(this.cmdExtended);
      this.Controls.Add(this.lblFalse);
      this.Controls.Add(this.lblTrue);
      this.Controls.Add(this.cmdHelp);
      this.Controls.Add(this.cmdCancel);
      this.Controls.Add(this.cmdDelete);
      this.Controls.Add(this.cmdOK);
      this.Controls.Add(this.grpFilter);
      this.Controls.Add(this.cmdNew);
      this.Controls.Add(this.cmdDeleteGroup);
      this.Controls.Add(this.cmdAddGroup);
      this.Controls.Add(this.grpQuery);
      this.Controls.Add(this.grpConnect);
      this.Controls.Add(this.cmdUpdate);
      this.Name = "ExtendedFilterControl";
      this.Size = new System.Drawing.Size(460, 308);
      this.Load += new System.EventHandler(this.ExtendedFilterControl_Load);
      this.Leave += new System.EventHandler(this.ExtendedFilterControl_Leave);
      this.ParentChanged += new System.EventHandler(this.ExtendedFilterControl_ParentChanged);
      this.grpFilter.ResumeLayout(false);
      this.grpQuery.ResumeLayout(false);
      this.grpConnect.ResumeLayout(false);
      this.grpConnect.PerformLayout();
      this.ResumeLayout(false);
      this.PerformLayout();

    }

    #endregion

    public System.Windows.Forms.Button cmdHelp;
    public System.Windows.Forms.Button cmdCancel;
    public System.Windows.Forms.Button cmdDelete;
    private System.Windows.Forms.CheckBox chkNot;
    public System.Windows.Forms.Button cmdOK;
    private System.Windows.Forms.GroupBox grpFilter;
    private System.Windows.Forms.Label lblValue;
    private System.Windows.Forms.Label lblField;
    private ExtendedComboBox cboCompare;
    private ExtendedComboBox cboValue;
    public System.Windows.Forms.Button cmdNew;
    public System.Windows.Forms.Button cmdDeleteGroup;
    public System.Windows.Forms.Button cmdAddGroup;
    private ExtendedListView lstSqlString;
    private System.Windows.Forms.GroupBox grpQuery;
    private ExtendedComboBox cboConnect;
    private System.Windows.Forms.GroupBox grpConnect;
    public System.Windows.Forms.Button cmdUpdate;
    public ExtendedComboBox cboField;
    private System.Windows.Forms.ColumnHeader colSql;
    public System.Windows.Forms.Button cmdCalendar;
    private System.Windows.Forms.Label lblTrue;
    private System.Windows.Forms.Label lblFalse;
    public System.Windows.Forms.Button cmdExtended;
    public System.Windows.Forms.Button cmdSingle;
    public ExtendedComboBox cboObjectSelection;
  }
}
