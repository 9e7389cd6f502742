<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizToolsMoveObjsPage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizToolsMoveObjsPage))
        Me.cmdLayoutUpdate = New System.Windows.Forms.Button()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.grpPosChange = New System.Windows.Forms.GroupBox()
        Me.cmdPoints = New System.Windows.Forms.Button()
        Me.lblPosChangeY = New System.Windows.Forms.Label()
        Me.txtPosChangeY = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtPosChangeX = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.lblPosChangeX = New System.Windows.Forms.Label()
        Me.txtDenominator = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtNumerator = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboPaperUnits = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.lblGleich = New System.Windows.Forms.Label()
        Me.lblPlotUnits = New System.Windows.Forms.Label()
        Me.grpScale = New System.Windows.Forms.GroupBox()
        Me.grpPosChange.SuspendLayout()
        Me.grpScale.SuspendLayout()
        Me.SuspendLayout()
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
        'WizardControl
        '
        Me.WizardControl.BackButtonTag = "4001"
        Me.WizardControl.BackButtonText = "< &Zurück"
        Me.WizardControl.BackJumpPage = 0
        Me.WizardControl.ButtonValue = CType(0S, Short)
        Me.WizardControl.CancelButtonTag = "4003"
        Me.WizardControl.CancelButtonText = "&Abbrechen"
        Me.WizardControl.CloseButtonTag = ""
        Me.WizardControl.DescriptionTag = "4082"
        Me.WizardControl.DescriptionText = "Beschreibung"
        Me.WizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl.EnabledBackButton = True
        Me.WizardControl.EnabledCancelButton = True
        Me.WizardControl.EnabledHelpButton = True
        Me.WizardControl.EnabledNextButton = True
        Me.WizardControl.EnabledRepeatButton = True
        Me.WizardControl.EnabledSaveButton = True
        Me.WizardControl.FormCaption = "Parameter"
        Me.WizardControl.FormReturnValue = 0
        Me.WizardControl.HelpButtonTag = "4000"
        Me.WizardControl.HelpButtonText = "&Hilfe"
        Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wiztoolsmoveobjs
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
        'grpPosChange
        '
        Me.grpPosChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPosChange.BackColor = System.Drawing.SystemColors.Control
        Me.grpPosChange.Controls.Add(Me.cmdPoints)
        Me.grpPosChange.Controls.Add(Me.lblPosChangeY)
        Me.grpPosChange.Controls.Add(Me.txtPosChangeY)
        Me.grpPosChange.Controls.Add(Me.txtPosChangeX)
        Me.grpPosChange.Controls.Add(Me.lblPosChangeX)
        Me.grpPosChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpPosChange.Location = New System.Drawing.Point(250, 205)
        Me.grpPosChange.Name = "grpPosChange"
        Me.grpPosChange.Padding = New System.Windows.Forms.Padding(0)
        Me.grpPosChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpPosChange.Size = New System.Drawing.Size(239, 111)
        Me.grpPosChange.TabIndex = 209
        Me.grpPosChange.TabStop = False
        Me.grpPosChange.Tag = "4165"
        Me.grpPosChange.Text = "Verschiebung"
        '
        'cmdPoints
        '
        Me.cmdPoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPoints.Location = New System.Drawing.Point(42, 66)
        Me.cmdPoints.Name = "cmdPoints"
        Me.cmdPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPoints.Size = New System.Drawing.Size(162, 26)
        Me.cmdPoints.TabIndex = 208
        Me.cmdPoints.Tag = "4144"
        Me.cmdPoints.Text = "Verschiebung wählen"
        Me.cmdPoints.UseVisualStyleBackColor = False
        '
        'lblPosChangeY
        '
        Me.lblPosChangeY.Location = New System.Drawing.Point(120, 29)
        Me.lblPosChangeY.Name = "lblPosChangeY"
        Me.lblPosChangeY.Size = New System.Drawing.Size(22, 19)
        Me.lblPosChangeY.TabIndex = 5
        Me.lblPosChangeY.Text = "Y:"
        Me.lblPosChangeY.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPosChangeY
        '
        Me.txtPosChangeY.AllowedBlank = False
        Me.txtPosChangeY.AllowedNull = True
        Me.txtPosChangeY.AutoTextAlign = False
        Me.txtPosChangeY.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPosChangeY.ButtonDistanceLeft = 3
        Me.txtPosChangeY.ButtonDistanceTop = -3
        Me.txtPosChangeY.ButtonHeight = 26
        Me.txtPosChangeY.ButtonTag = ""
        Me.txtPosChangeY.ButtonText = "Durchsuchen ..."
        Me.txtPosChangeY.ButtonToolTipText = ""
        Me.txtPosChangeY.ButtonWidth = 100
        Me.txtPosChangeY.DefaultNumericValue = 0R
        Me.txtPosChangeY.DialogDescription = "Ordner wählen"
        Me.txtPosChangeY.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtPosChangeY.DialogTag = ""
        Me.txtPosChangeY.DialogTitle = "Datei wählen"
        Me.txtPosChangeY.ErrorTag = ""
        Me.txtPosChangeY.ErrorText = "Ungültiger Wert!"
        Me.txtPosChangeY.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtPosChangeY.InvalidChar = ""
        Me.txtPosChangeY.InvalidCharTag = ""
        Me.txtPosChangeY.Location = New System.Drawing.Point(148, 28)
        Me.txtPosChangeY.MaxValue = Nothing
        Me.txtPosChangeY.MinValue = Nothing
        Me.txtPosChangeY.Name = "txtPosChangeY"
        Me.txtPosChangeY.ShowButton = False
        Me.txtPosChangeY.ShowDialog = True
        Me.txtPosChangeY.Size = New System.Drawing.Size(56, 20)
        Me.txtPosChangeY.TabIndex = 207
        Me.txtPosChangeY.Tag = "4167"
        Me.txtPosChangeY.Text = "0"
        Me.txtPosChangeY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPosChangeY.TotalWidth = 159
        '
        'txtPosChangeX
        '
        Me.txtPosChangeX.AllowedBlank = False
        Me.txtPosChangeX.AllowedNull = True
        Me.txtPosChangeX.AutoTextAlign = False
        Me.txtPosChangeX.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPosChangeX.ButtonDistanceLeft = 3
        Me.txtPosChangeX.ButtonDistanceTop = -3
        Me.txtPosChangeX.ButtonHeight = 26
        Me.txtPosChangeX.ButtonTag = ""
        Me.txtPosChangeX.ButtonText = "Durchsuchen ..."
        Me.txtPosChangeX.ButtonToolTipText = ""
        Me.txtPosChangeX.ButtonWidth = 100
        Me.txtPosChangeX.DefaultNumericValue = 0R
        Me.txtPosChangeX.DialogDescription = "Ordner wählen"
        Me.txtPosChangeX.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtPosChangeX.DialogTag = ""
        Me.txtPosChangeX.DialogTitle = "Datei wählen"
        Me.txtPosChangeX.ErrorTag = ""
        Me.txtPosChangeX.ErrorText = "Ungültiger Wert!"
        Me.txtPosChangeX.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtPosChangeX.InvalidChar = ""
        Me.txtPosChangeX.InvalidCharTag = ""
        Me.txtPosChangeX.Location = New System.Drawing.Point(42, 28)
        Me.txtPosChangeX.MaxValue = Nothing
        Me.txtPosChangeX.MinValue = Nothing
        Me.txtPosChangeX.Name = "txtPosChangeX"
        Me.txtPosChangeX.ShowButton = False
        Me.txtPosChangeX.ShowDialog = True
        Me.txtPosChangeX.Size = New System.Drawing.Size(56, 20)
        Me.txtPosChangeX.TabIndex = 207
        Me.txtPosChangeX.Tag = "4166"
        Me.txtPosChangeX.Text = "0"
        Me.txtPosChangeX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPosChangeX.TotalWidth = 159
        '
        'lblPosChangeX
        '
        Me.lblPosChangeX.Location = New System.Drawing.Point(11, 31)
        Me.lblPosChangeX.Name = "lblPosChangeX"
        Me.lblPosChangeX.Size = New System.Drawing.Size(25, 19)
        Me.lblPosChangeX.TabIndex = 4
        Me.lblPosChangeX.Text = "X:"
        Me.lblPosChangeX.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDenominator
        '
        Me.txtDenominator.AllowedBlank = True
        Me.txtDenominator.AllowedNull = False
        Me.txtDenominator.AutoTextAlign = False
        Me.txtDenominator.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDenominator.ButtonDistanceLeft = 3
        Me.txtDenominator.ButtonDistanceTop = -3
        Me.txtDenominator.ButtonHeight = 26
        Me.txtDenominator.ButtonTag = ""
        Me.txtDenominator.ButtonText = "Durchsuchen ..."
        Me.txtDenominator.ButtonToolTipText = ""
        Me.txtDenominator.ButtonWidth = 100
        Me.txtDenominator.DefaultNumericValue = 0R
        Me.txtDenominator.DialogDescription = "Ordner wählen"
        Me.txtDenominator.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDenominator.DialogTag = ""
        Me.txtDenominator.DialogTitle = "Datei wählen"
        Me.txtDenominator.ErrorTag = ""
        Me.txtDenominator.ErrorText = "Ungültiger Wert!"
        Me.txtDenominator.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtDenominator.InvalidChar = ""
        Me.txtDenominator.InvalidCharTag = ""
        Me.txtDenominator.Location = New System.Drawing.Point(42, 53)
        Me.txtDenominator.MaxValue = Nothing
        Me.txtDenominator.MinValue = New Long?(CType(0, Long))
        Me.txtDenominator.Name = "txtDenominator"
        Me.txtDenominator.ShowButton = False
        Me.txtDenominator.ShowDialog = True
        Me.txtDenominator.Size = New System.Drawing.Size(56, 20)
        Me.txtDenominator.TabIndex = 218
        Me.txtDenominator.Tag = "4162"
        Me.txtDenominator.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDenominator.TotalWidth = 159
        '
        'txtNumerator
        '
        Me.txtNumerator.AllowedBlank = True
        Me.txtNumerator.AllowedNull = False
        Me.txtNumerator.AutoTextAlign = False
        Me.txtNumerator.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNumerator.ButtonDistanceLeft = 3
        Me.txtNumerator.ButtonDistanceTop = -3
        Me.txtNumerator.ButtonHeight = 26
        Me.txtNumerator.ButtonTag = ""
        Me.txtNumerator.ButtonText = "Durchsuchen ..."
        Me.txtNumerator.ButtonToolTipText = ""
        Me.txtNumerator.ButtonWidth = 100
        Me.txtNumerator.DefaultNumericValue = 0R
        Me.txtNumerator.DialogDescription = "Ordner wählen"
        Me.txtNumerator.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtNumerator.DialogTag = ""
        Me.txtNumerator.DialogTitle = "Datei wählen"
        Me.txtNumerator.ErrorTag = ""
        Me.txtNumerator.ErrorText = "Ungültiger Wert!"
        Me.txtNumerator.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtNumerator.InvalidChar = ""
        Me.txtNumerator.InvalidCharTag = ""
        Me.txtNumerator.Location = New System.Drawing.Point(42, 27)
        Me.txtNumerator.MaxValue = Nothing
        Me.txtNumerator.MinValue = New Long?(CType(0, Long))
        Me.txtNumerator.Name = "txtNumerator"
        Me.txtNumerator.ShowButton = False
        Me.txtNumerator.ShowDialog = True
        Me.txtNumerator.Size = New System.Drawing.Size(56, 20)
        Me.txtNumerator.TabIndex = 219
        Me.txtNumerator.Tag = "4162"
        Me.txtNumerator.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNumerator.TotalWidth = 159
        '
        'cboPaperUnits
        '
        Me.cboPaperUnits.AllowedBlank = True
        Me.cboPaperUnits.AllowedNull = True
        Me.cboPaperUnits.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboPaperUnits.ButtonDistanceLeft = 3
        Me.cboPaperUnits.ButtonDistanceTop = -3
        Me.cboPaperUnits.ButtonHeight = 26
        Me.cboPaperUnits.ButtonTag = ""
        Me.cboPaperUnits.ButtonText = "Durchsuchen ..."
        Me.cboPaperUnits.ButtonToolTipText = ""
        Me.cboPaperUnits.ButtonWidth = 100
        Me.cboPaperUnits.DeleteKeyText = ""
        Me.cboPaperUnits.DeleteKeyValue = Nothing
        Me.cboPaperUnits.DeleteTextValue = False
        Me.cboPaperUnits.DialogDescription = "Ordner wählen"
        Me.cboPaperUnits.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboPaperUnits.DialogTag = ""
        Me.cboPaperUnits.DialogTitle = "Datei wählen"
        Me.cboPaperUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaperUnits.FormattingEnabled = True
        Me.cboPaperUnits.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboPaperUnits.InvalidChar = ""
        Me.cboPaperUnits.InvalidCharTag = ""
        Me.cboPaperUnits.Location = New System.Drawing.Point(107, 27)
        Me.cboPaperUnits.MaxValue = Nothing
        Me.cboPaperUnits.MinValue = Nothing
        Me.cboPaperUnits.Name = "cboPaperUnits"
        Me.cboPaperUnits.ShowButton = False
        Me.cboPaperUnits.ShowDialog = True
        Me.cboPaperUnits.Size = New System.Drawing.Size(65, 21)
        Me.cboPaperUnits.TabIndex = 217
        Me.cboPaperUnits.Tag = "4139"
        Me.cboPaperUnits.TotalWidth = 168
        '
        'lblGleich
        '
        Me.lblGleich.BackColor = System.Drawing.SystemColors.Control
        Me.lblGleich.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGleich.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGleich.Location = New System.Drawing.Point(178, 30)
        Me.lblGleich.Name = "lblGleich"
        Me.lblGleich.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGleich.Size = New System.Drawing.Size(26, 17)
        Me.lblGleich.TabIndex = 214
        Me.lblGleich.Text = "="
        Me.lblGleich.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPlotUnits
        '
        Me.lblPlotUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblPlotUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPlotUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlotUnits.Location = New System.Drawing.Point(105, 56)
        Me.lblPlotUnits.Name = "lblPlotUnits"
        Me.lblPlotUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPlotUnits.Size = New System.Drawing.Size(67, 21)
        Me.lblPlotUnits.TabIndex = 215
        Me.lblPlotUnits.Tag = "4161"
        Me.lblPlotUnits.Text = "Einheit(en)"
        '
        'grpScale
        '
        Me.grpScale.Controls.Add(Me.txtDenominator)
        Me.grpScale.Controls.Add(Me.lblPlotUnits)
        Me.grpScale.Controls.Add(Me.txtNumerator)
        Me.grpScale.Controls.Add(Me.lblGleich)
        Me.grpScale.Controls.Add(Me.cboPaperUnits)
        Me.grpScale.Location = New System.Drawing.Point(250, 93)
        Me.grpScale.Name = "grpScale"
        Me.grpScale.Size = New System.Drawing.Size(239, 90)
        Me.grpScale.TabIndex = 220
        Me.grpScale.TabStop = False
        Me.grpScale.Text = "Plotmaßstab"
        '
        'frmWizToolsMoveObjsPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 392)
        Me.Controls.Add(Me.grpScale)
        Me.Controls.Add(Me.grpPosChange)
        Me.Controls.Add(Me.cmdLayoutUpdate)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 430)
        Me.Name = "frmWizToolsMoveObjsPage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4070"
        Me.Text = "Assistent - Layout erstellen"
        Me.grpPosChange.ResumeLayout(False)
        Me.grpPosChange.PerformLayout()
        Me.grpScale.ResumeLayout(False)
        Me.grpScale.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WizardControl As Belnotor.Applications.PMplus.Wizard.WizardpageControl
    Public WithEvents cmdLayoutUpdate As System.Windows.Forms.Button
    Public WithEvents grpPosChange As System.Windows.Forms.GroupBox
    Public WithEvents cmdPoints As System.Windows.Forms.Button
    Friend WithEvents lblPosChangeY As System.Windows.Forms.Label
    Friend WithEvents txtPosChangeY As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtPosChangeX As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents lblPosChangeX As System.Windows.Forms.Label
    Friend WithEvents txtDenominator As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents txtNumerator As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents cboPaperUnits As Belnotor.Applications.Controls.ExtendedComboBox
    Public WithEvents lblGleich As System.Windows.Forms.Label
    Public WithEvents lblPlotUnits As System.Windows.Forms.Label
    Friend WithEvents grpScale As System.Windows.Forms.GroupBox
End Class
