Partial Friend Class frmOptionen
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptionen))
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdSpeichern = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cboKonfigurationen = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cmdWahl = New System.Windows.Forms.Button()
        Me.tabOpt = New System.Windows.Forms.TabControl()
        Me._tabOpt_TabPage0 = New System.Windows.Forms.TabPage()
        Me.btnKPlotstil = New System.Windows.Forms.Button()
        Me.btnKPlotter = New System.Windows.Forms.Button()
        Me.lblStil = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFormat = New System.Windows.Forms.Label()
        Me.cboPlotstil = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.fraAusrichtung = New System.Windows.Forms.GroupBox()
        Me._optAusrichtung_1 = New System.Windows.Forms.RadioButton()
        Me._optAusrichtung_0 = New System.Windows.Forms.RadioButton()
        Me.cboFormat = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboPlotter = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me._tabOpt_TabPage1 = New System.Windows.Forms.TabPage()
        Me.fraRandUeb = New System.Windows.Forms.GroupBox()
        Me.txtRandAbOUeb = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtHoehe = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtRandAbRUeb = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtBreite = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.tabPView = New System.Windows.Forms.TabControl()
        Me.pagPV = New System.Windows.Forms.TabPage()
        Me.pagOV = New System.Windows.Forms.TabPage()
        Me.cboMStabUeb = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboMStab = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboLayer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblLBreite = New System.Windows.Forms.Label()
        Me.lblHo = New System.Windows.Forms.Label()
        Me.lblBr = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.fraRand = New System.Windows.Forms.GroupBox()
        Me.txtRandAbO = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtRandAbR = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtRandAbU = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtRandAbL = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtLBreite = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me._tabOpt_TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtFMarke_VertLaenge = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtFMarke_VertAbst = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtFMarke_HorzLaenge = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtFMarke_HorzAbstL = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtFMarke_HorzAbstR = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboFMarke_Layer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.txtFMarke_Linienbreite = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me._tabOpt_TabPage3 = New System.Windows.Forms.TabPage()
        Me.cboPlanLayer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.Frame12 = New System.Windows.Forms.GroupBox()
        Me.cboPlanUmrandLayer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.chkPlanTextAnzeige = New System.Windows.Forms.CheckBox()
        Me.chkPlanUmrandAnzeige = New System.Windows.Forms.CheckBox()
        Me.txtPlanUmrandung = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.fraPos = New System.Windows.Forms.GroupBox()
        Me._optPlanPos_1 = New System.Windows.Forms.RadioButton()
        Me.lblPosX = New System.Windows.Forms.Label()
        Me._optPlanPos_0 = New System.Windows.Forms.RadioButton()
        Me.lblPosY = New System.Windows.Forms.Label()
        Me.txtPlanBezPosY = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtPlanBezPosX = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.fraBez = New System.Windows.Forms.GroupBox()
        Me.chkPlanTxtAnzeige = New System.Windows.Forms.CheckBox()
        Me.cboPlanBezLayer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.txtPlanBez = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtPlanBezGroesse = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me._tabOpt_TabPage4 = New System.Windows.Forms.TabPage()
        Me.cboDateFormat = New Belnotor.Applications.Controls.ExtendedFormatComboBox()
        Me.cmdStempel = New System.Windows.Forms.Button()
        Me.lblStFeld = New System.Windows.Forms.Label()
        Me.lblDFormat = New System.Windows.Forms.Label()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.picStempelEP = New System.Windows.Forms.PictureBox()
        Me.lsbStempelPosition = New System.Windows.Forms.ListBox()
        Me.txtStempelEPX = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtStempelEPY = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkPM_Stempel = New System.Windows.Forms.CheckBox()
        Me.cboStempel = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me._tabOpt_TabPage5 = New System.Windows.Forms.TabPage()
        Me.cmdNord = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.picNordEP = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lsbNordPosition = New System.Windows.Forms.ListBox()
        Me.txtNordpfeilEPY = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtNordpfeilEPX = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboNordpfeil = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me._tabOpt_TabPage7 = New System.Windows.Forms.TabPage()
        Me.cmdLegende = New System.Windows.Forms.Button()
        Me.fraLegInsertPoint = New System.Windows.Forms.GroupBox()
        Me.picLegendenEP = New System.Windows.Forms.PictureBox()
        Me.lsbLegendenPosition = New System.Windows.Forms.ListBox()
        Me.txtLegendenEPX = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtLegendenEPY = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.fraLegInsertPointSingle = New System.Windows.Forms.GroupBox()
        Me.picLegendeEP = New System.Windows.Forms.PictureBox()
        Me.lsbLegendePosition = New System.Windows.Forms.ListBox()
        Me.txtLegendeEPX = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtLegendeEPY = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.dgvLegenden = New Belnotor.Applications.Controls.ExtendedDataGridView()
        Me.LegendenId = New Belnotor.Applications.Controls.ExtendedDataGridViewComboBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsLegenden = New Belnotor.Applications.Controls.ExtendedContextMenuStrip()
        Me.delLegendeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.legendenBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tabKoordinaten = New System.Windows.Forms.TabPage()
        Me.grpKoordTxt = New System.Windows.Forms.GroupBox()
        Me.cboTxtLayer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblRound = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRound = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblStartPos = New System.Windows.Forms.Label()
        Me.lblTxtLayer = New System.Windows.Forms.Label()
        Me.txtDisHor = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtStartPos = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTxtHoehe = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDisVer = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.grpObjType = New System.Windows.Forms.GroupBox()
        Me.cboDistance = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.txtLineLength = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtSymbFactor = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDistance = New System.Windows.Forms.Label()
        Me.lblSymbFactor = New System.Windows.Forms.Label()
        Me.cboSymbLayer = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblSymbLayer = New System.Windows.Forms.Label()
        Me.tabKartensatz = New System.Windows.Forms.TabPage()
        Me.txtKartenBez = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.grpKartenPos = New System.Windows.Forms.GroupBox()
        Me.optKartenPos2 = New System.Windows.Forms.RadioButton()
        Me.optKartenPos1 = New System.Windows.Forms.RadioButton()
        Me.optKartenPos0 = New System.Windows.Forms.RadioButton()
        Me.txtUeberlappung = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.chkKartenLeer = New System.Windows.Forms.CheckBox()
        Me.lblUeberlappung = New System.Windows.Forms.Label()
        Me.cmdKartenBez = New System.Windows.Forms.Button()
        Me.grpNummerierung = New System.Windows.Forms.GroupBox()
        Me.optNumVertikal = New System.Windows.Forms.RadioButton()
        Me.optNumHorizontal = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.tabOpt.SuspendLayout()
        Me._tabOpt_TabPage0.SuspendLayout()
        Me.fraAusrichtung.SuspendLayout()
        Me._tabOpt_TabPage1.SuspendLayout()
        Me.fraRandUeb.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPView.SuspendLayout()
        Me.fraRand.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tabOpt_TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tabOpt_TabPage3.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.fraPos.SuspendLayout()
        Me.fraBez.SuspendLayout()
        Me._tabOpt_TabPage4.SuspendLayout()
        Me.Frame6.SuspendLayout()
        CType(Me.picStempelEP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tabOpt_TabPage5.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.picNordEP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tabOpt_TabPage7.SuspendLayout()
        Me.fraLegInsertPoint.SuspendLayout()
        CType(Me.picLegendenEP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraLegInsertPointSingle.SuspendLayout()
        CType(Me.picLegendeEP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLegenden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsLegenden.SuspendLayout()
        CType(Me.legendenBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabKoordinaten.SuspendLayout()
        Me.grpKoordTxt.SuspendLayout()
        Me.grpObjType.SuspendLayout()
        Me.tabKartensatz.SuspendLayout()
        Me.grpKartenPos.SuspendLayout()
        Me.grpNummerierung.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdHilfe
        '
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(456, 105)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(90, 25)
        Me.cmdHilfe.TabIndex = 88
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(456, 74)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(90, 25)
        Me.cmdAbbruch.TabIndex = 87
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(456, 12)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(90, 25)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdSpeichern
        '
        Me.cmdSpeichern.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpeichern.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpeichern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpeichern.Location = New System.Drawing.Point(456, 43)
        Me.cmdSpeichern.Name = "cmdSpeichern"
        Me.cmdSpeichern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpeichern.Size = New System.Drawing.Size(90, 25)
        Me.cmdSpeichern.TabIndex = 86
        Me.cmdSpeichern.Tag = "402"
        Me.cmdSpeichern.Text = "&Übernehmen"
        Me.cmdSpeichern.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cboKonfigurationen)
        Me.Frame1.Controls.Add(Me.cmdWahl)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(423, 50)
        Me.Frame1.TabIndex = 89
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Aktuelle Konfiguration"
        '
        'cboKonfigurationen
        '
        Me.cboKonfigurationen.AllowedBlank = False
        Me.cboKonfigurationen.AllowedNull = True
        Me.cboKonfigurationen.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboKonfigurationen.ButtonDistanceLeft = 3
        Me.cboKonfigurationen.ButtonDistanceTop = -3
        Me.cboKonfigurationen.ButtonHeight = 26
        Me.cboKonfigurationen.ButtonTag = ""
        Me.cboKonfigurationen.ButtonText = "Durchsuchen ..."
        Me.cboKonfigurationen.ButtonToolTipText = ""
        Me.cboKonfigurationen.ButtonWidth = 100
        Me.cboKonfigurationen.DataSourceTag = ""
        Me.cboKonfigurationen.DeleteKeyText = ""
        Me.cboKonfigurationen.DeleteKeyValue = Nothing
        Me.cboKonfigurationen.DeleteTextValue = False
        Me.cboKonfigurationen.DialogDescription = "Ordner wählen"
        Me.cboKonfigurationen.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboKonfigurationen.DialogTag = ""
        Me.cboKonfigurationen.DialogTitle = "Datei wählen"
        Me.cboKonfigurationen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKonfigurationen.FormattingEnabled = True
        Me.cboKonfigurationen.GenerateKeys = True
        Me.cboKonfigurationen.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.[Text]
        Me.cboKonfigurationen.InvalidChar = ""
        Me.cboKonfigurationen.InvalidCharTag = ""
        Me.cboKonfigurationen.Location = New System.Drawing.Point(11, 20)
        Me.cboKonfigurationen.MaxValue = Nothing
        Me.cboKonfigurationen.MinValue = Nothing
        Me.cboKonfigurationen.Name = "cboKonfigurationen"
        Me.cboKonfigurationen.ShowButton = False
        Me.cboKonfigurationen.ShowDialog = True
        Me.cboKonfigurationen.Size = New System.Drawing.Size(303, 21)
        Me.cboKonfigurationen.Sorted = True
        Me.cboKonfigurationen.TabIndex = 1
        Me.cboKonfigurationen.Tag = "1391"
        Me.cboKonfigurationen.TotalWidth = 406
        '
        'cmdWahl
        '
        Me.cmdWahl.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWahl.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWahl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWahl.Location = New System.Drawing.Point(318, 18)
        Me.cmdWahl.Name = "cmdWahl"
        Me.cmdWahl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWahl.Size = New System.Drawing.Size(91, 25)
        Me.cmdWahl.TabIndex = 0
        Me.cmdWahl.Tag = "1236"
        Me.cmdWahl.Text = "&Verwaltung"
        Me.cmdWahl.UseVisualStyleBackColor = False
        '
        'tabOpt
        '
        Me.tabOpt.Controls.Add(Me._tabOpt_TabPage0)
        Me.tabOpt.Controls.Add(Me._tabOpt_TabPage1)
        Me.tabOpt.Controls.Add(Me._tabOpt_TabPage2)
        Me.tabOpt.Controls.Add(Me._tabOpt_TabPage3)
        Me.tabOpt.Controls.Add(Me._tabOpt_TabPage4)
        Me.tabOpt.Controls.Add(Me._tabOpt_TabPage5)
        Me.tabOpt.Controls.Add(Me._tabOpt_TabPage7)
        Me.tabOpt.Controls.Add(Me.tabKoordinaten)
        Me.tabOpt.Controls.Add(Me.tabKartensatz)
        Me.tabOpt.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabOpt.Location = New System.Drawing.Point(12, 70)
        Me.tabOpt.Multiline = True
        Me.tabOpt.Name = "tabOpt"
        Me.tabOpt.SelectedIndex = 0
        Me.tabOpt.ShowToolTips = True
        Me.tabOpt.Size = New System.Drawing.Size(427, 342)
        Me.tabOpt.TabIndex = 84
        '
        '_tabOpt_TabPage0
        '
        Me._tabOpt_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me._tabOpt_TabPage0.Controls.Add(Me.btnKPlotstil)
        Me._tabOpt_TabPage0.Controls.Add(Me.btnKPlotter)
        Me._tabOpt_TabPage0.Controls.Add(Me.lblStil)
        Me._tabOpt_TabPage0.Controls.Add(Me.Label7)
        Me._tabOpt_TabPage0.Controls.Add(Me.lblFormat)
        Me._tabOpt_TabPage0.Controls.Add(Me.cboPlotstil)
        Me._tabOpt_TabPage0.Controls.Add(Me.fraAusrichtung)
        Me._tabOpt_TabPage0.Controls.Add(Me.cboFormat)
        Me._tabOpt_TabPage0.Controls.Add(Me.cboPlotter)
        Me._tabOpt_TabPage0.Location = New System.Drawing.Point(4, 40)
        Me._tabOpt_TabPage0.Name = "_tabOpt_TabPage0"
        Me._tabOpt_TabPage0.Size = New System.Drawing.Size(419, 298)
        Me._tabOpt_TabPage0.TabIndex = 0
        Me._tabOpt_TabPage0.Tag = "1430"
        Me._tabOpt_TabPage0.Text = "Layoutvorgaben"
        '
        'btnKPlotstil
        '
        Me.btnKPlotstil.BackColor = System.Drawing.SystemColors.Control
        Me.btnKPlotstil.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnKPlotstil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnKPlotstil.Location = New System.Drawing.Point(288, 122)
        Me.btnKPlotstil.Name = "btnKPlotstil"
        Me.btnKPlotstil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnKPlotstil.Size = New System.Drawing.Size(107, 25)
        Me.btnKPlotstil.TabIndex = 135
        Me.btnKPlotstil.Tag = "1401"
        Me.btnKPlotstil.Text = "&Kein Vorgabe"
        Me.btnKPlotstil.UseVisualStyleBackColor = False
        '
        'btnKPlotter
        '
        Me.btnKPlotter.BackColor = System.Drawing.SystemColors.Control
        Me.btnKPlotter.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnKPlotter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnKPlotter.Location = New System.Drawing.Point(288, 19)
        Me.btnKPlotter.Name = "btnKPlotter"
        Me.btnKPlotter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnKPlotter.Size = New System.Drawing.Size(107, 25)
        Me.btnKPlotter.TabIndex = 135
        Me.btnKPlotter.Tag = "1400"
        Me.btnKPlotter.Text = "&Kein Vorgabe"
        Me.btnKPlotter.UseVisualStyleBackColor = False
        '
        'lblStil
        '
        Me.lblStil.BackColor = System.Drawing.SystemColors.Control
        Me.lblStil.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStil.Location = New System.Drawing.Point(17, 156)
        Me.lblStil.Name = "lblStil"
        Me.lblStil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStil.Size = New System.Drawing.Size(65, 17)
        Me.lblStil.TabIndex = 126
        Me.lblStil.Text = "Plotstil:"
        Me.lblStil.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(17, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(65, 17)
        Me.Label7.TabIndex = 132
        Me.Label7.Text = "Plotter:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFormat
        '
        Me.lblFormat.BackColor = System.Drawing.SystemColors.Control
        Me.lblFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormat.Location = New System.Drawing.Point(4, 95)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormat.Size = New System.Drawing.Size(78, 18)
        Me.lblFormat.TabIndex = 133
        Me.lblFormat.Text = "Papierformat:"
        Me.lblFormat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboPlotstil
        '
        Me.cboPlotstil.AllowedBlank = True
        Me.cboPlotstil.AllowedNull = True
        Me.cboPlotstil.BackColor = System.Drawing.SystemColors.Window
        Me.cboPlotstil.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboPlotstil.ButtonDistanceLeft = 3
        Me.cboPlotstil.ButtonDistanceTop = -3
        Me.cboPlotstil.ButtonHeight = 26
        Me.cboPlotstil.ButtonTag = ""
        Me.cboPlotstil.ButtonText = "Durchsuchen ..."
        Me.cboPlotstil.ButtonToolTipText = ""
        Me.cboPlotstil.ButtonWidth = 100
        Me.cboPlotstil.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPlotstil.DataSourceTag = ""
        Me.cboPlotstil.DeleteKeyText = ""
        Me.cboPlotstil.DeleteKeyValue = Nothing
        Me.cboPlotstil.DeleteTextValue = True
        Me.cboPlotstil.DialogDescription = "Ordner wählen"
        Me.cboPlotstil.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboPlotstil.DialogTag = ""
        Me.cboPlotstil.DialogTitle = "Datei wählen"
        Me.cboPlotstil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlotstil.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPlotstil.GenerateKeys = True
        Me.cboPlotstil.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.[Text]
        Me.cboPlotstil.InvalidChar = ""
        Me.cboPlotstil.InvalidCharTag = ""
        Me.cboPlotstil.Location = New System.Drawing.Point(88, 153)
        Me.cboPlotstil.MaxValue = Nothing
        Me.cboPlotstil.MinValue = Nothing
        Me.cboPlotstil.Name = "cboPlotstil"
        Me.cboPlotstil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPlotstil.ShowButton = False
        Me.cboPlotstil.ShowDialog = True
        Me.cboPlotstil.Size = New System.Drawing.Size(307, 21)
        Me.cboPlotstil.TabIndex = 4
        Me.cboPlotstil.Tag = "1239"
        Me.cboPlotstil.TotalWidth = 410
        '
        'fraAusrichtung
        '
        Me.fraAusrichtung.BackColor = System.Drawing.SystemColors.Control
        Me.fraAusrichtung.Controls.Add(Me._optAusrichtung_1)
        Me.fraAusrichtung.Controls.Add(Me._optAusrichtung_0)
        Me.fraAusrichtung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAusrichtung.Location = New System.Drawing.Point(20, 186)
        Me.fraAusrichtung.Name = "fraAusrichtung"
        Me.fraAusrichtung.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAusrichtung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAusrichtung.Size = New System.Drawing.Size(375, 49)
        Me.fraAusrichtung.TabIndex = 116
        Me.fraAusrichtung.TabStop = False
        Me.fraAusrichtung.Text = "Zeichnungsausrichtung"
        '
        '_optAusrichtung_1
        '
        Me._optAusrichtung_1.BackColor = System.Drawing.SystemColors.Control
        Me._optAusrichtung_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAusrichtung_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optAusrichtung_1.Location = New System.Drawing.Point(209, 16)
        Me._optAusrichtung_1.Name = "_optAusrichtung_1"
        Me._optAusrichtung_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAusrichtung_1.Size = New System.Drawing.Size(81, 25)
        Me._optAusrichtung_1.TabIndex = 6
        Me._optAusrichtung_1.Tag = "1041"
        Me._optAusrichtung_1.Text = "Querformat"
        Me._optAusrichtung_1.UseVisualStyleBackColor = False
        '
        '_optAusrichtung_0
        '
        Me._optAusrichtung_0.BackColor = System.Drawing.SystemColors.Control
        Me._optAusrichtung_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAusrichtung_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optAusrichtung_0.Location = New System.Drawing.Point(68, 16)
        Me._optAusrichtung_0.Name = "_optAusrichtung_0"
        Me._optAusrichtung_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAusrichtung_0.Size = New System.Drawing.Size(81, 25)
        Me._optAusrichtung_0.TabIndex = 5
        Me._optAusrichtung_0.Tag = "1240"
        Me._optAusrichtung_0.Text = "Hochformat"
        Me._optAusrichtung_0.UseVisualStyleBackColor = False
        '
        'cboFormat
        '
        Me.cboFormat.AllowedBlank = True
        Me.cboFormat.AllowedNull = True
        Me.cboFormat.BackColor = System.Drawing.SystemColors.Window
        Me.cboFormat.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboFormat.ButtonDistanceLeft = 3
        Me.cboFormat.ButtonDistanceTop = -3
        Me.cboFormat.ButtonHeight = 26
        Me.cboFormat.ButtonTag = ""
        Me.cboFormat.ButtonText = "Durchsuchen ..."
        Me.cboFormat.ButtonToolTipText = ""
        Me.cboFormat.ButtonWidth = 100
        Me.cboFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFormat.DataSourceTag = ""
        Me.cboFormat.DeleteKeyText = ""
        Me.cboFormat.DeleteKeyValue = Nothing
        Me.cboFormat.DeleteTextValue = False
        Me.cboFormat.DialogDescription = "Ordner wählen"
        Me.cboFormat.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboFormat.DialogTag = ""
        Me.cboFormat.DialogTitle = "Datei wählen"
        Me.cboFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormat.Enabled = False
        Me.cboFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFormat.GenerateKeys = True
        Me.cboFormat.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.[Text]
        Me.cboFormat.InvalidChar = ""
        Me.cboFormat.InvalidCharTag = ""
        Me.cboFormat.Location = New System.Drawing.Point(88, 92)
        Me.cboFormat.MaxValue = Nothing
        Me.cboFormat.MinValue = Nothing
        Me.cboFormat.Name = "cboFormat"
        Me.cboFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFormat.ShowButton = False
        Me.cboFormat.ShowDialog = True
        Me.cboFormat.Size = New System.Drawing.Size(307, 21)
        Me.cboFormat.TabIndex = 3
        Me.cboFormat.Tag = "1238"
        Me.cboFormat.TotalWidth = 410
        '
        'cboPlotter
        '
        Me.cboPlotter.AllowedBlank = True
        Me.cboPlotter.AllowedNull = True
        Me.cboPlotter.BackColor = System.Drawing.SystemColors.Window
        Me.cboPlotter.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboPlotter.ButtonDistanceLeft = 3
        Me.cboPlotter.ButtonDistanceTop = -3
        Me.cboPlotter.ButtonHeight = 26
        Me.cboPlotter.ButtonTag = ""
        Me.cboPlotter.ButtonText = "Durchsuchen ..."
        Me.cboPlotter.ButtonToolTipText = ""
        Me.cboPlotter.ButtonWidth = 100
        Me.cboPlotter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPlotter.DataSourceTag = ""
        Me.cboPlotter.DeleteKeyText = ""
        Me.cboPlotter.DeleteKeyValue = Nothing
        Me.cboPlotter.DeleteTextValue = True
        Me.cboPlotter.DialogDescription = "Ordner wählen"
        Me.cboPlotter.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboPlotter.DialogTag = ""
        Me.cboPlotter.DialogTitle = "Datei wählen"
        Me.cboPlotter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlotter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPlotter.GenerateKeys = True
        Me.cboPlotter.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.[Text]
        Me.cboPlotter.InvalidChar = ""
        Me.cboPlotter.InvalidCharTag = ""
        Me.cboPlotter.Location = New System.Drawing.Point(88, 50)
        Me.cboPlotter.MaxValue = Nothing
        Me.cboPlotter.MinValue = Nothing
        Me.cboPlotter.Name = "cboPlotter"
        Me.cboPlotter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPlotter.ShowButton = False
        Me.cboPlotter.ShowDialog = True
        Me.cboPlotter.Size = New System.Drawing.Size(307, 21)
        Me.cboPlotter.Sorted = True
        Me.cboPlotter.TabIndex = 2
        Me.cboPlotter.Tag = "1237"
        Me.cboPlotter.TotalWidth = 410
        '
        '_tabOpt_TabPage1
        '
        Me._tabOpt_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me._tabOpt_TabPage1.Controls.Add(Me.fraRandUeb)
        Me._tabOpt_TabPage1.Controls.Add(Me.tabPView)
        Me._tabOpt_TabPage1.Controls.Add(Me.cboMStabUeb)
        Me._tabOpt_TabPage1.Controls.Add(Me.cboMStab)
        Me._tabOpt_TabPage1.Controls.Add(Me.cboLayer)
        Me._tabOpt_TabPage1.Controls.Add(Me.Label9)
        Me._tabOpt_TabPage1.Controls.Add(Me.lblLBreite)
        Me._tabOpt_TabPage1.Controls.Add(Me.lblHo)
        Me._tabOpt_TabPage1.Controls.Add(Me.lblBr)
        Me._tabOpt_TabPage1.Controls.Add(Me.Label6)
        Me._tabOpt_TabPage1.Controls.Add(Me.fraRand)
        Me._tabOpt_TabPage1.Controls.Add(Me.txtLBreite)
        Me._tabOpt_TabPage1.Location = New System.Drawing.Point(4, 40)
        Me._tabOpt_TabPage1.Name = "_tabOpt_TabPage1"
        Me._tabOpt_TabPage1.Size = New System.Drawing.Size(419, 298)
        Me._tabOpt_TabPage1.TabIndex = 1
        Me._tabOpt_TabPage1.Tag = "1431"
        Me._tabOpt_TabPage1.Text = "Ansichtsfenster"
        '
        'fraRandUeb
        '
        Me.fraRandUeb.BackColor = System.Drawing.SystemColors.Control
        Me.fraRandUeb.Controls.Add(Me.txtRandAbOUeb)
        Me.fraRandUeb.Controls.Add(Me.txtHoehe)
        Me.fraRandUeb.Controls.Add(Me.txtRandAbRUeb)
        Me.fraRandUeb.Controls.Add(Me.txtBreite)
        Me.fraRandUeb.Controls.Add(Me.PictureBox3)
        Me.fraRandUeb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRandUeb.Location = New System.Drawing.Point(81, 100)
        Me.fraRandUeb.Name = "fraRandUeb"
        Me.fraRandUeb.Padding = New System.Windows.Forms.Padding(0)
        Me.fraRandUeb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRandUeb.Size = New System.Drawing.Size(279, 154)
        Me.fraRandUeb.TabIndex = 135
        Me.fraRandUeb.TabStop = False
        Me.fraRandUeb.Text = "Randabstand"
        '
        'txtRandAbOUeb
        '
        Me.txtRandAbOUeb.AcceptsReturn = True
        Me.txtRandAbOUeb.AllowedBlank = False
        Me.txtRandAbOUeb.AllowedNull = True
        Me.txtRandAbOUeb.AutoTextAlign = False
        Me.txtRandAbOUeb.BackColor = System.Drawing.SystemColors.Window
        Me.txtRandAbOUeb.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRandAbOUeb.ButtonDistanceLeft = 3
        Me.txtRandAbOUeb.ButtonDistanceTop = -3
        Me.txtRandAbOUeb.ButtonHeight = 26
        Me.txtRandAbOUeb.ButtonTag = ""
        Me.txtRandAbOUeb.ButtonText = "Durchsuchen ..."
        Me.txtRandAbOUeb.ButtonToolTipText = ""
        Me.txtRandAbOUeb.ButtonWidth = 100
        Me.txtRandAbOUeb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRandAbOUeb.DefaultNumericValue = 0.0R
        Me.txtRandAbOUeb.DialogDescription = "Ordner wählen"
        Me.txtRandAbOUeb.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRandAbOUeb.DialogTag = ""
        Me.txtRandAbOUeb.DialogTitle = "Datei wählen"
        Me.txtRandAbOUeb.ErrorHandlerTag = "300"
        Me.txtRandAbOUeb.ErrorTag = ""
        Me.txtRandAbOUeb.ErrorText = "Ungültiger Wert!"
        Me.txtRandAbOUeb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRandAbOUeb.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtRandAbOUeb.InvalidChar = ""
        Me.txtRandAbOUeb.InvalidCharTag = ""
        Me.txtRandAbOUeb.Location = New System.Drawing.Point(178, 14)
        Me.txtRandAbOUeb.MaxLength = 0
        Me.txtRandAbOUeb.MaxValue = Nothing
        Me.txtRandAbOUeb.MinValue = 0L
        Me.txtRandAbOUeb.Name = "txtRandAbOUeb"
        Me.txtRandAbOUeb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRandAbOUeb.ShowButton = False
        Me.txtRandAbOUeb.ShowDialog = True
        Me.txtRandAbOUeb.Size = New System.Drawing.Size(57, 20)
        Me.txtRandAbOUeb.TabIndex = 135
        Me.txtRandAbOUeb.Tag = "1453"
        Me.txtRandAbOUeb.Text = "10"
        Me.txtRandAbOUeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRandAbOUeb.TotalWidth = 160
        '
        'txtHoehe
        '
        Me.txtHoehe.AcceptsReturn = True
        Me.txtHoehe.AllowedBlank = False
        Me.txtHoehe.AllowedNull = False
        Me.txtHoehe.AutoTextAlign = False
        Me.txtHoehe.BackColor = System.Drawing.SystemColors.Window
        Me.txtHoehe.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtHoehe.ButtonDistanceLeft = 3
        Me.txtHoehe.ButtonDistanceTop = -3
        Me.txtHoehe.ButtonHeight = 26
        Me.txtHoehe.ButtonTag = ""
        Me.txtHoehe.ButtonText = "Durchsuchen ..."
        Me.txtHoehe.ButtonToolTipText = ""
        Me.txtHoehe.ButtonWidth = 100
        Me.txtHoehe.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHoehe.DefaultNumericValue = 0.0R
        Me.txtHoehe.DialogDescription = "Ordner wählen"
        Me.txtHoehe.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtHoehe.DialogTag = ""
        Me.txtHoehe.DialogTitle = "Datei wählen"
        Me.txtHoehe.ErrorHandlerTag = "300"
        Me.txtHoehe.ErrorTag = ""
        Me.txtHoehe.ErrorText = "Ungültiger Wert!"
        Me.txtHoehe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHoehe.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtHoehe.InvalidChar = ""
        Me.txtHoehe.InvalidCharTag = ""
        Me.txtHoehe.Location = New System.Drawing.Point(71, 35)
        Me.txtHoehe.MaxLength = 0
        Me.txtHoehe.MaxValue = Nothing
        Me.txtHoehe.MinValue = Nothing
        Me.txtHoehe.Name = "txtHoehe"
        Me.txtHoehe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHoehe.ShowButton = False
        Me.txtHoehe.ShowDialog = True
        Me.txtHoehe.Size = New System.Drawing.Size(56, 20)
        Me.txtHoehe.TabIndex = 9
        Me.txtHoehe.Tag = "1244"
        Me.txtHoehe.Text = "0"
        Me.txtHoehe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHoehe.TotalWidth = 159
        '
        'txtRandAbRUeb
        '
        Me.txtRandAbRUeb.AcceptsReturn = True
        Me.txtRandAbRUeb.AllowedBlank = False
        Me.txtRandAbRUeb.AllowedNull = True
        Me.txtRandAbRUeb.AutoTextAlign = False
        Me.txtRandAbRUeb.BackColor = System.Drawing.SystemColors.Window
        Me.txtRandAbRUeb.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRandAbRUeb.ButtonDistanceLeft = 3
        Me.txtRandAbRUeb.ButtonDistanceTop = -3
        Me.txtRandAbRUeb.ButtonHeight = 26
        Me.txtRandAbRUeb.ButtonTag = ""
        Me.txtRandAbRUeb.ButtonText = "Durchsuchen ..."
        Me.txtRandAbRUeb.ButtonToolTipText = ""
        Me.txtRandAbRUeb.ButtonWidth = 100
        Me.txtRandAbRUeb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRandAbRUeb.DefaultNumericValue = 0.0R
        Me.txtRandAbRUeb.DialogDescription = "Ordner wählen"
        Me.txtRandAbRUeb.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRandAbRUeb.DialogTag = ""
        Me.txtRandAbRUeb.DialogTitle = "Datei wählen"
        Me.txtRandAbRUeb.ErrorHandlerTag = "300"
        Me.txtRandAbRUeb.ErrorTag = ""
        Me.txtRandAbRUeb.ErrorText = "Ungültiger Wert!"
        Me.txtRandAbRUeb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRandAbRUeb.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtRandAbRUeb.InvalidChar = ""
        Me.txtRandAbRUeb.InvalidCharTag = ""
        Me.txtRandAbRUeb.Location = New System.Drawing.Point(206, 40)
        Me.txtRandAbRUeb.MaxLength = 0
        Me.txtRandAbRUeb.MaxValue = Nothing
        Me.txtRandAbRUeb.MinValue = 0L
        Me.txtRandAbRUeb.Name = "txtRandAbRUeb"
        Me.txtRandAbRUeb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRandAbRUeb.ShowButton = False
        Me.txtRandAbRUeb.ShowDialog = True
        Me.txtRandAbRUeb.Size = New System.Drawing.Size(57, 20)
        Me.txtRandAbRUeb.TabIndex = 136
        Me.txtRandAbRUeb.Tag = "1454"
        Me.txtRandAbRUeb.Text = "10"
        Me.txtRandAbRUeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRandAbRUeb.TotalWidth = 160
        '
        'txtBreite
        '
        Me.txtBreite.AcceptsReturn = True
        Me.txtBreite.AllowedBlank = False
        Me.txtBreite.AllowedNull = False
        Me.txtBreite.AutoTextAlign = False
        Me.txtBreite.BackColor = System.Drawing.SystemColors.Window
        Me.txtBreite.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtBreite.ButtonDistanceLeft = 3
        Me.txtBreite.ButtonDistanceTop = -3
        Me.txtBreite.ButtonHeight = 26
        Me.txtBreite.ButtonTag = ""
        Me.txtBreite.ButtonText = "Durchsuchen ..."
        Me.txtBreite.ButtonToolTipText = ""
        Me.txtBreite.ButtonWidth = 100
        Me.txtBreite.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBreite.DefaultNumericValue = 0.0R
        Me.txtBreite.DialogDescription = "Ordner wählen"
        Me.txtBreite.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtBreite.DialogTag = ""
        Me.txtBreite.DialogTitle = "Datei wählen"
        Me.txtBreite.ErrorHandlerTag = "300"
        Me.txtBreite.ErrorTag = ""
        Me.txtBreite.ErrorText = "Ungültiger Wert!"
        Me.txtBreite.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBreite.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.[Integer]
        Me.txtBreite.InvalidChar = ""
        Me.txtBreite.InvalidCharTag = ""
        Me.txtBreite.Location = New System.Drawing.Point(106, 78)
        Me.txtBreite.MaxLength = 0
        Me.txtBreite.MaxValue = Nothing
        Me.txtBreite.MinValue = Nothing
        Me.txtBreite.Name = "txtBreite"
        Me.txtBreite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBreite.ShowButton = False
        Me.txtBreite.ShowDialog = True
        Me.txtBreite.Size = New System.Drawing.Size(56, 20)
        Me.txtBreite.TabIndex = 8
        Me.txtBreite.Tag = "1243"
        Me.txtBreite.Text = "0"
        Me.txtBreite.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBreite.TotalWidth = 159
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(30, 16)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(177, 125)
        Me.PictureBox3.TabIndex = 134
        Me.PictureBox3.TabStop = False
        '
        'tabPView
        '
        Me.tabPView.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tabPView.Controls.Add(Me.pagPV)
        Me.tabPView.Controls.Add(Me.pagOV)
        Me.tabPView.Location = New System.Drawing.Point(13, 10)
        Me.tabPView.Name = "tabPView"
        Me.tabPView.SelectedIndex = 0
        Me.tabPView.Size = New System.Drawing.Size(351, 29)
        Me.tabPView.TabIndex = 134
        Me.tabPView.Tag = "1455"
        '
        'pagPV
        '
        Me.pagPV.BackColor = System.Drawing.SystemColors.Control
        Me.pagPV.Location = New System.Drawing.Point(4, 25)
        Me.pagPV.Name = "pagPV"
        Me.pagPV.Padding = New System.Windows.Forms.Padding(3)
        Me.pagPV.Size = New System.Drawing.Size(343, 0)
        Me.pagPV.TabIndex = 0
        Me.pagPV.Tag = "1450"
        Me.pagPV.Text = "Planfenster"
        '
        'pagOV
        '
        Me.pagOV.BackColor = System.Drawing.SystemColors.Control
        Me.pagOV.Location = New System.Drawing.Point(4, 25)
        Me.pagOV.Name = "pagOV"
        Me.pagOV.Padding = New System.Windows.Forms.Padding(3)
        Me.pagOV.Size = New System.Drawing.Size(343, 0)
        Me.pagOV.TabIndex = 1
        Me.pagOV.Tag = "1451"
        Me.pagOV.Text = "Übersichtsfenster"
        '
        'cboMStabUeb
        '
        Me.cboMStabUeb.AllowedBlank = False
        Me.cboMStabUeb.AllowedNull = True
        Me.cboMStabUeb.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboMStabUeb.ButtonDistanceLeft = 3
        Me.cboMStabUeb.ButtonDistanceTop = -3
        Me.cboMStabUeb.ButtonHeight = 26
        Me.cboMStabUeb.ButtonTag = ""
        Me.cboMStabUeb.ButtonText = "Durchsuchen ..."
        Me.cboMStabUeb.ButtonToolTipText = ""
        Me.cboMStabUeb.ButtonWidth = 100
        Me.cboMStabUeb.DataSourceTag = ""
        Me.cboMStabUeb.DeleteKeyText = ""
        Me.cboMStabUeb.DeleteKeyValue = Nothing
        Me.cboMStabUeb.DeleteTextValue = False
        Me.cboMStabUeb.DialogDescription = "Ordner wählen"
        Me.cboMStabUeb.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboMStabUeb.DialogTag = ""
        Me.cboMStabUeb.DialogTitle = "Datei wählen"
        Me.cboMStabUeb.FormattingEnabled = True
        Me.cboMStabUeb.GenerateKeys = True
        Me.cboMStabUeb.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Integer
        Me.cboMStabUeb.InvalidChar = ""
        Me.cboMStabUeb.InvalidCharTag = ""
        Me.cboMStabUeb.Location = New System.Drawing.Point(81, 70)
        Me.cboMStabUeb.MaxValue = Nothing
        Me.cboMStabUeb.MinValue = 0L
        Me.cboMStabUeb.Name = "cboMStabUeb"
        Me.cboMStabUeb.ShowButton = False
        Me.cboMStabUeb.ShowDialog = True
        Me.cboMStabUeb.Size = New System.Drawing.Size(100, 21)
        Me.cboMStabUeb.TabIndex = 133
        Me.cboMStabUeb.Tag = "1452"
        Me.cboMStabUeb.TotalWidth = 203
        '
        'cboMStab
        '
        Me.cboMStab.AllowedBlank = False
        Me.cboMStab.AllowedNull = True
        Me.cboMStab.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboMStab.ButtonDistanceLeft = 3
        Me.cboMStab.ButtonDistanceTop = -3
        Me.cboMStab.ButtonHeight = 26
        Me.cboMStab.ButtonTag = ""
        Me.cboMStab.ButtonText = "Durchsuchen ..."
        Me.cboMStab.ButtonToolTipText = ""
        Me.cboMStab.ButtonWidth = 100
        Me.cboMStab.DataSourceTag = ""
        Me.cboMStab.DeleteKeyText = ""
        Me.cboMStab.DeleteKeyValue = Nothing
        Me.cboMStab.DeleteTextValue = False
        Me.cboMStab.DialogDescription = "Ordner wählen"
        Me.cboMStab.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboMStab.DialogTag = ""
        Me.cboMStab.DialogTitle = "Datei wählen"
        Me.cboMStab.FormattingEnabled = True
        Me.cboMStab.GenerateKeys = True
        Me.cboMStab.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Integer
        Me.cboMStab.InvalidChar = ""
        Me.cboMStab.InvalidCharTag = ""
        Me.cboMStab.Location = New System.Drawing.Point(81, 70)
        Me.cboMStab.MaxValue = Nothing
        Me.cboMStab.MinValue = 0L
        Me.cboMStab.Name = "cboMStab"
        Me.cboMStab.ShowButton = False
        Me.cboMStab.ShowDialog = True
        Me.cboMStab.Size = New System.Drawing.Size(100, 21)
        Me.cboMStab.TabIndex = 133
        Me.cboMStab.TotalWidth = 203
        '
        'cboLayer
        '
        Me.cboLayer.AllowedBlank = False
        Me.cboLayer.AllowedNull = False
        Me.cboLayer.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboLayer.ButtonDistanceLeft = 3
        Me.cboLayer.ButtonDistanceTop = -3
        Me.cboLayer.ButtonHeight = 26
        Me.cboLayer.ButtonTag = ""
        Me.cboLayer.ButtonText = "Durchsuchen ..."
        Me.cboLayer.ButtonToolTipText = ""
        Me.cboLayer.ButtonWidth = 100
        Me.cboLayer.DataSourceTag = ""
        Me.cboLayer.DeleteKeyText = ""
        Me.cboLayer.DeleteKeyValue = Nothing
        Me.cboLayer.DeleteTextValue = False
        Me.cboLayer.DialogDescription = "Ordner wählen"
        Me.cboLayer.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboLayer.DialogTag = ""
        Me.cboLayer.DialogTitle = "Datei wählen"
        Me.cboLayer.FormattingEnabled = True
        Me.cboLayer.GenerateKeys = True
        Me.cboLayer.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.[Text]
        Me.cboLayer.InvalidChar = ""
        Me.cboLayer.InvalidCharTag = "7001"
        Me.cboLayer.Location = New System.Drawing.Point(81, 43)
        Me.cboLayer.MaxValue = Nothing
        Me.cboLayer.MinValue = Nothing
        Me.cboLayer.Name = "cboLayer"
        Me.cboLayer.ShowButton = False
        Me.cboLayer.ShowDialog = True
        Me.cboLayer.Size = New System.Drawing.Size(314, 21)
        Me.cboLayer.Sorted = True
        Me.cboLayer.TabIndex = 132
        Me.cboLayer.TotalWidth = 417
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(28, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(47, 17)
        Me.Label9.TabIndex = 127
        Me.Label9.Text = "Layer:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLBreite
        '
        Me.lblLBreite.BackColor = System.Drawing.SystemColors.Control
        Me.lblLBreite.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLBreite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLBreite.Location = New System.Drawing.Point(268, 73)
        Me.lblLBreite.Name = "lblLBreite"
        Me.lblLBreite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLBreite.Size = New System.Drawing.Size(65, 17)
        Me.lblLBreite.TabIndex = 128
        Me.lblLBreite.Text = "Linienbreite:"
        Me.lblLBreite.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHo
        '
        Me.lblHo.BackColor = System.Drawing.SystemColors.Control
        Me.lblHo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHo.Location = New System.Drawing.Point(236, 266)
        Me.lblHo.Name = "lblHo"
        Me.lblHo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHo.Size = New System.Drawing.Size(47, 20)
        Me.lblHo.TabIndex = 129
        Me.lblHo.Text = "Höhe:"
        Me.lblHo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHo.Visible = False
        '
        'lblBr
        '
        Me.lblBr.BackColor = System.Drawing.SystemColors.Control
        Me.lblBr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBr.Location = New System.Drawing.Point(41, 266)
        Me.lblBr.Name = "lblBr"
        Me.lblBr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBr.Size = New System.Drawing.Size(51, 20)
        Me.lblBr.TabIndex = 130
        Me.lblBr.Text = "Breite:"
        Me.lblBr.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblBr.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 17)
        Me.Label6.TabIndex = 131
        Me.Label6.Text = "Maßstab 1 :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraRand
        '
        Me.fraRand.BackColor = System.Drawing.SystemColors.Control
        Me.fraRand.Controls.Add(Me.txtRandAbO)
        Me.fraRand.Controls.Add(Me.txtRandAbR)
        Me.fraRand.Controls.Add(Me.txtRandAbU)
        Me.fraRand.Controls.Add(Me.txtRandAbL)
        Me.fraRand.Controls.Add(Me.PictureBox1)
        Me.fraRand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRand.Location = New System.Drawing.Point(81, 100)
        Me.fraRand.Name = "fraRand"
        Me.fraRand.Padding = New System.Windows.Forms.Padding(0)
        Me.fraRand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRand.Size = New System.Drawing.Size(229, 154)
        Me.fraRand.TabIndex = 112
        Me.fraRand.TabStop = False
        Me.fraRand.Text = "Randabstand"
        '
        'txtRandAbO
        '
        Me.txtRandAbO.AcceptsReturn = True
        Me.txtRandAbO.AllowedBlank = False
        Me.txtRandAbO.AllowedNull = True
        Me.txtRandAbO.AutoTextAlign = False
        Me.txtRandAbO.BackColor = System.Drawing.SystemColors.Window
        Me.txtRandAbO.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRandAbO.ButtonDistanceLeft = 3
        Me.txtRandAbO.ButtonDistanceTop = -3
        Me.txtRandAbO.ButtonHeight = 26
        Me.txtRandAbO.ButtonTag = ""
        Me.txtRandAbO.ButtonText = "Durchsuchen ..."
        Me.txtRandAbO.ButtonToolTipText = ""
        Me.txtRandAbO.ButtonWidth = 100
        Me.txtRandAbO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRandAbO.DefaultNumericValue = 0.0R
        Me.txtRandAbO.DialogDescription = "Ordner wählen"
        Me.txtRandAbO.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtRandAbO.DialogTag = ""
        Me.txtRandAbO.DialogTitle = "Datei wählen"
        Me.txtRandAbO.ErrorHandlerTag = "300"
        Me.txtRandAbO.ErrorTag = ""
        Me.txtRandAbO.ErrorText = "Ungültiger Wert!"
        Me.txtRandAbO.ForeColor = System.Drawing.SystemColors.WindowText
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

#End Region

End Class
