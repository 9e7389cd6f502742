<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizBlockImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizBlockImport))
        Me.rbtFolder = New System.Windows.Forms.RadioButton()
        Me.rbtCurrent = New System.Windows.Forms.RadioButton()
        Me.lblFolder = New System.Windows.Forms.Label()
        Me.lblCurrent = New System.Windows.Forms.Label()
        Me.lblDesignation = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.txtDesignation = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboType = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.SuspendLayout()
        '
        'rbtFolder
        '
        Me.rbtFolder.AutoSize = True
        Me.rbtFolder.Checked = True
        Me.rbtFolder.Location = New System.Drawing.Point(81, 83)
        Me.rbtFolder.Name = "rbtFolder"
        Me.rbtFolder.Size = New System.Drawing.Size(14, 13)
        Me.rbtFolder.TabIndex = 2
        Me.rbtFolder.TabStop = True
        Me.rbtFolder.UseVisualStyleBackColor = True
        '
        'rbtCurrent
        '
        Me.rbtCurrent.AutoSize = True
        Me.rbtCurrent.Location = New System.Drawing.Point(81, 143)
        Me.rbtCurrent.Name = "rbtCurrent"
        Me.rbtCurrent.Size = New System.Drawing.Size(14, 13)
        Me.rbtCurrent.TabIndex = 2
        Me.rbtCurrent.UseVisualStyleBackColor = True
        '
        'lblFolder
        '
        Me.lblFolder.Location = New System.Drawing.Point(101, 83)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(364, 60)
        Me.lblFolder.TabIndex = 3
        Me.lblFolder.Tag = "5163"
        Me.lblFolder.Text = "..."
        '
        'lblCurrent
        '
        Me.lblCurrent.Location = New System.Drawing.Point(101, 143)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.Size = New System.Drawing.Size(364, 43)
        Me.lblCurrent.TabIndex = 3
        Me.lblCurrent.Tag = "5164"
        Me.lblCurrent.Text = "..."
        '
        'lblDesignation
        '
        Me.lblDesignation.Location = New System.Drawing.Point(24, 202)
        Me.lblDesignation.Name = "lblDesignation"
        Me.lblDesignation.Size = New System.Drawing.Size(175, 17)
        Me.lblDesignation.TabIndex = 194
        Me.lblDesignation.Tag = "5165"
        Me.lblDesignation.Text = "Label1"
        Me.lblDesignation.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(27, 228)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(172, 18)
        Me.lblType.TabIndex = 194
        Me.lblType.Tag = "5166"
        Me.lblType.Text = "Label1"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDesignation
        '
        Me.txtDesignation.AllowedBlank = False
        Me.txtDesignation.AllowedNull = True
        Me.txtDesignation.AutoTextAlign = True
        Me.txtDesignation.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDesignation.ButtonDistanceLeft = 3
        Me.txtDesignation.ButtonDistanceTop = -3
        Me.txtDesignation.ButtonHeight = 26
        Me.txtDesignation.ButtonTag = ""
        Me.txtDesignation.ButtonText = "Durchsuchen ..."
        Me.txtDesignation.ButtonToolTipText = ""
        Me.txtDesignation.ButtonWidth = 100
        Me.txtDesignation.DefaultNumericValue = 0.0R
        Me.txtDesignation.DialogDescription = "Ordner wählen"
        Me.txtDesignation.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDesignation.DialogTag = ""
        Me.txtDesignation.DialogTitle = "Datei wählen"
        Me.txtDesignation.ErrorTag = ""
        Me.txtDesignation.ErrorText = "Ungültiger Wert!"
        Me.txtDesignation.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtDesignation.InvalidChar = ""
        Me.txtDesignation.InvalidCharTag = ""
        Me.txtDesignation.Location = New System.Drawing.Point(205, 199)
        Me.txtDesignation.MaxValue = Nothing
        Me.txtDesignation.MinValue = Nothing
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.ShowButton = False
        Me.txtDesignation.ShowDialog = True
        Me.txtDesignation.Size = New System.Drawing.Size(185, 20)
        Me.txtDesignation.TabIndex = 193
        Me.txtDesignation.TotalWidth = 288
        '
        'cboType
        '
        Me.cboType.AllowedBlank = True
        Me.cboType.AllowedNull = True
        Me.cboType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboType.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboType.ButtonDistanceLeft = 3
        Me.cboType.ButtonDistanceTop = -3
        Me.cboType.ButtonHeight = 26
        Me.cboType.ButtonTag = ""
        Me.cboType.ButtonText = "Durchsuchen ..."
        Me.cboType.ButtonToolTipText = ""
        Me.cboType.ButtonWidth = 100
        Me.cboType.DeleteKeyText = ""
        Me.cboType.DeleteKeyValue = Nothing
        Me.cboType.DeleteTextValue = False
        Me.cboType.DialogDescription = "Ordner wählen"
        Me.cboType.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboType.DialogTag = ""
        Me.cboType.DialogTitle = "Datei wählen"
        Me.cboType.FormattingEnabled = True
        Me.cboType.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboType.InvalidChar = ""
        Me.cboType.InvalidCharTag = ""
        Me.cboType.Location = New System.Drawing.Point(205, 225)
        Me.cboType.MaxValue = Nothing
        Me.cboType.MinValue = Nothing
        Me.cboType.Name = "cboType"
        Me.cboType.ShowButton = False
        Me.cboType.ShowDialog = True
        Me.cboType.Size = New System.Drawing.Size(185, 21)
        Me.cboType.TabIndex = 192
        Me.cboType.TotalWidth = 288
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
        Me.WizardControl.DescriptionTag = "5162"
        Me.WizardControl.DescriptionText = "Beschreibung"
        Me.WizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl.EnabledBackButton = False
        Me.WizardControl.EnabledCancelButton = True
        Me.WizardControl.EnabledHelpButton = True
        Me.WizardControl.EnabledNextButton = True
        Me.WizardControl.EnabledRepeatButton = True
        Me.WizardControl.EnabledSaveButton = True
        Me.WizardControl.FormCaption = "Parameter"
        Me.WizardControl.FormReturnValue = 0
        Me.WizardControl.HelpButtonTag = "4000"
        Me.WizardControl.HelpButtonText = "&Hilfe"
        Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wizblockimport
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
        Me.WizardControl.Size = New System.Drawing.Size(522, 309)
        Me.WizardControl.TabIndex = 1
        Me.WizardControl.TitleTag = "5166"
        Me.WizardControl.TitleText = "Titel"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
        '
        'frmWizBlockImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 309)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.lblDesignation)
        Me.Controls.Add(Me.txtDesignation)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.lblCurrent)
        Me.Controls.Add(Me.lblFolder)
        Me.Controls.Add(Me.rbtCurrent)
        Me.Controls.Add(Me.rbtFolder)
        Me.Controls.Add(Me.WizardControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWizBlockImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "5160"
        Me.Text = "frmWizBlockImport"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WizardControl As Wizard.WizardpageControl
    Friend WithEvents rbtFolder As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCurrent As System.Windows.Forms.RadioButton
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    Friend WithEvents lblCurrent As System.Windows.Forms.Label
    Friend WithEvents cboType As Controls.ExtendedComboBox
    Friend WithEvents txtDesignation As Controls.ExtendedTextBox
    Friend WithEvents lblDesignation As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
End Class
