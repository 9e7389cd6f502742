<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizAreaPageKS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizAreaPageKS))
        Me.lblFang = New System.Windows.Forms.Label()
        Me.imgAligList = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdSelect = New System.Windows.Forms.Button()
        Me.cmdExtend = New System.Windows.Forms.Button()
        Me.grpEP1 = New System.Windows.Forms.GroupBox()
        Me.txtEP1Y = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtEP1X = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblEP1X = New System.Windows.Forms.Label()
        Me.lblEP1Y = New System.Windows.Forms.Label()
        Me.grpEP2 = New System.Windows.Forms.GroupBox()
        Me.txtEP2X = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtEP2Y = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblEP2Y = New System.Windows.Forms.Label()
        Me.lblEP2X = New System.Windows.Forms.Label()
        Me.grpFang = New System.Windows.Forms.GroupBox()
        Me.cboFang = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.cmdPolyline = New System.Windows.Forms.Button()
        Me.chkPoly = New System.Windows.Forms.CheckBox()
        Me.grpPolyline = New System.Windows.Forms.GroupBox()
        Me.grpEP1.SuspendLayout()
        Me.grpEP2.SuspendLayout()
        Me.grpFang.SuspendLayout()
        Me.grpPolyline.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFang
        '
        Me.lblFang.BackColor = System.Drawing.SystemColors.Control
        Me.lblFang.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFang.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFang.Location = New System.Drawing.Point(14, 22)
        Me.lblFang.Name = "lblFang"
        Me.lblFang.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFang.Size = New System.Drawing.Size(65, 17)
        Me.lblFang.TabIndex = 141
        Me.lblFang.Tag = "4514"
        Me.lblFang.Text = "Abstand:"
        Me.lblFang.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'imgAligList
        '
        Me.imgAligList.ImageStream = CType(resources.GetObject("imgAligList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgAligList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgAligList.Images.SetKeyName(0, "Hochformat.ico")
        Me.imgAligList.Images.SetKeyName(1, "Querformat.ico")
        '
        'cmdSelect
        '
        Me.cmdSelect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelect.Location = New System.Drawing.Point(234, 242)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelect.Size = New System.Drawing.Size(97, 26)
        Me.cmdSelect.TabIndex = 144
        Me.cmdSelect.Tag = "4516"
        Me.cmdSelect.Text = "Bereich wählen"
        Me.cmdSelect.UseVisualStyleBackColor = False
        '
        'cmdExtend
        '
        Me.cmdExtend.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExtend.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExtend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExtend.Location = New System.Drawing.Point(440, 242)
        Me.cmdExtend.Name = "cmdExtend"
        Me.cmdExtend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExtend.Size = New System.Drawing.Size(97, 26)
        Me.cmdExtend.TabIndex = 143
        Me.cmdExtend.Tag = "4517"
        Me.cmdExtend.Text = "Plangrenzen"
        Me.cmdExtend.UseVisualStyleBackColor = False
        '
        'grpEP1
        '
        Me.grpEP1.Controls.Add(Me.txtEP1Y)
        Me.grpEP1.Controls.Add(Me.txtEP1X)
        Me.grpEP1.Controls.Add(Me.lblEP1X)
        Me.grpEP1.Controls.Add(Me.lblEP1Y)
        Me.grpEP1.Location = New System.Drawing.Point(234, 146)
        Me.grpEP1.Name = "grpEP1"
        Me.grpEP1.Size = New System.Drawing.Size(144, 80)
        Me.grpEP1.TabIndex = 145
        Me.grpEP1.TabStop = False
        Me.grpEP1.Tag = "6551"
        Me.grpEP1.Text = "Erster Eckpunkt:"
        '
        'txtEP1Y
        '
        Me.txtEP1Y.AcceptsReturn = True
        Me.txtEP1Y.AllowedBlank = False
        Me.txtEP1Y.AllowedNull = True
        Me.txtEP1Y.AutoTextAlign = False
        Me.txtEP1Y.BackColor = System.Drawing.SystemColors.Window
        Me.txtEP1Y.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtEP1Y.ButtonDistanceLeft = 3
        Me.txtEP1Y.ButtonDistanceTop = -3
        Me.txtEP1Y.ButtonHeight = 26
        Me.txtEP1Y.ButtonTag = ""
        Me.txtEP1Y.ButtonText = "Durchsuchen ..."
        Me.txtEP1Y.ButtonToolTipText = ""
        Me.txtEP1Y.ButtonWidth = 100
        Me.txtEP1Y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEP1Y.DefaultNumericValue = 0R
        Me.txtEP1Y.DialogDescription = "Ordner wählen"
        Me.txtEP1Y.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtEP1Y.DialogTag = ""
        Me.txtEP1Y.DialogTitle = "Datei wählen"
        Me.txtEP1Y.ErrorTag = ""
        Me.txtEP1Y.ErrorText = "Ungültiger Wert!"
        Me.txtEP1Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEP1Y.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtEP1Y.InvalidChar = ""
        Me.txtEP1Y.InvalidCharTag = ""
        Me.txtEP1Y.Location = New System.Drawing.Point(36, 45)
        Me.txtEP1Y.MaxLength = 0
        Me.txtEP1Y.MaxValue = Nothing
        Me.txtEP1Y.MinValue = Nothing
        Me.txtEP1Y.Name = "txtEP1Y"
        Me.txtEP1Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEP1Y.ShowButton = False
        Me.txtEP1Y.ShowDialog = True
        Me.txtEP1Y.Size = New System.Drawing.Size(96, 20)
        Me.txtEP1Y.TabIndex = 136
        Me.txtEP1Y.Tag = "6552"
        Me.txtEP1Y.Text = "0"
        Me.txtEP1Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtEP1Y.TotalWidth = 199
        '
        'txtEP1X
        '
        Me.txtEP1X.AcceptsReturn = True
        Me.txtEP1X.AllowedBlank = False
        Me.txtEP1X.AllowedNull = True
        Me.txtEP1X.AutoTextAlign = False
        Me.txtEP1X.BackColor = System.Drawing.SystemColors.Window
        Me.txtEP1X.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtEP1X.ButtonDistanceLeft = 3
        Me.txtEP1X.ButtonDistanceTop = -3
        Me.txtEP1X.ButtonHeight = 26
        Me.txtEP1X.ButtonTag = ""
        Me.txtEP1X.ButtonText = "Durchsuchen ..."
        Me.txtEP1X.ButtonToolTipText = ""
        Me.txtEP1X.ButtonWidth = 100
        Me.txtEP1X.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEP1X.DefaultNumericValue = 0R
        Me.txtEP1X.DialogDescription = "Ordner wählen"
        Me.txtEP1X.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtEP1X.DialogTag = ""
        Me.txtEP1X.DialogTitle = "Datei wählen"
        Me.txtEP1X.ErrorTag = ""
        Me.txtEP1X.ErrorText = "Ungültiger Wert!"
        Me.txtEP1X.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEP1X.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtEP1X.InvalidChar = ""
        Me.txtEP1X.InvalidCharTag = ""
        Me.txtEP1X.Location = New System.Drawing.Point(36, 19)
        Me.txtEP1X.MaxLength = 0
        Me.txtEP1X.MaxValue = Nothing
        Me.txtEP1X.MinValue = Nothing
        Me.txtEP1X.Name = "txtEP1X"
        Me.txtEP1X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEP1X.ShowButton = False
        Me.txtEP1X.ShowDialog = True
        Me.txtEP1X.Size = New System.Drawing.Size(96, 20)
        Me.txtEP1X.TabIndex = 136
        Me.txtEP1X.Tag = "6553"
        Me.txtEP1X.Text = "0"
        Me.txtEP1X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtEP1X.TotalWidth = 199
        '
        'lblEP1X
        '
        Me.lblEP1X.AutoSize = True
        Me.lblEP1X.Location = New System.Drawing.Point(13, 22)
        Me.lblEP1X.Name = "lblEP1X"
        Me.lblEP1X.Size = New System.Drawing.Size(17, 13)
        Me.lblEP1X.TabIndex = 137
        Me.lblEP1X.Tag = "6554"
        Me.lblEP1X.Text = "X:"
        Me.lblEP1X.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEP1Y
        '
        Me.lblEP1Y.AutoSize = True
        Me.lblEP1Y.Location = New System.Drawing.Point(13, 48)
        Me.lblEP1Y.Name = "lblEP1Y"
        Me.lblEP1Y.Size = New System.Drawing.Size(17, 13)
        Me.lblEP1Y.TabIndex = 137
        Me.lblEP1Y.Tag = "6555"
        Me.lblEP1Y.Text = "Y:"
        Me.lblEP1Y.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpEP2
        '
        Me.grpEP2.Controls.Add(Me.txtEP2X)
        Me.grpEP2.Controls.Add(Me.txtEP2Y)
        Me.grpEP2.Controls.Add(Me.lblEP2Y)
        Me.grpEP2.Controls.Add(Me.lblEP2X)
        Me.grpEP2.Location = New System.Drawing.Point(393, 146)
        Me.grpEP2.Name = "grpEP2"
        Me.grpEP2.Size = New System.Drawing.Size(144, 80)
        Me.grpEP2.TabIndex = 166
        Me.grpEP2.TabStop = False
        Me.grpEP2.Tag = "6546"
        Me.grpEP2.Text = "Zweiter Eckpunkt:"
        '
        'txtEP2X
        '
        Me.txtEP2X.AcceptsReturn = True
        Me.txtEP2X.AllowedBlank = False
        Me.txtEP2X.AllowedNull = True
        Me.txtEP2X.AutoTextAlign = False
        Me.txtEP2X.BackColor = System.Drawing.SystemColors.Window
        Me.txtEP2X.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtEP2X.ButtonDistanceLeft = 3
        Me.txtEP2X.ButtonDistanceTop = -3
        Me.txtEP2X.ButtonHeight = 26
        Me.txtEP2X.ButtonTag = ""
        Me.txtEP2X.ButtonText = "Durchsuchen ..."
        Me.txtEP2X.ButtonToolTipText = ""
        Me.txtEP2X.ButtonWidth = 100
        Me.txtEP2X.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEP2X.DefaultNumericValue = 0R
        Me.txtEP2X.DialogDescription = "Ordner wählen"
        Me.txtEP2X.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtEP2X.DialogTag = ""
        Me.txtEP2X.DialogTitle = "Datei wählen"
        Me.txtEP2X.ErrorTag = ""
        Me.txtEP2X.ErrorText = "Ungültiger Wert!"
        Me.txtEP2X.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEP2X.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtEP2X.InvalidChar = ""
        Me.txtEP2X.InvalidCharTag = ""
        Me.txtEP2X.Location = New System.Drawing.Point(36, 17)
        Me.txtEP2X.MaxLength = 0
        Me.txtEP2X.MaxValue = Nothing
        Me.txtEP2X.MinValue = Nothing
        Me.txtEP2X.Name = "txtEP2X"
        Me.txtEP2X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEP2X.ShowButton = False
        Me.txtEP2X.ShowDialog = True
        Me.txtEP2X.Size = New System.Drawing.Size(96, 20)
        Me.txtEP2X.TabIndex = 136
        Me.txtEP2X.Tag = "6547"
        Me.txtEP2X.Text = "0"
        Me.txtEP2X.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtEP2X.TotalWidth = 199
        '
        'txtEP2Y
        '
        Me.txtEP2Y.AcceptsReturn = True
        Me.txtEP2Y.AllowedBlank = False
        Me.txtEP2Y.AllowedNull = True
        Me.txtEP2Y.AutoTextAlign = False
        Me.txtEP2Y.BackColor = System.Drawing.SystemColors.Window
        Me.txtEP2Y.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtEP2Y.ButtonDistanceLeft = 3
        Me.txtEP2Y.ButtonDistanceTop = -3
        Me.txtEP2Y.ButtonHeight = 26
        Me.txtEP2Y.ButtonTag = ""
        Me.txtEP2Y.ButtonText = "Durchsuchen ..."
        Me.txtEP2Y.ButtonToolTipText = ""
        Me.txtEP2Y.ButtonWidth = 100
        Me.txtEP2Y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEP2Y.DefaultNumericValue = 0R
        Me.txtEP2Y.DialogDescription = "Ordner wählen"
        Me.txtEP2Y.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtEP2Y.DialogTag = ""
        Me.txtEP2Y.DialogTitle = "Datei wählen"
        Me.txtEP2Y.ErrorTag = ""
        Me.txtEP2Y.ErrorText = "Ungültiger Wert!"
        Me.txtEP2Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEP2Y.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtEP2Y.InvalidChar = ""
        Me.txtEP2Y.InvalidCharTag = ""
        Me.txtEP2Y.Location = New System.Drawing.Point(36, 43)
        Me.txtEP2Y.MaxLength = 0
        Me.txtEP2Y.MaxValue = Nothing
        Me.txtEP2Y.MinValue = Nothing
        Me.txtEP2Y.Name = "txtEP2Y"
        Me.txtEP2Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEP2Y.ShowButton = False
        Me.txtEP2Y.ShowDialog = True
        Me.txtEP2Y.Size = New System.Drawing.Size(96, 20)
        Me.txtEP2Y.TabIndex = 136
        Me.txtEP2Y.Tag = "6548"
        Me.txtEP2Y.Text = "0"
        Me.txtEP2Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtEP2Y.TotalWidth = 199
        '
        'lblEP2Y
        '
        Me.lblEP2Y.AutoSize = True
        Me.lblEP2Y.Location = New System.Drawing.Point(13, 46)
        Me.lblEP2Y.Name = "lblEP2Y"
        Me.lblEP2Y.Size = New System.Drawing.Size(17, 13)
        Me.lblEP2Y.TabIndex = 137
        Me.lblEP2Y.Tag = "6549"
        Me.lblEP2Y.Text = "Y:"
        Me.lblEP2Y.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEP2X
        '
        Me.lblEP2X.AutoSize = True
        Me.lblEP2X.Location = New System.Drawing.Point(13, 20)
        Me.lblEP2X.Name = "lblEP2X"
        Me.lblEP2X.Size = New System.Drawing.Size(17, 13)
        Me.lblEP2X.TabIndex = 137
        Me.lblEP2X.Tag = "6550"
        Me.lblEP2X.Text = "X:"
        Me.lblEP2X.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpFang
        '
        Me.grpFang.Controls.Add(Me.cboFang)
        Me.grpFang.Controls.Add(Me.lblFang)
        Me.grpFang.Location = New System.Drawing.Point(234, 81)
        Me.grpFang.Name = "grpFang"
        Me.grpFang.Size = New System.Drawing.Size(303, 54)
        Me.grpFang.TabIndex = 167
        Me.grpFang.TabStop = False
        Me.grpFang.Tag = "4513"
        Me.grpFang.Text = "Fang"
        '
        'cboFang
        '
        Me.cboFang.AllowedBlank = False
        Me.cboFang.AllowedNull = True
        Me.cboFang.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboFang.ButtonDistanceLeft = 3
        Me.cboFang.ButtonDistanceTop = -3
        Me.cboFang.ButtonHeight = 26
        Me.cboFang.ButtonTag = ""
        Me.cboFang.ButtonText = "Durchsuchen ..."
        Me.cboFang.ButtonToolTipText = ""
        Me.cboFang.ButtonWidth = 100
        Me.cboFang.DeleteKeyText = ""
        Me.cboFang.DeleteKeyValue = Nothing
        Me.cboFang.DeleteTextValue = False
        Me.cboFang.DialogDescription = "Ordner wählen"
        Me.cboFang.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboFang.DialogTag = ""
        Me.cboFang.DialogTitle = "Datei wählen"
        Me.cboFang.FormattingEnabled = True
        Me.cboFang.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Float
        Me.cboFang.InvalidChar = ""
        Me.cboFang.InvalidCharTag = ""
        Me.cboFang.Items.AddRange(New Object() {"0", "5", "10", "25", "50", "100", "250", "500", "1000", "2500", "5000", "10000", "25000", "50000", "100000"})
        Me.cboFang.Location = New System.Drawing.Point(85, 19)
        Me.cboFang.MaxValue = Nothing
        Me.cboFang.MinValue = Nothing
        Me.cboFang.Name = "cboFang"
        Me.cboFang.ShowButton = False
        Me.cboFang.ShowDialog = True
        Me.cboFang.Size = New System.Drawing.Size(91, 21)
        Me.cboFang.TabIndex = 168
        Me.cboFang.Tag = "4515"
        Me.cboFang.TotalWidth = 194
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
        Me.WizardControl.DescriptionTag = "4512"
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
        Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wizareapage
        Me.WizardControl.HelpKey = CType(0, UInteger)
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
        Me.WizardControl.ProgressBarTextPositionY = 3R
        Me.WizardControl.ProtocolBottom = CType(11, Integer)
        Me.WizardControl.ProtocolLeft = CType(11, Integer)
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
        Me.WizardControl.TitleTag = "4511"
        Me.WizardControl.TitleText = "Titel"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
        '
        'cmdPolyline
        '
        Me.cmdPolyline.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPolyline.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPolyline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPolyline.Location = New System.Drawing.Point(337, 242)
        Me.cmdPolyline.Name = "cmdPolyline"
        Me.cmdPolyline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPolyline.Size = New System.Drawing.Size(97, 26)
        Me.cmdPolyline.TabIndex = 143
        Me.cmdPolyline.Tag = "4518"
        Me.cmdPolyline.Text = "Polygon wählen"
        Me.cmdPolyline.UseVisualStyleBackColor = False
        '
        'chkPoly
        '
        Me.chkPoly.AutoSize = True
        Me.chkPoly.Location = New System.Drawing.Point(36, 20)
        Me.chkPoly.Name = "chkPoly"
        Me.chkPoly.Size = New System.Drawing.Size(176, 17)
        Me.chkPoly.TabIndex = 168
        Me.chkPoly.Tag = "4520"
        Me.chkPoly.Text = "Bereich über Polygon definieren"
        Me.chkPoly.UseVisualStyleBackColor = True
        '
        'grpPolyline
        '
        Me.grpPolyline.Controls.Add(Me.chkPoly)
        Me.grpPolyline.Location = New System.Drawing.Point(234, 275)
        Me.grpPolyline.Name = "grpPolyline"
        Me.grpPolyline.Size = New System.Drawing.Size(303, 49)
        Me.grpPolyline.TabIndex = 169
        Me.grpPolyline.TabStop = False
        Me.grpPolyline.Tag = "4519"
        Me.grpPolyline.Text = "Bereichsauswahl"
        '
        'frmWizAreaPageKS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 392)
        Me.Controls.Add(Me.grpPolyline)
        Me.Controls.Add(Me.grpFang)
        Me.Controls.Add(Me.grpEP2)
        Me.Controls.Add(Me.grpEP1)
        Me.Controls.Add(Me.cmdSelect)
        Me.Controls.Add(Me.cmdPolyline)
        Me.Controls.Add(Me.cmdExtend)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 430)
        Me.Name = "frmWizAreaPageKS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4510"
        Me.Text = "Assistent - Bereich wählen"
        Me.grpEP1.ResumeLayout(False)
        Me.grpEP1.PerformLayout()
        Me.grpEP2.ResumeLayout(False)
        Me.grpEP2.PerformLayout()
        Me.grpFang.ResumeLayout(False)
        Me.grpPolyline.ResumeLayout(False)
        Me.grpPolyline.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WizardControl As Wizard.WizardpageControl
    Public WithEvents lblFang As System.Windows.Forms.Label
    Friend WithEvents imgAligList As System.Windows.Forms.ImageList
    Public WithEvents cmdSelect As System.Windows.Forms.Button
    Public WithEvents cmdExtend As System.Windows.Forms.Button
    Friend WithEvents grpEP1 As System.Windows.Forms.GroupBox
    Public WithEvents txtEP1Y As Controls.ExtendedTextBox
    Public WithEvents txtEP1X As Controls.ExtendedTextBox
    Friend WithEvents lblEP1X As System.Windows.Forms.Label
    Friend WithEvents lblEP1Y As System.Windows.Forms.Label
    Friend WithEvents grpEP2 As System.Windows.Forms.GroupBox
    Public WithEvents txtEP2X As Controls.ExtendedTextBox
    Public WithEvents txtEP2Y As Controls.ExtendedTextBox
    Friend WithEvents lblEP2Y As System.Windows.Forms.Label
    Friend WithEvents lblEP2X As System.Windows.Forms.Label
    Friend WithEvents grpFang As System.Windows.Forms.GroupBox
    Friend WithEvents cboFang As Controls.ExtendedComboBox
    Public WithEvents cmdPolyline As System.Windows.Forms.Button
    Friend WithEvents chkPoly As System.Windows.Forms.CheckBox
    Friend WithEvents grpPolyline As System.Windows.Forms.GroupBox
End Class
