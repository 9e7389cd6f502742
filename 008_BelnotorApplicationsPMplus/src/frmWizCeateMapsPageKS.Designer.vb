<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizCeateMapsPageKS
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

    Friend WithEvents WizardControl As Wizard.WizardpageControl
    Public WithEvents lblLayoutName As System.Windows.Forms.Label
    Friend WithEvents imgAligList As System.Windows.Forms.ImageList

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizCeateMapsPageKS))
        Me.lblLayoutName = New System.Windows.Forms.Label()
        Me.imgAligList = New System.Windows.Forms.ImageList(Me.components)
        Me.grpMapPos = New System.Windows.Forms.GroupBox()
        Me.optMapPos2 = New System.Windows.Forms.RadioButton()
        Me.optMapPos1 = New System.Windows.Forms.RadioButton()
        Me.optMapPos0 = New System.Windows.Forms.RadioButton()
        Me.lblPViewName = New System.Windows.Forms.Label()
        Me.cmdMap = New System.Windows.Forms.Button()
        Me.lblNo = New System.Windows.Forms.Label()
        Me.lblLab = New System.Windows.Forms.Label()
        Me.chkEmpty = New System.Windows.Forms.CheckBox()
        Me.lblMap = New System.Windows.Forms.Label()
        Me.lblView = New System.Windows.Forms.Label()
        Me.grpNummerierung = New System.Windows.Forms.GroupBox()
        Me.optNumVertikal = New System.Windows.Forms.RadioButton()
        Me.optNumHorizontal = New System.Windows.Forms.RadioButton()
        Me.lblBusyBar = New System.Windows.Forms.Label()
        Me.prgBusyBar = New Belnotor.Applications.Controls.ExtendedBusyProgressBar()
        Me.txtLap = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtNo = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtPViewName = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtLayoutName = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.grpMapPos.SuspendLayout()
        Me.grpNummerierung.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblLayoutName
        '
        Me.lblLayoutName.BackColor = System.Drawing.SystemColors.Control
        Me.lblLayoutName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLayoutName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLayoutName.Location = New System.Drawing.Point(149, 85)
        Me.lblLayoutName.Name = "lblLayoutName"
        Me.lblLayoutName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLayoutName.Size = New System.Drawing.Size(79, 17)
        Me.lblLayoutName.TabIndex = 141
        Me.lblLayoutName.Tag = "4563"
        Me.lblLayoutName.Text = "Layoutbez.:"
        Me.lblLayoutName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'imgAligList
        '
        Me.imgAligList.ImageStream = CType(resources.GetObject("imgAligList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgAligList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgAligList.Images.SetKeyName(0, "Hochformat.ico")
        Me.imgAligList.Images.SetKeyName(1, "Querformat.ico")
        '
        'grpMapPos
        '
        Me.grpMapPos.Controls.Add(Me.optMapPos2)
        Me.grpMapPos.Controls.Add(Me.optMapPos1)
        Me.grpMapPos.Controls.Add(Me.optMapPos0)
        Me.grpMapPos.Location = New System.Drawing.Point(234, 226)
        Me.grpMapPos.Name = "grpMapPos"
        Me.grpMapPos.Size = New System.Drawing.Size(303, 52)
        Me.grpMapPos.TabIndex = 142
        Me.grpMapPos.TabStop = False
        Me.grpMapPos.Tag = "4573"
        Me.grpMapPos.Text = "Kartenpositionierung"
        '
        'optMapPos2
        '
        Me.optMapPos2.AutoSize = True
        Me.optMapPos2.Location = New System.Drawing.Point(97, 21)
        Me.optMapPos2.Name = "optMapPos2"
        Me.optMapPos2.Size = New System.Drawing.Size(80, 17)
        Me.optMapPos2.TabIndex = 0
        Me.optMapPos2.Tag = "4576"
        Me.optMapPos2.Text = "Einpassung"
        Me.optMapPos2.UseVisualStyleBackColor = True
        '
        'optMapPos1
        '
        Me.optMapPos1.AutoSize = True
        Me.optMapPos1.Location = New System.Drawing.Point(195, 21)
        Me.optMapPos1.Name = "optMapPos1"
        Me.optMapPos1.Size = New System.Drawing.Size(100, 17)
        Me.optMapPos1.TabIndex = 0
        Me.optMapPos1.Tag = "4575"
        Me.optMapPos1.Text = "Minimaler Punkt"
        Me.optMapPos1.UseVisualStyleBackColor = True
        '
        'optMapPos0
        '
        Me.optMapPos0.AutoSize = True
        Me.optMapPos0.Checked = True
        Me.optMapPos0.Location = New System.Drawing.Point(18, 21)
        Me.optMapPos0.Name = "optMapPos0"
        Me.optMapPos0.Size = New System.Drawing.Size(64, 17)
        Me.optMapPos0.TabIndex = 0
        Me.optMapPos0.TabStop = True
        Me.optMapPos0.Tag = "4574"
        Me.optMapPos0.Text = "Zentriert"
        Me.optMapPos0.UseVisualStyleBackColor = True
        '
        'lblPViewName
        '
        Me.lblPViewName.BackColor = System.Drawing.SystemColors.Control
        Me.lblPViewName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPViewName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPViewName.Location = New System.Drawing.Point(137, 111)
        Me.lblPViewName.Name = "lblPViewName"
        Me.lblPViewName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPViewName.Size = New System.Drawing.Size(91, 17)
        Me.lblPViewName.TabIndex = 141
        Me.lblPViewName.Tag = "4566"
        Me.lblPViewName.Text = "Planfenster:"
        Me.lblPViewName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdMap
        '
        Me.cmdMap.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMap.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMap.Location = New System.Drawing.Point(424, 78)
        Me.cmdMap.Name = "cmdMap"
        Me.cmdMap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMap.Size = New System.Drawing.Size(113, 26)
        Me.cmdMap.TabIndex = 145
        Me.cmdMap.Tag = "4565"
        Me.cmdMap.Text = "Kartenbezeichnung"
        Me.cmdMap.UseVisualStyleBackColor = False
        '
        'lblNo
        '
        Me.lblNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNo.Location = New System.Drawing.Point(424, 111)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNo.Size = New System.Drawing.Size(80, 17)
        Me.lblNo.TabIndex = 141
        Me.lblNo.Tag = "4568"
        Me.lblNo.Text = "Start Lfd.-Nr.:"
        Me.lblNo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLab
        '
        Me.lblLab.BackColor = System.Drawing.SystemColors.Control
        Me.lblLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLab.Location = New System.Drawing.Point(137, 200)
        Me.lblLab.Name = "lblLab"
        Me.lblLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLab.Size = New System.Drawing.Size(91, 17)
        Me.lblLab.TabIndex = 141
        Me.lblLab.Tag = "4570"
        Me.lblLab.Text = "Überlappung:"
        Me.lblLab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkEmpty
        '
        Me.chkEmpty.AutoSize = True
        Me.chkEmpty.Location = New System.Drawing.Point(306, 199)
        Me.chkEmpty.Name = "chkEmpty"
        Me.chkEmpty.Size = New System.Drawing.Size(198, 17)
        Me.chkEmpty.TabIndex = 146
        Me.chkEmpty.Tag = "4572"
        Me.chkEmpty.Text = "Bereiche ohne Planinhalt übergehen"
        Me.chkEmpty.UseVisualStyleBackColor = True
        '
        'lblMap
        '
        Me.lblMap.AutoSize = True
        Me.lblMap.ForeColor = System.Drawing.Color.Maroon
        Me.lblMap.Location = New System.Drawing.Point(173, 254)
        Me.lblMap.Name = "lblMap"
        Me.lblMap.Size = New System.Drawing.Size(32, 13)
        Me.lblMap.TabIndex = 147
        Me.lblMap.Tag = "4521"
        Me.lblMap.Text = "Karte"
        Me.lblMap.Visible = False
        '
        'lblView
        '
        Me.lblView.AutoSize = True
        Me.lblView.ForeColor = System.Drawing.Color.Maroon
        Me.lblView.Location = New System.Drawing.Point(177, 267)
        Me.lblView.Name = "lblView"
        Me.lblView.Size = New System.Drawing.Size(28, 13)
        Me.lblView.TabIndex = 147
        Me.lblView.Tag = "4522"
        Me.lblView.Text = "Plan"
        Me.lblView.Visible = False
        '
        'grpNummerierung
        '
        Me.grpNummerierung.Controls.Add(Me.optNumVertikal)
        Me.grpNummerierung.Controls.Add(Me.optNumHorizontal)
        Me.grpNummerierung.Location = New System.Drawing.Point(234, 134)
        Me.grpNummerierung.Name = "grpNummerierung"
        Me.grpNummerierung.Size = New System.Drawing.Size(303, 52)
        Me.grpNummerierung.TabIndex = 210
        Me.grpNummerierung.TabStop = False
        Me.grpNummerierung.Tag = "4584"
        Me.grpNummerierung.Text = "Laufende Nummerierung"
        '
        'optNumVertikal
        '
        Me.optNumVertikal.AutoSize = True
        Me.optNumVertikal.Location = New System.Drawing.Point(163, 21)
        Me.optNumVertikal.Name = "optNumVertikal"
        Me.optNumVertikal.Size = New System.Drawing.Size(60, 17)
        Me.optNumVertikal.TabIndex = 0
        Me.optNumVertikal.TabStop = True
        Me.optNumVertikal.Tag = "4586"
        Me.optNumVertikal.Text = "Vertikal"
        Me.optNumVertikal.UseVisualStyleBackColor = True
        '
        'optNumHorizontal
        '
        Me.optNumHorizontal.AutoSize = True
        Me.optNumHorizontal.Location = New System.Drawing.Point(52, 20)
        Me.optNumHorizontal.Name = "optNumHorizontal"
        Me.optNumHorizontal.Size = New System.Drawing.Size(72, 17)
        Me.optNumHorizontal.TabIndex = 0
        Me.optNumHorizontal.TabStop = True
        Me.optNumHorizontal.Tag = "4585"
        Me.optNumHorizontal.Text = "Horizontal"
        Me.optNumHorizontal.UseVisualStyleBackColor = True
        '
        'lblBusyBar
        '
        Me.lblBusyBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBusyBar.Location = New System.Drawing.Point(12, 304)
        Me.lblBusyBar.Name = "lblBusyBar"
        Me.lblBusyBar.Size = New System.Drawing.Size(532, 19)
        Me.lblBusyBar.TabIndex = 1
        Me.lblBusyBar.Text = "Bitte warten ..."
        Me.lblBusyBar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBusyBar.Visible = False
        '
        'prgBusyBar
        '
        Me.prgBusyBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prgBusyBar.Location = New System.Drawing.Point(12, 325)
        Me.prgBusyBar.Name = "prgBusyBar"
        Me.prgBusyBar.Size = New System.Drawing.Size(535, 15)
        Me.prgBusyBar.TabIndex = 211
        Me.prgBusyBar.Visible = False
        '
        'txtLap
        '
        Me.txtLap.AllowedBlank = False
        Me.txtLap.AllowedNull = True
        Me.txtLap.AutoTextAlign = False
        Me.txtLap.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLap.ButtonDistanceLeft = 3
        Me.txtLap.ButtonDistanceTop = -3
        Me.txtLap.ButtonHeight = 26
        Me.txtLap.ButtonTag = ""
        Me.txtLap.ButtonText = "Durchsuchen ..."
        Me.txtLap.ButtonToolTipText = ""
        Me.txtLap.ButtonWidth = 100
        Me.txtLap.DefaultNumericValue = 0.0R
        Me.txtLap.DialogDescription = "Ordner wählen"
        Me.txtLap.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLap.DialogTag = ""
        Me.txtLap.DialogTitle = "Datei wählen"
        Me.txtLap.ErrorTag = ""
        Me.txtLap.ErrorText = "Ungültiger Wert!"
        Me.txtLap.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Float
        Me.txtLap.InvalidChar = ""
        Me.txtLap.InvalidCharTag = ""
        Me.txtLap.Location = New System.Drawing.Point(234, 197)
        Me.txtLap.MaxValue = Nothing
        Me.txtLap.MinValue = Nothing
        Me.txtLap.Name = "txtLap"
        Me.txtLap.ShowButton = False
        Me.txtLap.ShowDialog = True
        Me.txtLap.Size = New System.Drawing.Size(42, 20)
        Me.txtLap.TabIndex = 143
        Me.txtLap.Tag = "4571"
        Me.txtLap.Text = "0"
        Me.txtLap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLap.TotalWidth = 145
        '
        'txtNo
        '
        Me.txtNo.AllowedBlank = False
        Me.txtNo.AllowedNull = True
        Me.txtNo.AutoTextAlign = False
        Me.txtNo.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNo.ButtonDistanceLeft = 3
        Me.txtNo.ButtonDistanceTop = -3
        Me.txtNo.ButtonHeight = 26
        Me.txtNo.ButtonTag = ""
        Me.txtNo.ButtonText = "Durchsuchen ..."
        Me.txtNo.ButtonToolTipText = ""
        Me.txtNo.ButtonWidth = 100
        Me.txtNo.DefaultNumericValue = 0.0R
        Me.txtNo.DialogDescription = "Ordner wählen"
        Me.txtNo.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtNo.DialogTag = ""
        Me.txtNo.DialogTitle = "Datei wählen"
        Me.txtNo.ErrorTag = ""
        Me.txtNo.ErrorText = "Ungültiger Wert!"
        Me.txtNo.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtNo.InvalidChar = ""
        Me.txtNo.InvalidCharTag = ""
        Me.txtNo.Location = New System.Drawing.Point(507, 108)
        Me.txtNo.MaxValue = Nothing
        Me.txtNo.MinValue = CType(0, Long)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.ShowButton = False
        Me.txtNo.ShowDialog = True
        Me.txtNo.Size = New System.Drawing.Size(30, 20)
        Me.txtNo.TabIndex = 143
        Me.txtNo.Tag = "4569"
        Me.txtNo.Text = "1"
        Me.txtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNo.TotalWidth = 133
        '
        'txtPViewName
        '
        Me.txtPViewName.AllowedBlank = False
        Me.txtPViewName.AllowedNull = True
        Me.txtPViewName.AutoTextAlign = True
        Me.txtPViewName.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPViewName.ButtonDistanceLeft = 3
        Me.txtPViewName.ButtonDistanceTop = -3
        Me.txtPViewName.ButtonHeight = 26
        Me.txtPViewName.ButtonTag = ""
        Me.txtPViewName.ButtonText = "Durchsuchen ..."
        Me.txtPViewName.ButtonToolTipText = ""
        Me.txtPViewName.ButtonWidth = 100
        Me.txtPViewName.DefaultNumericValue = 0.0R
        Me.txtPViewName.DialogDescription = "Ordner wählen"
        Me.txtPViewName.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtPViewName.DialogTag = ""
        Me.txtPViewName.DialogTitle = "Datei wählen"
        Me.txtPViewName.ErrorTag = ""
        Me.txtPViewName.ErrorText = "Ungültiger Wert!"
        Me.txtPViewName.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtPViewName.InvalidChar = ""
        Me.txtPViewName.InvalidCharTag = ""
        Me.txtPViewName.Location = New System.Drawing.Point(234, 108)
        Me.txtPViewName.MaxValue = Nothing
        Me.txtPViewName.MinValue = Nothing
        Me.txtPViewName.Name = "txtPViewName"
        Me.txtPViewName.ShowButton = False
        Me.txtPViewName.ShowDialog = True
        Me.txtPViewName.Size = New System.Drawing.Size(184, 20)
        Me.txtPViewName.TabIndex = 143
        Me.txtPViewName.Tag = "4567"
        Me.txtPViewName.TotalWidth = 287
        '
        'txtLayoutName
        '
        Me.txtLayoutName.AllowedBlank = False
        Me.txtLayoutName.AllowedNull = True
        Me.txtLayoutName.AutoTextAlign = True
        Me.txtLayoutName.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLayoutName.ButtonDistanceLeft = 3
        Me.txtLayoutName.ButtonDistanceTop = -3
        Me.txtLayoutName.ButtonHeight = 26
        Me.txtLayoutName.ButtonTag = ""
        Me.txtLayoutName.ButtonText = "Durchsuchen ..."
        Me.txtLayoutName.ButtonToolTipText = ""
        Me.txtLayoutName.ButtonWidth = 100
        Me.txtLayoutName.DefaultNumericValue = 0.0R
        Me.txtLayoutName.DialogDescription = "Ordner wählen"
        Me.txtLayoutName.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtLayoutName.DialogTag = ""
        Me.txtLayoutName.DialogTitle = "Datei wählen"
        Me.txtLayoutName.ErrorTag = ""
        Me.txtLayoutName.ErrorText = "Ungültiger Wert!"
        Me.txtLayoutName.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtLayoutName.InvalidChar = ""
        Me.txtLayoutName.InvalidCharTag = ""
        Me.txtLayoutName.Location = New System.Drawing.Point(234, 82)
        Me.txtLayoutName.MaxValue = Nothing
        Me.txtLayoutName.MinValue = Nothing
        Me.txtLayoutName.Name = "txtLayoutName"
        Me.txtLayoutName.ShowButton = False
        Me.txtLayoutName.ShowDialog = True
        Me.txtLayoutName.Size = New System.Drawing.Size(184, 20)
        Me.txtLayoutName.TabIndex = 143
        Me.txtLayoutName.Tag = "4564"
        Me.txtLayoutName.TotalWidth = 287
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
        Me.WizardControl.DescriptionTag = "4562"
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
        Me.WizardControl.HelpDocItem = PMplus.Common.frmPdfViewer.DocItem.wizcreatemaps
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
        Me.WizardControl.TitleTag = "4561"
        Me.WizardControl.TitleText = "Titel"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
        '
        'frmWizCeateMapsPageKS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 392)
        Me.Controls.Add(Me.prgBusyBar)
        Me.Controls.Add(Me.lblBusyBar)
        Me.Controls.Add(Me.grpNummerierung)
        Me.Controls.Add(Me.lblView)
        Me.Controls.Add(Me.lblMap)
        Me.Controls.Add(Me.chkEmpty)
        Me.Controls.Add(Me.cmdMap)
        Me.Controls.Add(Me.txtLap)
        Me.Controls.Add(Me.txtNo)
        Me.Controls.Add(Me.txtPViewName)
        Me.Controls.Add(Me.txtLayoutName)
        Me.Controls.Add(Me.grpMapPos)
        Me.Controls.Add(Me.lblNo)
        Me.Controls.Add(Me.lblLab)
        Me.Controls.Add(Me.lblPViewName)
        Me.Controls.Add(Me.lblLayoutName)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 430)
        Me.Name = "frmWizCeateMapsPageKS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4560"
        Me.Text = "Assistent - Layout erstellen"
        Me.grpMapPos.ResumeLayout(False)
        Me.grpMapPos.PerformLayout()
        Me.grpNummerierung.ResumeLayout(False)
        Me.grpNummerierung.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpMapPos As System.Windows.Forms.GroupBox
    Friend WithEvents optMapPos2 As System.Windows.Forms.RadioButton
    Friend WithEvents optMapPos1 As System.Windows.Forms.RadioButton
    Friend WithEvents optMapPos0 As System.Windows.Forms.RadioButton
    Friend WithEvents txtLayoutName As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtPViewName As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents lblPViewName As System.Windows.Forms.Label
    Public WithEvents cmdMap As System.Windows.Forms.Button
    Friend WithEvents txtNo As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents lblNo As System.Windows.Forms.Label
    Friend WithEvents txtLap As Belnotor.Applications.Controls.ExtendedTextBox
    Public WithEvents lblLab As System.Windows.Forms.Label
    Friend WithEvents chkEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents lblMap As System.Windows.Forms.Label
    Friend WithEvents lblView As System.Windows.Forms.Label
    Friend WithEvents grpNummerierung As System.Windows.Forms.GroupBox
    Friend WithEvents optNumVertikal As System.Windows.Forms.RadioButton
    Friend WithEvents optNumHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents lblBusyBar As System.Windows.Forms.Label
    Friend WithEvents prgBusyBar As Belnotor.Applications.Controls.ExtendedBusyProgressBar
End Class
