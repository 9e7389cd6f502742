<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizAddLayouts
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizAddLayouts))
        Me.lblLayout = New System.Windows.Forms.Label()
        Me.lblDesignation = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblLayoutMulti = New System.Windows.Forms.Label()
        Me.lblLayoutOne = New System.Windows.Forms.Label()
        Me.optCopy = New System.Windows.Forms.RadioButton()
        Me.optTemplate = New System.Windows.Forms.RadioButton()
        Me.txtCount = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.txtDesignation = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.cboLayout = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.lblTemplateCommand = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblLayout
        '
        Me.lblLayout.BackColor = System.Drawing.SystemColors.Control
        Me.lblLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLayout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLayout.Location = New System.Drawing.Point(15, 144)
        Me.lblLayout.Name = "lblLayout"
        Me.lblLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLayout.Size = New System.Drawing.Size(139, 17)
        Me.lblLayout.TabIndex = 143
        Me.lblLayout.Tag = "5203"
        Me.lblLayout.Text = "Layout:"
        Me.lblLayout.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDesignation
        '
        Me.lblDesignation.BackColor = System.Drawing.SystemColors.Control
        Me.lblDesignation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDesignation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDesignation.Location = New System.Drawing.Point(12, 182)
        Me.lblDesignation.Name = "lblDesignation"
        Me.lblDesignation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDesignation.Size = New System.Drawing.Size(142, 17)
        Me.lblDesignation.TabIndex = 196
        Me.lblDesignation.Tag = "5205"
        Me.lblDesignation.Text = "Layout:"
        Me.lblDesignation.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCount
        '
        Me.lblCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCount.Location = New System.Drawing.Point(12, 220)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCount.Size = New System.Drawing.Size(142, 17)
        Me.lblCount.TabIndex = 196
        Me.lblCount.Tag = "5207"
        Me.lblCount.Text = "Layout:"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLayoutMulti
        '
        Me.lblLayoutMulti.AutoSize = True
        Me.lblLayoutMulti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLayoutMulti.Location = New System.Drawing.Point(106, 254)
        Me.lblLayoutMulti.Name = "lblLayoutMulti"
        Me.lblLayoutMulti.Size = New System.Drawing.Size(39, 13)
        Me.lblLayoutMulti.TabIndex = 199
        Me.lblLayoutMulti.Tag = "5215"
        Me.lblLayoutMulti.Text = "Label1"
        Me.lblLayoutMulti.Visible = False
        '
        'lblLayoutOne
        '
        Me.lblLayoutOne.AutoSize = True
        Me.lblLayoutOne.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLayoutOne.Location = New System.Drawing.Point(61, 254)
        Me.lblLayoutOne.Name = "lblLayoutOne"
        Me.lblLayoutOne.Size = New System.Drawing.Size(39, 13)
        Me.lblLayoutOne.TabIndex = 198
        Me.lblLayoutOne.Tag = "5214"
        Me.lblLayoutOne.Text = "Label1"
        Me.lblLayoutOne.Visible = False
        '
        'optCopy
        '
        Me.optCopy.AutoSize = True
        Me.optCopy.Checked = True
        Me.optCopy.Location = New System.Drawing.Point(160, 97)
        Me.optCopy.Name = "optCopy"
        Me.optCopy.Size = New System.Drawing.Size(90, 17)
        Me.optCopy.TabIndex = 200
        Me.optCopy.TabStop = True
        Me.optCopy.Tag = "5293"
        Me.optCopy.Text = "RadioButton1"
        Me.optCopy.UseVisualStyleBackColor = True
        '
        'optTemplate
        '
        Me.optTemplate.AutoSize = True
        Me.optTemplate.Location = New System.Drawing.Point(308, 97)
        Me.optTemplate.Name = "optTemplate"
        Me.optTemplate.Size = New System.Drawing.Size(90, 17)
        Me.optTemplate.TabIndex = 200
        Me.optTemplate.TabStop = True
        Me.optTemplate.Tag = "5294"
        Me.optTemplate.Text = "RadioButton1"
        Me.optTemplate.UseVisualStyleBackColor = True
        '
        'txtCount
        '
        Me.txtCount.AllowedBlank = False
        Me.txtCount.AllowedNull = False
        Me.txtCount.AutoTextAlign = False
        Me.txtCount.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCount.ButtonDistanceLeft = 3
        Me.txtCount.ButtonDistanceTop = -3
        Me.txtCount.ButtonHeight = 26
        Me.txtCount.ButtonTag = ""
        Me.txtCount.ButtonText = "Durchsuchen ..."
        Me.txtCount.ButtonToolTipText = ""
        Me.txtCount.ButtonWidth = 100
        Me.txtCount.DefaultNumericValue = 0R
        Me.txtCount.DialogDescription = "Ordner wählen"
        Me.txtCount.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtCount.DialogTag = ""
        Me.txtCount.DialogTitle = "Datei wählen"
        Me.txtCount.ErrorTag = ""
        Me.txtCount.ErrorText = "Ungültiger Wert!"
        Me.txtCount.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Integer
        Me.txtCount.InvalidChar = ""
        Me.txtCount.InvalidCharTag = ""
        Me.txtCount.Location = New System.Drawing.Point(160, 217)
        Me.txtCount.MaxValue = CType(9999, Long?)
        Me.txtCount.MinValue = CType(0, Long?)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.ShowButton = False
        Me.txtCount.ShowDialog = True
        Me.txtCount.Size = New System.Drawing.Size(35, 20)
        Me.txtCount.TabIndex = 197
        Me.txtCount.Tag = "5208"
        Me.txtCount.Text = "1"
        Me.txtCount.TotalWidth = 138
        '
        'txtDesignation
        '
        Me.txtDesignation.AllowedBlank = True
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
        Me.txtDesignation.DefaultNumericValue = 0R
        Me.txtDesignation.DialogDescription = "Ordner wählen"
        Me.txtDesignation.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.txtDesignation.DialogTag = ""
        Me.txtDesignation.DialogTitle = "Datei wählen"
        Me.txtDesignation.ErrorTag = ""
        Me.txtDesignation.ErrorText = "Ungültiger Wert!"
        Me.txtDesignation.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Text
        Me.txtDesignation.InvalidChar = ""
        Me.txtDesignation.InvalidCharTag = ""
        Me.txtDesignation.Location = New System.Drawing.Point(160, 179)
        Me.txtDesignation.MaxValue = Nothing
        Me.txtDesignation.MinValue = Nothing
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.ShowButton = False
        Me.txtDesignation.ShowDialog = True
        Me.txtDesignation.Size = New System.Drawing.Size(303, 20)
        Me.txtDesignation.TabIndex = 195
        Me.txtDesignation.Tag = "5206"
        Me.txtDesignation.TotalWidth = 406
        '
        'cboLayout
        '
        Me.cboLayout.AllowedBlank = True
        Me.cboLayout.AllowedNull = True
        Me.cboLayout.BackColor = System.Drawing.SystemColors.Window
        Me.cboLayout.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboLayout.ButtonDistanceLeft = 3
        Me.cboLayout.ButtonDistanceTop = -3
        Me.cboLayout.ButtonHeight = 26
        Me.cboLayout.ButtonTag = ""
        Me.cboLayout.ButtonText = "Durchsuchen ..."
        Me.cboLayout.ButtonToolTipText = ""
        Me.cboLayout.ButtonWidth = 100
        Me.cboLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLayout.DeleteKeyText = ""
        Me.cboLayout.DeleteKeyValue = Nothing
        Me.cboLayout.DeleteTextValue = False
        Me.cboLayout.DialogDescription = "Ordner wählen"
        Me.cboLayout.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboLayout.DialogTag = ""
        Me.cboLayout.DialogTitle = "Datei wählen"
        Me.cboLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLayout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLayout.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboLayout.InvalidChar = ""
        Me.cboLayout.InvalidCharTag = "7001"
        Me.cboLayout.Location = New System.Drawing.Point(160, 141)
        Me.cboLayout.MaxValue = Nothing
        Me.cboLayout.MinValue = Nothing
        Me.cboLayout.Name = "cboLayout"
        Me.cboLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLayout.ShowButton = False
        Me.cboLayout.ShowDialog = True
        Me.cboLayout.Size = New System.Drawing.Size(303, 21)
        Me.cboLayout.Sorted = True
        Me.cboLayout.TabIndex = 142
        Me.cboLayout.Tag = "5204"
        Me.cboLayout.TotalWidth = 406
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
        Me.WizardControl.DescriptionTag = "5202"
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
        Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wizaddlayout
        Me.WizardControl.HelpKey = 0
        Me.WizardControl.InfoTag = "5202"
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
        Me.WizardControl.SaveButtonTag = "4006"
        Me.WizardControl.SaveButtonText = "Protokoll"
        Me.WizardControl.ShowHelpButton = True
        Me.WizardControl.ShowPicture = False
        Me.WizardControl.ShowProgressBar = False
        Me.WizardControl.ShowProgressBarText = True
        Me.WizardControl.ShowProtocol = False
        Me.WizardControl.ShowRepeatButton = False
        Me.WizardControl.ShowResultinfo = False
        Me.WizardControl.ShowSaveButton = False
        Me.WizardControl.Size = New System.Drawing.Size(510, 324)
        Me.WizardControl.TabIndex = 0
        Me.WizardControl.TitleTag = "5201"
        Me.WizardControl.TitleText = "Titel"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
        '
        'lblTemplateCommand
        '
        Me.lblTemplateCommand.AutoSize = True
        Me.lblTemplateCommand.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTemplateCommand.Location = New System.Drawing.Point(157, 254)
        Me.lblTemplateCommand.Name = "lblTemplateCommand"
        Me.lblTemplateCommand.Size = New System.Drawing.Size(98, 13)
        Me.lblTemplateCommand.TabIndex = 199
        Me.lblTemplateCommand.Tag = "550"
        Me.lblTemplateCommand.Text = "TemplateCommand"
        Me.lblTemplateCommand.Visible = False
        '
        'frmWizAddLayouts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 324)
        Me.Controls.Add(Me.optTemplate)
        Me.Controls.Add(Me.optCopy)
        Me.Controls.Add(Me.lblTemplateCommand)
        Me.Controls.Add(Me.lblLayoutMulti)
        Me.Controls.Add(Me.lblLayoutOne)
        Me.Controls.Add(Me.txtCount)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblDesignation)
        Me.Controls.Add(Me.txtDesignation)
        Me.Controls.Add(Me.lblLayout)
        Me.Controls.Add(Me.cboLayout)
        Me.Controls.Add(Me.WizardControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWizAddLayouts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "5200"
        Me.Text = "frmAddLayouts"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WizardControl As Wizard.WizardpageControl
    Public WithEvents lblLayout As System.Windows.Forms.Label
    Public WithEvents cboLayout As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents txtDesignation As Controls.ExtendedTextBox
    Public WithEvents lblDesignation As System.Windows.Forms.Label
    Public WithEvents lblCount As Label
    Friend WithEvents txtCount As Controls.ExtendedTextBox
    Friend WithEvents lblLayoutMulti As Label
    Friend WithEvents lblLayoutOne As Label
    Friend WithEvents optCopy As RadioButton
    Friend WithEvents optTemplate As RadioButton
    Friend WithEvents lblTemplateCommand As Label
End Class
