<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizToolsLayoutPage
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizToolsLayoutPage))
        Me.lblPlotter = New System.Windows.Forms.Label()
        Me.lblFormat = New System.Windows.Forms.Label()
        Me.lblStil = New System.Windows.Forms.Label()
        Me.optAusrichtung_1 = New System.Windows.Forms.RadioButton()
        Me.optAusrichtung_0 = New System.Windows.Forms.RadioButton()
        Me.fraAusrichtung = New System.Windows.Forms.GroupBox()
        Me.picAligment = New System.Windows.Forms.PictureBox()
        Me.imgAligList = New System.Windows.Forms.ImageList(Me.components)
        Me.fraPrintArea = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPrintAreaY = New System.Windows.Forms.Label()
        Me.lblPrintAreaX = New System.Windows.Forms.Label()
        Me.fraPageBorder = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblPageY = New System.Windows.Forms.Label()
        Me.lblPageX = New System.Windows.Forms.Label()
        Me.cmdLayoutUpdate = New System.Windows.Forms.Button()
        Me.cboPlotstil = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboFormat = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.cboPlotter = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.lblPaperUnits = New System.Windows.Forms.Label()
        Me.fraAusrichtung.SuspendLayout()
        CType(Me.picAligment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPrintArea.SuspendLayout()
        Me.fraPageBorder.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPlotter
        '
        Me.lblPlotter.BackColor = System.Drawing.SystemColors.Control
        Me.lblPlotter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPlotter.Enabled = False
        Me.lblPlotter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlotter.Location = New System.Drawing.Point(163, 101)
        Me.lblPlotter.Name = "lblPlotter"
        Me.lblPlotter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPlotter.Size = New System.Drawing.Size(65, 17)
        Me.lblPlotter.TabIndex = 134
        Me.lblPlotter.Text = "Plotter:"
        Me.lblPlotter.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFormat
        '
        Me.lblFormat.BackColor = System.Drawing.SystemColors.Control
        Me.lblFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormat.Enabled = False
        Me.lblFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormat.Location = New System.Drawing.Point(158, 127)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormat.Size = New System.Drawing.Size(70, 18)
        Me.lblFormat.TabIndex = 136
        Me.lblFormat.Text = "Papierformat:"
        Me.lblFormat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStil
        '
        Me.lblStil.BackColor = System.Drawing.SystemColors.Control
        Me.lblStil.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStil.Enabled = False
        Me.lblStil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStil.Location = New System.Drawing.Point(163, 291)
        Me.lblStil.Name = "lblStil"
        Me.lblStil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStil.Size = New System.Drawing.Size(65, 17)
        Me.lblStil.TabIndex = 138
        Me.lblStil.Text = "Plotstil:"
        Me.lblStil.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'optAusrichtung_1
        '
        Me.optAusrichtung_1.BackColor = System.Drawing.SystemColors.Control
        Me.optAusrichtung_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAusrichtung_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAusrichtung_1.Location = New System.Drawing.Point(128, 18)
        Me.optAusrichtung_1.Name = "optAusrichtung_1"
        Me.optAusrichtung_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAusrichtung_1.Size = New System.Drawing.Size(81, 25)
        Me.optAusrichtung_1.TabIndex = 6
        Me.optAusrichtung_1.Tag = "1041"
        Me.optAusrichtung_1.Text = "Querformat"
        Me.optAusrichtung_1.UseVisualStyleBackColor = False
        '
        'optAusrichtung_0
        '
        Me.optAusrichtung_0.BackColor = System.Drawing.SystemColors.Control
        Me.optAusrichtung_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAusrichtung_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAusrichtung_0.Location = New System.Drawing.Point(24, 18)
        Me.optAusrichtung_0.Name = "optAusrichtung_0"
        Me.optAusrichtung_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAusrichtung_0.Size = New System.Drawing.Size(81, 25)
        Me.optAusrichtung_0.TabIndex = 5
        Me.optAusrichtung_0.Tag = "1240"
        Me.optAusrichtung_0.Text = "Hochformat"
        Me.optAusrichtung_0.UseVisualStyleBackColor = False
        '
        'fraAusrichtung
        '
        Me.fraAusrichtung.BackColor = System.Drawing.SystemColors.Control
        Me.fraAusrichtung.Controls.Add(Me.picAligment)
        Me.fraAusrichtung.Controls.Add(Me.optAusrichtung_1)
        Me.fraAusrichtung.Controls.Add(Me.optAusrichtung_0)
        Me.fraAusrichtung.Enabled = False
        Me.fraAusrichtung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAusrichtung.Location = New System.Drawing.Point(234, 151)
        Me.fraAusrichtung.Name = "fraAusrichtung"
        Me.fraAusrichtung.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAusrichtung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAusrichtung.Size = New System.Drawing.Size(303, 55)
        Me.fraAusrichtung.TabIndex = 139
        Me.fraAusrichtung.TabStop = False
        Me.fraAusrichtung.Text = "Zeichnungsausrichtung"
        '
        'picAligment
        '
        Me.picAligment.Image = CType(resources.GetObject("picAligment.Image"), System.Drawing.Image)
        Me.picAligment.Location = New System.Drawing.Point(232, 15)
        Me.picAligment.Name = "picAligment"
        Me.picAligment.Size = New System.Drawing.Size(32, 32)
        Me.picAligment.TabIndex = 8
        Me.picAligment.TabStop = False
        Me.picAligment.Visible = False
        '
        'imgAligList
        '
        Me.imgAligList.ImageStream = CType(resources.GetObject("imgAligList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgAligList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgAligList.Images.SetKeyName(0, "Hochformat.ico")
        Me.imgAligList.Images.SetKeyName(1, "Querformat.ico")
        '
        'fraPrintArea
        '
        Me.fraPrintArea.BackColor = System.Drawing.SystemColors.Control
        Me.fraPrintArea.Controls.Add(Me.Label5)
        Me.fraPrintArea.Controls.Add(Me.Label6)
        Me.fraPrintArea.Controls.Add(Me.lblPrintAreaY)
        Me.fraPrintArea.Controls.Add(Me.lblPrintAreaX)
        Me.fraPrintArea.Enabled = False
        Me.fraPrintArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPrintArea.Location = New System.Drawing.Point(234, 210)
        Me.fraPrintArea.Name = "fraPrintArea"
        Me.fraPrintArea.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPrintArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPrintArea.Size = New System.Drawing.Size(145, 72)
        Me.fraPrintArea.TabIndex = 142
        Me.fraPrintArea.TabStop = False
        Me.fraPrintArea.Text = "Druckbarer Bereich"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 19)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Höhe:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 19)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Breite:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPrintAreaY
        '
        Me.lblPrintAreaY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrintAreaY.Location = New System.Drawing.Point(59, 44)
        Me.lblPrintAreaY.Name = "lblPrintAreaY"
        Me.lblPrintAreaY.Size = New System.Drawing.Size(68, 19)
        Me.lblPrintAreaY.TabIndex = 1
        Me.lblPrintAreaY.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPrintAreaX
        '
        Me.lblPrintAreaX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrintAreaX.Location = New System.Drawing.Point(59, 21)
        Me.lblPrintAreaX.Name = "lblPrintAreaX"
        Me.lblPrintAreaX.Size = New System.Drawing.Size(68, 19)
        Me.lblPrintAreaX.TabIndex = 0
        Me.lblPrintAreaX.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraPageBorder
        '
        Me.fraPageBorder.BackColor = System.Drawing.SystemColors.Control
        Me.fraPageBorder.Controls.Add(Me.Label7)
        Me.fraPageBorder.Controls.Add(Me.Label8)
        Me.fraPageBorder.Controls.Add(Me.lblPageY)
        Me.fraPageBorder.Controls.Add(Me.lblPageX)
        Me.fraPageBorder.Enabled = False
        Me.fraPageBorder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPageBorder.Location = New System.Drawing.Point(392, 210)
        Me.fraPageBorder.Name = "fraPageBorder"
        Me.fraPageBorder.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPageBorder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPageBorder.Size = New System.Drawing.Size(145, 72)
        Me.fraPageBorder.TabIndex = 143
        Me.fraPageBorder.TabStop = False
        Me.fraPageBorder.Text = "Blattrand"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 19)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Höhe:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 19)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Breite:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPageY
        '
        Me.lblPageY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPageY.Location = New System.Drawing.Point(58, 45)
        Me.lblPageY.Name = "lblPageY"
        Me.lblPageY.Size = New System.Drawing.Size(68, 19)
        Me.lblPageY.TabIndex = 3
        Me.lblPageY.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPageX
        '
        Me.lblPageX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPageX.Location = New System.Drawing.Point(58, 22)
        Me.lblPageX.Name = "lblPageX"
        Me.lblPageX.Size = New System.Drawing.Size(68, 19)
        Me.lblPageX.TabIndex = 2
        Me.lblPageX.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdLayoutUpdate
        '
        Me.cmdLayoutUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLayoutUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLayoutUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLayoutUpdate.Enabled = False
        Me.cmdLayoutUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLayoutUpdate.Location = New System.Drawing.Point(10, 358)
        Me.cmdLayoutUpdate.Name = "cmdLayoutUpdate"
        Me.cmdLayoutUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLayoutUpdate.Size = New System.Drawing.Size(113, 25)
        Me.cmdLayoutUpdate.TabIndex = 144
        Me.cmdLayoutUpdate.Tag = "4080"
        Me.cmdLayoutUpdate.Text = "Protokoll"
        Me.cmdLayoutUpdate.UseVisualStyleBackColor = False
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
        Me.cboPlotstil.DeleteKeyText = ""
        Me.cboPlotstil.DeleteKeyValue = Nothing
        Me.cboPlotstil.DeleteTextValue = False
        Me.cboPlotstil.DialogDescription = "Ordner wählen"
        Me.cboPlotstil.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboPlotstil.DialogTag = ""
        Me.cboPlotstil.DialogTitle = "Datei wählen"
        Me.cboPlotstil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlotstil.Enabled = False
        Me.cboPlotstil.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPlotstil.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboPlotstil.InvalidChar = ""
        Me.cboPlotstil.InvalidCharTag = ""
        Me.cboPlotstil.Location = New System.Drawing.Point(234, 288)
        Me.cboPlotstil.MaxValue = Nothing
        Me.cboPlotstil.MinValue = Nothing
        Me.cboPlotstil.Name = "cboPlotstil"
        Me.cboPlotstil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPlotstil.ShowButton = False
        Me.cboPlotstil.ShowDialog = True
        Me.cboPlotstil.Size = New System.Drawing.Size(303, 21)
        Me.cboPlotstil.TabIndex = 137
        Me.cboPlotstil.Tag = "1239"
        Me.cboPlotstil.TotalWidth = 406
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
        Me.cboFormat.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboFormat.InvalidChar = ""
        Me.cboFormat.InvalidCharTag = ""
        Me.cboFormat.Location = New System.Drawing.Point(234, 124)
        Me.cboFormat.MaxValue = Nothing
        Me.cboFormat.MinValue = Nothing
        Me.cboFormat.Name = "cboFormat"
        Me.cboFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFormat.ShowButton = False
        Me.cboFormat.ShowDialog = True
        Me.cboFormat.Size = New System.Drawing.Size(303, 21)
        Me.cboFormat.TabIndex = 135
        Me.cboFormat.Tag = "1238"
        Me.cboFormat.TotalWidth = 406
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
        Me.cboPlotter.DeleteKeyText = ""
        Me.cboPlotter.DeleteKeyValue = Nothing
        Me.cboPlotter.DeleteTextValue = False
        Me.cboPlotter.DialogDescription = "Ordner wählen"
        Me.cboPlotter.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboPlotter.DialogTag = ""
        Me.cboPlotter.DialogTitle = "Datei wählen"
        Me.cboPlotter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlotter.Enabled = False
        Me.cboPlotter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPlotter.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboPlotter.InvalidChar = ""
        Me.cboPlotter.InvalidCharTag = ""
        Me.cboPlotter.Location = New System.Drawing.Point(234, 97)
        Me.cboPlotter.MaxValue = Nothing
        Me.cboPlotter.MinValue = Nothing
        Me.cboPlotter.Name = "cboPlotter"
        Me.cboPlotter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPlotter.ShowButton = False
        Me.cboPlotter.ShowDialog = True
        Me.cboPlotter.Size = New System.Drawing.Size(303, 21)
        Me.cboPlotter.Sorted = True
        Me.cboPlotter.TabIndex = 133
        Me.cboPlotter.Tag = "1237"
        Me.cboPlotter.TotalWidth = 406
        '
        'WizardControl
        '
        Me.WizardControl.BackButtonTag = "4001"
        Me.WizardControl.BackButtonText = "< &Zurück"
        Me.WizardControl.BackJumpPage = 0
        Me.WizardControl.ButtonValue = CType(0, Short)
        Me.WizardControl.CancelButtonTag = "4003"
        Me.WizardControl.CancelButtonText = "&Abbrechen"
        Me.WizardControl.CloseButtonTag = ""
        Me.WizardControl.DescriptionTag = "4082"
        Me.WizardControl.DescriptionText = "Beschreibung"
        Me.WizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl.EnabledBackButton = True
        Me.WizardControl.EnabledCancelButton = True
        Me.WizardControl.EnabledHelpButton = True
        Me.WizardControl.EnabledNextButton = False
        Me.WizardControl.EnabledRepeatButton = True
        Me.WizardControl.EnabledSaveButton = True
        Me.WizardControl.FormCaption = "Parameter"
        Me.WizardControl.FormReturnValue = 0
        Me.WizardControl.HelpButtonTag = "4000"
        Me.WizardControl.HelpButtonText = "&Hilfe"
        Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wiztoolslayout
        Me.WizardControl.HelpKey = 0
        Me.WizardControl.InfoTag = Nothing
        Me.WizardControl.InfoText = "Zusammenfassung"
        Me.WizardControl.Location = New System.Drawing.Point(0, 0)
        Me.WizardControl.Name = "WizardControl"
        Me.WizardControl.NextButtonTag = "4002"
        Me.WizardControl.NextButtonText = "&Weiter >"
        Me.WizardControl.NextJumpPage = 0
        Me.WizardControl.PageTypeValue = Belnotor.Applications.PMplus.Wizard.WizardpageControl.PageType.Wizard
        Me.WizardControl.ProgressBarCustomText = Nothing
        Me.WizardControl.ProgressBarHeight = 16
        Me.WizardControl.ProgressBarTextColor = System.Drawing.Color.Black
        Me.WizardControl.ProgressBarTextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WizardControl.ProgressBarTextPositionY = 3.0R
        Me.WizardControl.ProtocolBottom = 11
        Me.WizardControl.ProtocolLeft = 11
        Me.WizardControl.RepeatButtonTag = "4018"
        Me.WizardControl.RepeatButtonText = "Vorgang wiederholen"
        Me.WizardControl.SaveButtonTag = "401"
        Me.WizardControl.SaveButtonText = "Protokoll"
        Me.WizardControl.ShowHelpButton = True
        Me.WizardControl.ShowPicture = False
        Me.WizardControl.ShowProgressBar = False
        Me.WizardControl.ShowProgressBarText = True
        Me.WizardControl.ShowProtocol = False
        Me.WizardControl.ShowRepeatButton = False
        Me.WizardControl.ShowResultinfo = False
        Me.WizardControl.ShowSaveButton = False
        Me.WizardControl.Size = New System.Drawing.Size(559, 392)
        Me.WizardControl.TabIndex = 0
        Me.WizardControl.TitleTag = "4081"
        Me.WizardControl.TitleText = "Titel"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
        '
        'lblPaperUnits
        '
        Me.lblPaperUnits.AutoSize = True
        Me.lblPaperUnits.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPaperUnits.Location = New System.Drawing.Point(338, 330)
        Me.lblPaperUnits.Name = "lblPaperUnits"
        Me.lblPaperUnits.Size = New System.Drawing.Size(13, 13)
        Me.lblPaperUnits.TabIndex = 145
        Me.lblPaperUnits.Tag = "10"
        Me.lblPaperUnits.Text = "1"
        Me.lblPaperUnits.Visible = False
        '
        'frmWizToolsLayoutPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 392)
        Me.Controls.Add(Me.lblPaperUnits)
        Me.Controls.Add(Me.cmdLayoutUpdate)
        Me.Controls.Add(Me.fraPageBorder)
        Me.Controls.Add(Me.fraPrintArea)
        Me.Controls.Add(Me.fraAusrichtung)
        Me.Controls.Add(Me.lblStil)
        Me.Controls.Add(Me.cboPlotstil)
        Me.Controls.Add(Me.lblFormat)
        Me.Controls.Add(Me.cboFormat)
        Me.Controls.Add(Me.lblPlotter)
        Me.Controls.Add(Me.cboPlotter)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 430)
        Me.Name = "frmWizToolsLayoutPage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4070"
        Me.Text = "Assistent - Layout erstellen"
        Me.fraAusrichtung.ResumeLayout(False)
        CType(Me.picAligment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPrintArea.ResumeLayout(False)
        Me.fraPageBorder.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WizardControl As Wizard.WizardpageControl
    Public WithEvents lblPlotter As System.Windows.Forms.Label
    Public WithEvents cboPlotter As Controls.ExtendedComboBox
    Public WithEvents lblFormat As System.Windows.Forms.Label
    Public WithEvents cboFormat As Controls.ExtendedComboBox
    Public WithEvents lblStil As System.Windows.Forms.Label
    Public WithEvents cboPlotstil As Controls.ExtendedComboBox
    Public WithEvents optAusrichtung_1 As System.Windows.Forms.RadioButton
    Public WithEvents optAusrichtung_0 As System.Windows.Forms.RadioButton
    Public WithEvents fraAusrichtung As System.Windows.Forms.GroupBox
    Friend WithEvents imgAligList As System.Windows.Forms.ImageList
    Public WithEvents fraPrintArea As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblPrintAreaY As System.Windows.Forms.Label
    Friend WithEvents lblPrintAreaX As System.Windows.Forms.Label
    Public WithEvents fraPageBorder As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPageY As System.Windows.Forms.Label
    Friend WithEvents lblPageX As System.Windows.Forms.Label
    Friend WithEvents picAligment As System.Windows.Forms.PictureBox
    Public WithEvents cmdLayoutUpdate As System.Windows.Forms.Button
    Friend WithEvents lblPaperUnits As System.Windows.Forms.Label
End Class
