<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmEinstellung
    Inherits System.Windows.Forms.Form
#Region "Vom Windows Form-Designer generierter Code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub
    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Sie kann mit dem Windows Form-Designer modifiziert werden.
    'Die Prozedur darf NICHT mit dem Code-Editor verändert werden.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEinstellung))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.cmdSpeichern = New System.Windows.Forms.Button()
        Me.tabOpt = New System.Windows.Forms.TabControl()
        Me._tabOpt_TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblLegendSetting = New System.Windows.Forms.Label()
        Me.txtLegendSettings = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtUpdateDays = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblUpdateDays = New System.Windows.Forms.Label()
        Me.lblUpdateIntervall = New System.Windows.Forms.Label()
        Me.chkAutoUpdate = New System.Windows.Forms.CheckBox()
        Me.txtScaleFactor = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.chkAssistentStart = New System.Windows.Forms.CheckBox()
        Me.lbldaten = New System.Windows.Forms.Label()
        Me.cboLanguage = New System.Windows.Forms.ComboBox()
        Me.chkStartseite = New System.Windows.Forms.CheckBox()
        Me.chkStartanzeige = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBibli = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkHinweis = New System.Windows.Forms.CheckBox()
        Me.txtTemp = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtDaten = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me._tabOpt_TabPage2 = New System.Windows.Forms.TabPage()
        Me.picFilter = New System.Windows.Forms.PictureBox()
        Me.dgvPlotter = New Belnotor.Applications.Controls.ExtendedDataGridView()
        Me.DataGridViewTextBoxColumn1 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn()
        Me.bdsVorlagen = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblError = New System.Windows.Forms.Label()
        Me.bdnPlotter = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.bdsPlotter = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tscFilterPlotter = New System.Windows.Forms.ToolStripComboBox()
        Me.cmdPlotter = New System.Windows.Forms.Button()
        Me.cmdAktPlotterliste = New System.Windows.Forms.Button()
        Me.comFileboxOpen = New System.Windows.Forms.OpenFileDialog()
        Me.comFileboxSave = New System.Windows.Forms.SaveFileDialog()
        Me.comFileboxFont = New System.Windows.Forms.FontDialog()
        Me.comFileboxColor = New System.Windows.Forms.ColorDialog()
        Me.comFileboxPrint = New System.Windows.Forms.PrintDialog()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.comFolderOpen = New System.Windows.Forms.FolderBrowserDialog()
        Me.errProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tabOpt.SuspendLayout()
        Me._tabOpt_TabPage1.SuspendLayout()
        Me._tabOpt_TabPage2.SuspendLayout()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPlotter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bdsVorlagen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bdnPlotter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bdnPlotter.SuspendLayout()
        CType(Me.bdsPlotter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHilfe.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHilfe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHilfe.Location = New System.Drawing.Point(417, 344)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHilfe.Size = New System.Drawing.Size(81, 25)
        Me.cmdHilfe.TabIndex = 15
        Me.cmdHilfe.Tag = "403"
        Me.cmdHilfe.Text = "&Hilfe"
        Me.cmdHilfe.UseVisualStyleBackColor = False
        '
        'cmdSpeichern
        '
        Me.cmdSpeichern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpeichern.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpeichern.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpeichern.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpeichern.Location = New System.Drawing.Point(243, 344)
        Me.cmdSpeichern.Name = "cmdSpeichern"
        Me.cmdSpeichern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpeichern.Size = New System.Drawing.Size(81, 25)
        Me.cmdSpeichern.TabIndex = 13
        Me.cmdSpeichern.Tag = "402"
        Me.cmdSpeichern.Text = "&Übernehmen"
        Me.cmdSpeichern.UseVisualStyleBackColor = False
        '
        'tabOpt
        '
        Me.tabOpt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabOpt.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabOpt.Controls.Add(Me._tabOpt_TabPage1)
        Me.tabOpt.Controls.Add(Me._tabOpt_TabPage2)
        Me.tabOpt.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabOpt.Location = New System.Drawing.Point(8, 8)
        Me.tabOpt.Name = "tabOpt"
        Me.tabOpt.SelectedIndex = 0
        Me.tabOpt.Size = New System.Drawing.Size(494, 328)
        Me.tabOpt.TabIndex = 0
        '
        '_tabOpt_TabPage1
        '
        Me._tabOpt_TabPage1.Controls.Add(Me.lblLegendSetting)
        Me._tabOpt_TabPage1.Controls.Add(Me.txtLegendSettings)
        Me._tabOpt_TabPage1.Controls.Add(Me.txtUpdateDays)
        Me._tabOpt_TabPage1.Controls.Add(Me.lblUpdateDays)
        Me._tabOpt_TabPage1.Controls.Add(Me.lblUpdateIntervall)
        Me._tabOpt_TabPage1.Controls.Add(Me.chkAutoUpdate)
        Me._tabOpt_TabPage1.Controls.Add(Me.txtScaleFactor)
        Me._tabOpt_TabPage1.Controls.Add(Me.chkAssistentStart)
        Me._tabOpt_TabPage1.Controls.Add(Me.lbldaten)
        Me._tabOpt_TabPage1.Controls.Add(Me.cboLanguage)
        Me._tabOpt_TabPage1.Controls.Add(Me.chkStartseite)
        Me._tabOpt_TabPage1.Controls.Add(Me.chkStartanzeige)
        Me._tabOpt_TabPage1.Controls.Add(Me.Label1)
        Me._tabOpt_TabPage1.Controls.Add(Me.lblLanguage)
        Me._tabOpt_TabPage1.Controls.Add(Me.Label3)
        Me._tabOpt_TabPage1.Controls.Add(Me.txtBibli)
        Me._tabOpt_TabPage1.Controls.Add(Me.Label2)
        Me._tabOpt_TabPage1.Controls.Add(Me.chkHinweis)
        Me._tabOpt_TabPage1.Controls.Add(Me.txtTemp)
        Me._tabOpt_TabPage1.Controls.Add(Me.txtDaten)
        Me._tabOpt_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._tabOpt_TabPage1.Name = "_tabOpt_TabPage1"
        Me._tabOpt_TabPage1.Size = New System.Drawing.Size(486, 302)
        Me._tabOpt_TabPage1.TabIndex = 1
        Me._tabOpt_TabPage1.Text = "Allgemein"
        '
        'lblLegendSetting
        '
        Me.lblLegendSetting.BackColor = System.Drawing.SystemColors.Control
        Me.lblLegendSetting.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLegendSetting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegendSetting.Location = New System.Drawing.Point(6, 101)
        Me.lblLegendSetting.Name = "lblLegendSetting"
        Me.lblLegendSetting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLegendSetting.Size = New System.Drawing.Size(266, 15)
        Me.lblLegendSetting.TabIndex = 39
        Me.lblLegendSetting.Text = "Verzeichnis Legenden-Konfigurationen:"
        '
        'txtLegendSettings
        '
        Me.txtLegendSettings.AcceptsReturn = True
        Me.txtLegendSettings.AllowedBlank = True
        Me.txtLegendSettings.AllowedNull = True
        Me.txtLegendSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLegendSettings.AutoTextAlign = True
        Me.txtLegendSettings.BackColor = System.Drawing.SystemColors.Window
        Me.txtLegendSettings.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLegendSettings.ButtonDistanceLeft = 3
        Me.txtLegendSettings.ButtonDistanceTop = -3
        Me.txtLegendSettings.ButtonHeight = 26
        Me.txtLegendSettings.ButtonTag = "2870"
        Me.txtLegendSettings.ButtonText = "Durchsuchen ..."
        Me.txtLegendSettings.ButtonToolTipText = ""
        Me.txtLegendSettings.ButtonWidth = 100
        Me.txtLegendSettings.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLegendSettings.DefaultNumericValue = 0R
        Me.txtLegendSettings.DialogDescription = "Ordner der Legenden-Konfigurationen wählen"
        Me.txtLegendSettings.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLegendSettings.DialogTag = ""
        Me.txtLegendSettings.DialogTitle = "Datei wählen"
        Me.txtLegendSettings.ErrorHandlerTag = "300"
        Me.txtLegendSettings.ErrorTag = ""
        Me.txtLegendSettings.ErrorText = "Ungültiger Wert!"
        Me.txtLegendSettings.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLegendSettings.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Folder
        Me.txtLegendSettings.InvalidChar = ""
        Me.txtLegendSettings.InvalidCharTag = ""
        Me.txtLegendSettings.Location = New System.Drawing.Point(6, 119)
        Me.txtLegendSettings.MaxLength = 0
        Me.txtLegendSettings.MaxValue = Nothing
        Me.txtLegendSettings.MinValue = Nothing
        Me.txtLegendSettings.Name = "txtLegendSettings"
        Me.txtLegendSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLegendSettings.ShowButton = True
        Me.txtLegendSettings.ShowDialog = True
        Me.txtLegendSettings.Size = New System.Drawing.Size(373, 20)
        Me.txtLegendSettings.TabIndex = 38
        Me.txtLegendSettings.Tag = "2870"
        Me.txtLegendSettings.TotalWidth = 476
        '
        'txtUpdateDays
        '
        Me.txtUpdateDays.AllowedBlank = False
        Me.txtUpdateDays.AllowedNull = False
        Me.txtUpdateDays.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUpdateDays.AutoTextAlign = False
        Me.txtUpdateDays.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtUpdateDays.ButtonDistanceLeft = 3
        Me.txtUpdateDays.ButtonDistanceTop = -3
        Me.txtUpdateDays.ButtonHeight = 26
        Me.txtUpdateDays.ButtonTag = ""
        Me.txtUpdateDays.ButtonText = "Durchsuchen ..."
        Me.txtUpdateDays.ButtonToolTipText = ""
        Me.txtUpdateDays.ButtonWidth = 100
        Me.txtUpdateDays.DefaultNumericValue = 0R
        Me.txtUpdateDays.DialogDescription = "Ordner wählen"
        Me.txtUpdateDays.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtUpdateDays.DialogTag = ""
        Me.txtUpdateDays.DialogTitle = "Datei wählen"
        Me.txtUpdateDays.ErrorHandlerTag = "300"
        Me.txtUpdateDays.ErrorTag = ""
        Me.txtUpdateDays.ErrorText = "Ungültiger Wert!"
        Me.txtUpdateDays.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtUpdateDays.InvalidChar = ""
        Me.txtUpdateDays.InvalidCharTag = ""
        Me.txtUpdateDays.Location = New System.Drawing.Point(340, 273)
        Me.txtUpdateDays.MaxValue = New Nullable(Of Long)(365L)
        Me.txtUpdateDays.MinValue = New Nullable(Of Long)(0L)
        Me.txtUpdateDays.Name = "txtUpdateDays"
        Me.txtUpdateDays.ShowButton = False
        Me.txtUpdateDays.ShowDialog = True
        Me.txtUpdateDays.Size = New System.Drawing.Size(39, 20)
        Me.txtUpdateDays.TabIndex = 33
        Me.txtUpdateDays.Tag = "1462"
        Me.txtUpdateDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtUpdateDays.TotalWidth = 142
        '
        'lblUpdateDays
        '
        Me.lblUpdateDays.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUpdateDays.BackColor = System.Drawing.SystemColors.Control
        Me.lblUpdateDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUpdateDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUpdateDays.Location = New System.Drawing.Point(385, 276)
        Me.lblUpdateDays.Name = "lblUpdateDays"
        Me.lblUpdateDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUpdateDays.Size = New System.Drawing.Size(57, 18)
        Me.lblUpdateDays.TabIndex = 32
        Me.lblUpdateDays.Tag = "1463"
        Me.lblUpdateDays.Text = "Tage"
        '
        'lblUpdateIntervall
        '
        Me.lblUpdateIntervall.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUpdateIntervall.BackColor = System.Drawing.SystemColors.Control
        Me.lblUpdateIntervall.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUpdateIntervall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUpdateIntervall.Location = New System.Drawing.Point(247, 276)
        Me.lblUpdateIntervall.Name = "lblUpdateIntervall"
        Me.lblUpdateIntervall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUpdateIntervall.Size = New System.Drawing.Size(87, 18)
        Me.lblUpdateIntervall.TabIndex = 32
        Me.lblUpdateIntervall.Tag = "1461"
        Me.lblUpdateIntervall.Text = "Prüf.-Intervall:"
        Me.lblUpdateIntervall.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkAutoUpdate
        '
        Me.chkAutoUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.chkAutoUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutoUpdate.Location = New System.Drawing.Point(7, 273)
        Me.chkAutoUpdate.Name = "chkAutoUpdate"
        Me.chkAutoUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoUpdate.Size = New System.Drawing.Size(225, 20)
        Me.chkAutoUpdate.TabIndex = 31
        Me.chkAutoUpdate.Tag = "1460"
        Me.chkAutoUpdate.Text = "Automatische Überprüfung auf Updates "
        Me.chkAutoUpdate.UseVisualStyleBackColor = False
        '
        'txtScaleFactor
        '
        Me.txtScaleFactor.AllowedBlank = False
        Me.txtScaleFactor.AllowedNull = False
        Me.txtScaleFactor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtScaleFactor.AutoTextAlign = False
        Me.txtScaleFactor.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtScaleFactor.ButtonDistanceLeft = 3
        Me.txtScaleFactor.ButtonDistanceTop = -3
        Me.txtScaleFactor.ButtonHeight = 26
        Me.txtScaleFactor.ButtonTag = ""
        Me.txtScaleFactor.ButtonText = "Durchsuchen ..."
        Me.txtScaleFactor.ButtonToolTipText = ""
        Me.txtScaleFactor.ButtonWidth = 100
        Me.txtScaleFactor.DefaultNumericValue = 0R
        Me.txtScaleFactor.DialogDescription = "Ordner wählen"
        Me.txtScaleFactor.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtScaleFactor.DialogTag = ""
        Me.txtScaleFactor.DialogTitle = "Datei wählen"
        Me.txtScaleFactor.ErrorHandlerTag = "300"
        Me.txtScaleFactor.ErrorTag = ""
        Me.txtScaleFactor.ErrorText = "Ungültiger Wert!"
        Me.txtScaleFactor.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtScaleFactor.InvalidChar = ""
        Me.txtScaleFactor.InvalidCharTag = ""
        Me.txtScaleFactor.Location = New System.Drawing.Point(340, 221)
        Me.txtScaleFactor.MaxValue = Nothing
        Me.txtScaleFactor.MinValue = Nothing
        Me.txtScaleFactor.Name = "txtScaleFactor"
        Me.txtScaleFactor.ShowButton = False
        Me.txtScaleFactor.ShowDialog = True
        Me.txtScaleFactor.Size = New System.Drawing.Size(77, 20)
        Me.txtScaleFactor.TabIndex = 27
        Me.txtScaleFactor.Tag = "1522"
        Me.txtScaleFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtScaleFactor.TotalWidth = 180
        '
        'chkAssistentStart
        '
        Me.chkAssistentStart.BackColor = System.Drawing.SystemColors.Control
        Me.chkAssistentStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAssistentStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAssistentStart.Location = New System.Drawing.Point(7, 198)
        Me.chkAssistentStart.Name = "chkAssistentStart"
        Me.chkAssistentStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAssistentStart.Size = New System.Drawing.Size(267, 20)
        Me.chkAssistentStart.TabIndex = 9
        Me.chkAssistentStart.Tag = "1090"
        Me.chkAssistentStart.Text = "Einführung beim PM+ -Start"
        Me.chkAssistentStart.UseVisualStyleBackColor = False
        '
        'lbldaten
        '
        Me.lbldaten.BackColor = System.Drawing.SystemColors.Control
        Me.lbldaten.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldaten.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbldaten.Location = New System.Drawing.Point(6, 7)
        Me.lbldaten.Name = "lbldaten"
        Me.lbldaten.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldaten.Size = New System.Drawing.Size(166, 15)
        Me.lbldaten.TabIndex = 16
        Me.lbldaten.Text = "Bibliothek-Verzeichnis :"
        '
        'cboLanguage
        '
        Me.cboLanguage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLanguage.FormattingEnabled = True
        Me.cboLanguage.Location = New System.Drawing.Point(340, 247)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.Size = New System.Drawing.Size(139, 21)
        Me.cboLanguage.Sorted = True
        Me.cboLanguage.TabIndex = 22
        Me.cboLanguage.Tag = "1523"
        '
        'chkStartseite
        '
        Me.chkStartseite.BackColor = System.Drawing.SystemColors.Control
        Me.chkStartseite.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkStartseite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStartseite.Location = New System.Drawing.Point(7, 221)
        Me.chkStartseite.Name = "chkStartseite"
        Me.chkStartseite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkStartseite.Size = New System.Drawing.Size(242, 23)
        Me.chkStartseite.TabIndex = 9
        Me.chkStartseite.Tag = "1199"
        Me.chkStartseite.Text = "Alle Assistenten-Startseiten anzeigen"
        Me.chkStartseite.UseVisualStyleBackColor = False
        '
        'chkStartanzeige
        '
        Me.chkStartanzeige.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkStartanzeige.BackColor = System.Drawing.SystemColors.Control
        Me.chkStartanzeige.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkStartanzeige.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStartanzeige.Location = New System.Drawing.Point(340, 198)
        Me.chkStartanzeige.Name = "chkStartanzeige"
        Me.chkStartanzeige.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkStartanzeige.Size = New System.Drawing.Size(124, 20)
        Me.chkStartanzeige.TabIndex = 11
        Me.chkStartanzeige.Tag = "1092"
        Me.chkStartanzeige.Text = "Startlogo anzeigen"
        Me.chkStartanzeige.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(169, 15)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Konfigurations-Datenbankdatei :"
        '
        'lblLanguage
        '
        Me.lblLanguage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLanguage.BackColor = System.Drawing.SystemColors.Control
        Me.lblLanguage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLanguage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLanguage.Location = New System.Drawing.Point(270, 247)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLanguage.Size = New System.Drawing.Size(66, 18)
        Me.lblLanguage.TabIndex = 23
        Me.lblLanguage.Tag = "1521"
        Me.lblLanguage.Text = "Sprache :"
        Me.lblLanguage.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(4, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(225, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Tag = "2871"
        Me.Label3.Text = "Verzeichnis für Temporäre Zeichnungen :"
        '
        'txtBibli
        '
        Me.txtBibli.AcceptsReturn = True
        Me.txtBibli.AllowedBlank = False
        Me.txtBibli.AllowedNull = True
        Me.txtBibli.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBibli.AutoTextAlign = True
        Me.txtBibli.BackColor = System.Drawing.SystemColors.Window
        Me.txtBibli.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBibli.ButtonDistanceLeft = 3
        Me.txtBibli.ButtonDistanceTop = -3
        Me.txtBibli.ButtonHeight = 26
        Me.txtBibli.ButtonTag = "1085"
        Me.txtBibli.ButtonText = "Durchsuchen ..."
        Me.txtBibli.ButtonToolTipText = ""
        Me.txtBibli.ButtonWidth = 100
        Me.txtBibli.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBibli.DefaultNumericValue = 0R
        Me.txtBibli.DialogDescription = "Bibliotheks-Ordner wählen"
        Me.txtBibli.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtBibli.DialogTag = ""
        Me.txtBibli.DialogTitle = "Datei wählen"
        Me.txtBibli.ErrorHandlerTag = "300"
        Me.txtBibli.ErrorTag = ""
        Me.txtBibli.ErrorText = "Ungültiger Wert!"
        Me.txtBibli.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBibli.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Folder
        Me.txtBibli.InvalidChar = ""
        Me.txtBibli.InvalidCharTag = ""
        Me.txtBibli.Location = New System.Drawing.Point(6, 25)
        Me.txtBibli.MaxLength = 0
        Me.txtBibli.MaxValue = Nothing
        Me.txtBibli.MinValue = Nothing
        Me.txtBibli.Name = "txtBibli"
        Me.txtBibli.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBibli.ShowButton = True
        Me.txtBibli.ShowDialog = True
        Me.txtBibli.Size = New System.Drawing.Size(373, 20)
        Me.txtBibli.TabIndex = 3
        Me.txtBibli.Tag = "1084"
        Me.txtBibli.TotalWidth = 476
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(234, 225)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(102, 18)
        Me.Label2.TabIndex = 23
        Me.Label2.Tag = "1520"
        Me.Label2.Text = "Maßstabsfaktor :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkHinweis
        '
        Me.chkHinweis.BackColor = System.Drawing.SystemColors.Control
        Me.chkHinweis.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHinweis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHinweis.Location = New System.Drawing.Point(7, 247)
        Me.chkHinweis.Name = "chkHinweis"
        Me.chkHinweis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHinweis.Size = New System.Drawing.Size(267, 20)
        Me.chkHinweis.TabIndex = 10
        Me.chkHinweis.Tag = "1091"
        Me.chkHinweis.Text = "Koordinaten-Hinweis für Ansichtsfenster aus"
        Me.chkHinweis.UseVisualStyleBackColor = False
        '
        'txtTemp
        '
        Me.txtTemp.AcceptsReturn = True
        Me.txtTemp.AllowedBlank = False
        Me.txtTemp.AllowedNull = True
        Me.txtTemp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTemp.AutoTextAlign = True
        Me.txtTemp.BackColor = System.Drawing.SystemColors.Window
        Me.txtTemp.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTemp.ButtonDistanceLeft = 3
        Me.txtTemp.ButtonDistanceTop = -3
        Me.txtTemp.ButtonHeight = 26
        Me.txtTemp.ButtonTag = "1089"
        Me.txtTemp.ButtonText = "Durchsuchen ..."
        Me.txtTemp.ButtonToolTipText = ""
        Me.txtTemp.ButtonWidth = 100
        Me.txtTemp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTemp.DefaultNumericValue = 0R
        Me.txtTemp.DialogDescription = "Ordner für temporäre Zeichnungen wählen"
        Me.txtTemp.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtTemp.DialogTag = "2871"
        Me.txtTemp.DialogTitle = "Datei wählen"
        Me.txtTemp.ErrorHandlerTag = "300"
        Me.txtTemp.ErrorTag = ""
        Me.txtTemp.ErrorText = "Ungültiger Wert!"
        Me.txtTemp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTemp.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Folder
        Me.txtTemp.InvalidChar = ""
        Me.txtTemp.InvalidCharTag = ""
        Me.txtTemp.Location = New System.Drawing.Point(6, 166)
        Me.txtTemp.MaxLength = 0
        Me.txtTemp.MaxValue = Nothing
        Me.txtTemp.MinValue = Nothing
        Me.txtTemp.Name = "txtTemp"
        Me.txtTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTemp.ShowButton = True
        Me.txtTemp.ShowDialog = True
        Me.txtTemp.Size = New System.Drawing.Size(373, 20)
        Me.txtTemp.TabIndex = 7
        Me.txtTemp.Tag = "2870"
        Me.txtTemp.TotalWidth = 476
        '
        'txtDaten
        '
        Me.txtDaten.AcceptsReturn = True
        Me.txtDaten.AllowedBlank = True
        Me.txtDaten.AllowedNull = True
        Me.txtDaten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDaten.AutoTextAlign = True
        Me.txtDaten.BackColor = System.Drawing.SystemColors.Window
        Me.txtDaten.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDaten.ButtonDistanceLeft = 3
        Me.txtDaten.ButtonDistanceTop = -3
        Me.txtDaten.ButtonHeight = 26
        Me.txtDaten.ButtonTag = "1087"
        Me.txtDaten.ButtonText = "Durchsuchen ..."
        Me.txtDaten.ButtonToolTipText = ""
        Me.txtDaten.ButtonWidth = 100
        Me.txtDaten.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDaten.DefaultNumericValue = 0R
        Me.txtDaten.DialogDescription = "Ordner wählen"
        Me.txtDaten.DialogFilter = "Datenbank-Datei|*.xml"
        Me.txtDaten.DialogTag = ""
        Me.txtDaten.DialogTitle = "Konfigurations-Datenbank-Datei wählen"
        Me.txtDaten.ErrorHandlerTag = "300"
        Me.txtDaten.ErrorTag = ""
        Me.txtDaten.ErrorText = "Ungültiger Wert!"
        Me.txtDaten.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDaten.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.File
        Me.txtDaten.InvalidChar = ""
        Me.txtDaten.InvalidCharTag = ""
        Me.txtDaten.Location = New System.Drawing.Point(6, 72)
        Me.txtDaten.MaxLength = 0
        Me.txtDaten.MaxValue = Nothing
        Me.txtDaten.MinValue = Nothing
        Me.txtDaten.Name = "txtDaten"
        Me.txtDaten.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDaten.ShowButton = True
        Me.txtDaten.ShowDialog = True
        Me.txtDaten.Size = New System.Drawing.Size(373, 20)
        Me.txtDaten.TabIndex = 5
        Me.txtDaten.Tag = "1086"
        Me.txtDaten.TotalWidth = 476
        '
        '_tabOpt_TabPage2
        '
        Me._tabOpt_TabPage2.Controls.Add(Me.dgvPlotter)
        Me._tabOpt_TabPage2.Controls.Add(Me.bdnPlotter)
        Me._tabOpt_TabPage2.Controls.Add(Me.cmdPlotter)
        Me._tabOpt_TabPage2.Controls.Add(Me.cmdAktPlotterliste)
        Me._tabOpt_TabPage2.Controls.Add(Me.picFilter)
        Me._tabOpt_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._tabOpt_TabPage2.Name = "_tabOpt_TabPage2"
        Me._tabOpt_TabPage2.Size = New System.Drawing.Size(486, 302)
        Me._tabOpt_TabPage2.TabIndex = 2
        Me._tabOpt_TabPage2.Text = "Plotter-Anpassung"
        '
        'picFilter
        '
        Me.picFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFilter.Image = CType(resources.GetObject("picFilter.Image"), System.Drawing.Image)
        Me.picFilter.Location = New System.Drawing.Point(283, 235)
        Me.picFilter.Name = "picFilter"
        Me.picFilter.Size = New System.Drawing.Size(12, 9)
        Me.picFilter.TabIndex = 18
        Me.picFilter.TabStop = False
        Me.picFilter.Tag = "8400"
        Me.picFilter.Visible = False
        '
        'dgvPlotter
        '
        Me.dgvPlotter.AllowUserToAddRows = False
        Me.dgvPlotter.AllowUserToDeleteRows = False
        Me.dgvPlotter.AllowUserToOrderColumns = True
        Me.dgvPlotter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPlotter.AutoGenerateColumns = False
        Me.dgvPlotter.BackgroundColor = System.Drawing.SystemColors.Menu
        Me.dgvPlotter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvPlotter.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPlotter.ButtonHeightStrain = -2
        Me.dgvPlotter.ButtonMovementX = -1
        Me.dgvPlotter.ButtonMovementY = -1
        Me.dgvPlotter.CellButtonTag = ""
        Me.dgvPlotter.CellButtonText = "..."
        Me.dgvPlotter.ColorDark = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvPlotter.ColorLight = System.Drawing.SystemColors.Window
        Me.dgvPlotter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPlotter.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.dgvPlotter.DataSource = Me.bdsVorlagen
        Me.dgvPlotter.DeleteRowByKey = False
        Me.dgvPlotter.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvPlotter.ErrorLabel = Me.lblError
        Me.dgvPlotter.ErrorLabelMovementX = 0
        Me.dgvPlotter.ErrorLabelMovementY = -2
        Me.dgvPlotter.ErrorType = False
        Me.dgvPlotter.FilterColumn = 0
        Me.dgvPlotter.FilterPictureBox = Me.picFilter
        Me.dgvPlotter.FilterPictureMovementX = -4
        Me.dgvPlotter.FilterPictureMovementY = 10
        Me.dgvPlotter.ForeColorReadOnly = System.Drawing.SystemColors.InactiveCaptionText
        Me.dgvPlotter.GroupedColor = False
        Me.dgvPlotter.Location = New System.Drawing.Point(3, 3)
        Me.dgvPlotter.MultiSelect = False
        Me.dgvPlotter.Name = "dgvPlotter"
        Me.dgvPlotter.RowHeadersVisible = False
        Me.dgvPlotter.RowTemplate.Height = 20
        Me.dgvPlotter.Size = New System.Drawing.Size(480, 226)
        Me.dgvPlotter.SqlLines = Nothing
        Me.dgvPlotter.TabIndex = 33
        Me.dgvPlotter.Tag = "1082"
        Me.dgvPlotter.ValidatingRow = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AllowedBlank = True
        Me.DataGridViewTextBoxColumn1.AllowedNull = True
        Me.DataGridViewTextBoxColumn1.AutoTextAlign = True
        Me.DataGridViewTextBoxColumn1.ButtonHeight = 0
        Me.DataGridViewTextBoxColumn1.ButtonTag = ""
        Me.DataGridViewTextBoxColumn1.ButtonText = "..."
        Me.DataGridViewTextBoxColumn1.ButtonToolTipText = ""
        Me.DataGridViewTextBoxColumn1.ButtonWidth = 26
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Bezeichnung"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn1.DialogDefaultPath = ""
        Me.DataGridViewTextBoxColumn1.DialogDescription = "Ordner wählen"
        Me.DataGridViewTextBoxColumn1.DialogFileName = ""
        Me.DataGridViewTextBoxColumn1.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.DataGridViewTextBoxColumn1.DialogTag = ""
        Me.DataGridViewTextBoxColumn1.DialogTitle = "Datei wählen"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Plotterbezeichnung"
        Me.DataGridViewTextBoxColumn1.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Text
        Me.DataGridViewTextBoxColumn1.InvalidChar = ""
        Me.DataGridViewTextBoxColumn1.InvalidCharTag = ""
        Me.DataGridViewTextBoxColumn1.MaxLength = 32767
        Me.DataGridViewTextBoxColumn1.MaxValue = Nothing
        Me.DataGridViewTextBoxColumn1.MinValue = Nothing
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.RessoureTag = "2510"
        Me.DataGridViewTextBoxColumn1.ShowButton = False
        Me.DataGridViewTextBoxColumn1.ShowDialog = True
        Me.DataGridViewTextBoxColumn1.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.DataGridViewTextBoxColumn1.Width = 300
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AllowedBlank = False
        Me.DataGridViewTextBoxColumn2.AllowedNull = True
        Me.DataGridViewTextBoxColumn2.AutoTextAlign = True
        Me.DataGridViewTextBoxColumn2.ButtonHeight = 0
        Me.DataGridViewTextBoxColumn2.ButtonTag = ""
        Me.DataGridViewTextBoxColumn2.ButtonText = "..."
        Me.DataGridViewTextBoxColumn2.ButtonToolTipText = ""
        Me.DataGridViewTextBoxColumn2.ButtonWidth = 26
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "OffsetX"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn2.DialogDefaultPath = ""
        Me.DataGridViewTextBoxColumn2.DialogDescription = "Ordner wählen"
        Me.DataGridViewTextBoxColumn2.DialogFileName = ""
        Me.DataGridViewTextBoxColumn2.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.DataGridViewTextBoxColumn2.DialogTag = ""
        Me.DataGridViewTextBoxColumn2.DialogTitle = "Datei wählen"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Offset X"
        Me.DataGridViewTextBoxColumn2.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Float
        Me.DataGridViewTextBoxColumn2.InvalidChar = ""
        Me.DataGridViewTextBoxColumn2.InvalidCharTag = ""
        Me.DataGridViewTextBoxColumn2.MaxLength = 32767
        Me.DataGridViewTextBoxColumn2.MaxValue = Nothing
        Me.DataGridViewTextBoxColumn2.MinValue = Nothing
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.RessoureTag = "2511"
        Me.DataGridViewTextBoxColumn2.ShowButton = False
        Me.DataGridViewTextBoxColumn2.ShowDialog = True
        Me.DataGridViewTextBoxColumn2.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.DataGridViewTextBoxColumn2.Width = 68
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AllowedBlank = False
        Me.DataGridViewTextBoxColumn3.AllowedNull = True
        Me.DataGridViewTextBoxColumn3.AutoTextAlign = True
        Me.DataGridViewTextBoxColumn3.ButtonHeight = 0
        Me.DataGridViewTextBoxColumn3.ButtonTag = ""
        Me.DataGridViewTextBoxColumn3.ButtonText = "..."
        Me.DataGridViewTextBoxColumn3.ButtonToolTipText = ""
        Me.DataGridViewTextBoxColumn3.ButtonWidth = 26
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "OffsetY"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn3.DialogDefaultPath = ""
        Me.DataGridViewTextBoxColumn3.DialogDescription = "Ordner wählen"
        Me.DataGridViewTextBoxColumn3.DialogFileName = ""
        Me.DataGridViewTextBoxColumn3.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.DataGridViewTextBoxColumn3.DialogTag = ""
        Me.DataGridViewTextBoxColumn3.DialogTitle = "Datei wählen"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Offset Y"
        Me.DataGridViewTextBoxColumn3.InputType = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.ValueType.Float
        Me.DataGridViewTextBoxColumn3.InvalidChar = ""
        Me.DataGridViewTextBoxColumn3.InvalidCharTag = ""
        Me.DataGridViewTextBoxColumn3.MaxLength = 32767
        Me.DataGridViewTextBoxColumn3.MaxValue = Nothing
        Me.DataGridViewTextBoxColumn3.MinValue = Nothing
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.RessoureTag = "2512"
        Me.DataGridViewTextBoxColumn3.ShowButton = False
        Me.DataGridViewTextBoxColumn3.ShowDialog = True
        Me.DataGridViewTextBoxColumn3.UniqueValue = Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn.UniqueType.None
        Me.DataGridViewTextBoxColumn3.Width = 68
        '
        'lblError
        '
        Me.lblError.AutoSize = True
        Me.lblError.Location = New System.Drawing.Point(74, 275)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(10, 13)
        Me.lblError.TabIndex = 16
        Me.lblError.Text = " "
        '
        'bdnPlotter
        '
        Me.bdnPlotter.AddNewItem = Nothing
        Me.bdnPlotter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bdnPlotter.BindingSource = Me.bdsPlotter
        Me.bdnPlotter.CountItem = Me.ToolStripLabel1
        Me.bdnPlotter.DeleteItem = Nothing
        Me.bdnPlotter.Dock = System.Windows.Forms.DockStyle.None
        Me.bdnPlotter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bdnPlotter.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.bdnPlotter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator1, Me.ToolStripTextBox1, Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator3, Me.ToolStripLabel2, Me.tscFilterPlotter})
        Me.bdnPlotter.Location = New System.Drawing.Point(4, 233)
        Me.bdnPlotter.MoveFirstItem = Me.ToolStripButton1
        Me.bdnPlotter.MoveLastItem = Me.ToolStripButton4
        Me.bdnPlotter.MoveNextItem = Me.ToolStripButton3
        Me.bdnPlotter.MovePreviousItem = Me.ToolStripButton2
        Me.bdnPlotter.Name = "bdnPlotter"
        Me.bdnPlotter.PositionItem = Me.ToolStripTextBox1
        Me.bdnPlotter.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.bdnPlotter.Size = New System.Drawing.Size(449, 25)
        Me.bdnPlotter.TabIndex = 32
        Me.bdnPlotter.Text = "BindingNavigator1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripLabel1.Text = "von {0}"
        Me.ToolStripLabel1.ToolTipText = "Die Gesamtanzahl der Elemente."
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Erste verschieben"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "Vorherige verschieben"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.AccessibleName = "Position"
        Me.ToolStripTextBox1.AutoSize = False
        Me.ToolStripTextBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(25, 23)
        Me.ToolStripTextBox1.Text = "0"
        Me.ToolStripTextBox1.ToolTipText = "Aktuelle Position"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "Nächste verschieben"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "Letzte verschieben"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(65, 22)
        Me.ToolStripLabel2.Text = "Filter Plotter:"
        '
        'tscFilterPlotter
        '
        Me.tscFilterPlotter.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscFilterPlotter.Name = "tscFilterPlotter"
        Me.tscFilterPlotter.Size = New System.Drawing.Size(200, 25)
        Me.tscFilterPlotter.Tag = "2100"
        '
        'cmdPlotter
        '
        Me.cmdPlotter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPlotter.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlotter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlotter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlotter.Location = New System.Drawing.Point(333, 264)
        Me.cmdPlotter.Name = "cmdPlotter"
        Me.cmdPlotter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlotter.Size = New System.Drawing.Size(116, 25)
        Me.cmdPlotter.TabIndex = 20
        Me.cmdPlotter.Tag = "1104"
        Me.cmdPlotter.Text = "Plotter hinzufügen"
        Me.cmdPlotter.UseVisualStyleBackColor = False
        '
        'cmdAktPlotterliste
        '
        Me.cmdAktPlotterliste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAktPlotterliste.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAktPlotterliste.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAktPlotterliste.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAktPlotterliste.Location = New System.Drawing.Point(211, 264)
        Me.cmdAktPlotterliste.Name = "cmdAktPlotterliste"
        Me.cmdAktPlotterliste.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAktPlotterliste.Size = New System.Drawing.Size(116, 25)
        Me.cmdAktPlotterliste.TabIndex = 19
        Me.cmdAktPlotterliste.Tag = "1103"
        Me.cmdAktPlotterliste.Text = "Liste aktualisieren"
        Me.cmdAktPlotterliste.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(156, 344)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 12
        Me.cmdOK.Tag = "401"
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbbruch.Location = New System.Drawing.Point(330, 344)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbbruch.Size = New System.Drawing.Size(81, 25)
        Me.cmdAbbruch.TabIndex = 14
        Me.cmdAbbruch.Tag = "404"
        Me.cmdAbbruch.Text = "&Abbrechen"
        Me.cmdAbbruch.UseVisualStyleBackColor = False
        '
        'errProvider
        '
        Me.errProvider.ContainerControl = Me
        '
        'frmEinstellung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(509, 376)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdSpeichern)
        Me.Controls.Add(Me.tabOpt)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAbbruch)
        Me.Controls.Add(Me.lblError)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 26)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(525, 415)
        Me.Name = "frmEinstellung"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "12"
        Me.Text = "Allgemeine Einstellungen"
        Me.tabOpt.ResumeLayout(False)
        Me._tabOpt_TabPage1.ResumeLayout(False)
        Me._tabOpt_TabPage1.PerformLayout()
        Me._tabOpt_TabPage2.ResumeLayout(False)
        Me._tabOpt_TabPage2.PerformLayout()
        CType(Me.picFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPlotter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bdsVorlagen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bdnPlotter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bdnPlotter.ResumeLayout(False)
        Me.bdnPlotter.PerformLayout()
        CType(Me.bdsPlotter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdHilfe As System.Windows.Forms.Button
    Public WithEvents cmdSpeichern As System.Windows.Forms.Button
    Public WithEvents chkHinweis As System.Windows.Forms.CheckBox
    Public WithEvents chkStartanzeige As System.Windows.Forms.CheckBox
    Public WithEvents chkAssistentStart As System.Windows.Forms.CheckBox
    Public WithEvents txtTemp As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents txtDaten As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents txtBibli As Belnotor.Applications.Controls.ExtendedTextBox
    Public comFileboxOpen As System.Windows.Forms.OpenFileDialog
    Public comFileboxSave As System.Windows.Forms.SaveFileDialog
    Public comFileboxFont As System.Windows.Forms.FontDialog
    Public comFileboxColor As System.Windows.Forms.ColorDialog
    Public comFileboxPrint As System.Windows.Forms.PrintDialog
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lbldaten As System.Windows.Forms.Label
    Public WithEvents _tabOpt_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdPlotter As System.Windows.Forms.Button
    Public WithEvents cmdAktPlotterliste As System.Windows.Forms.Button
    Public WithEvents _tabOpt_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents tabOpt As System.Windows.Forms.TabControl
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdAbbruch As System.Windows.Forms.Button
    Friend WithEvents comFolderOpen As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents bdsVorlagen As System.Windows.Forms.BindingSource
    Friend WithEvents bdnPlotter As System.Windows.Forms.BindingNavigator
    Friend WithEvents bdsPlotter As System.Windows.Forms.BindingSource
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscFilterPlotter As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents errProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents picFilter As System.Windows.Forms.PictureBox
    Friend WithEvents dgvPlotter As Belnotor.Applications.Controls.ExtendedDataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As Belnotor.Applications.Controls.ExtendedDataGridViewTextBoxColumn
    Public WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cboLanguage As System.Windows.Forms.ComboBox
    Public WithEvents chkStartseite As System.Windows.Forms.CheckBox
    Friend WithEvents txtScaleFactor As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents chkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents txtUpdateDays As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents lblUpdateDays As System.Windows.Forms.Label
    Public WithEvents lblUpdateIntervall As System.Windows.Forms.Label
    Public WithEvents lblLegendSetting As System.Windows.Forms.Label
    Public WithEvents txtLegendSettings As Belnotor.Applications.Controls.ExtendedTextBox
#End Region
End Class
