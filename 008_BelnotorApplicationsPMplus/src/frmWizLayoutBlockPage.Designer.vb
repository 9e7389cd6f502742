<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizLayoutBlockPage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizLayoutBlockPage))
        Me.cmdStempel = New System.Windows.Forms.Button()
        Me.cmdPktStempel = New System.Windows.Forms.Button()
        Me.grpStempel = New System.Windows.Forms.GroupBox()
        Me.cboStempel = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.grpNord = New System.Windows.Forms.GroupBox()
        Me.cmdPktNord = New System.Windows.Forms.Button()
        Me.cmdNord = New System.Windows.Forms.Button()
        Me.cboNord = New Belnotor.Applications.Controls.ExtendedComboBox()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.lblUnknown = New System.Windows.Forms.Label()
        Me.lblMove = New System.Windows.Forms.Label()
        Me.grpStempel.SuspendLayout()
        Me.grpNord.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdStempel
        '
        Me.cmdStempel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStempel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStempel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStempel.Location = New System.Drawing.Point(14, 50)
        Me.cmdStempel.Name = "cmdStempel"
        Me.cmdStempel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStempel.Size = New System.Drawing.Size(81, 25)
        Me.cmdStempel.TabIndex = 160
        Me.cmdStempel.Tag = "1272"
        Me.cmdStempel.Text = "Auswahl"
        Me.cmdStempel.UseVisualStyleBackColor = False
        '
        'cmdPktStempel
        '
        Me.cmdPktStempel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPktStempel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPktStempel.Enabled = False
        Me.cmdPktStempel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPktStempel.Location = New System.Drawing.Point(101, 50)
        Me.cmdPktStempel.Name = "cmdPktStempel"
        Me.cmdPktStempel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPktStempel.Size = New System.Drawing.Size(81, 25)
        Me.cmdPktStempel.TabIndex = 162
        Me.cmdPktStempel.Tag = "1421"
        Me.cmdPktStempel.Text = "Position"
        Me.cmdPktStempel.UseVisualStyleBackColor = False
        '
        'grpStempel
        '
        Me.grpStempel.Controls.Add(Me.cmdPktStempel)
        Me.grpStempel.Controls.Add(Me.cmdStempel)
        Me.grpStempel.Controls.Add(Me.cboStempel)
        Me.grpStempel.Location = New System.Drawing.Point(228, 83)
        Me.grpStempel.Name = "grpStempel"
        Me.grpStempel.Size = New System.Drawing.Size(319, 86)
        Me.grpStempel.TabIndex = 159
        Me.grpStempel.TabStop = False
        Me.grpStempel.Text = "Stempelfeld"
        '
        'cboStempel
        '
        Me.cboStempel.AllowedBlank = True
        Me.cboStempel.AllowedNull = True
        Me.cboStempel.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboStempel.ButtonDistanceLeft = 3
        Me.cboStempel.ButtonDistanceTop = -3
        Me.cboStempel.ButtonHeight = 26
        Me.cboStempel.ButtonTag = ""
        Me.cboStempel.ButtonText = "Durchsuchen ..."
        Me.cboStempel.ButtonToolTipText = ""
        Me.cboStempel.ButtonWidth = 100
        Me.cboStempel.DeleteKeyText = ""
        Me.cboStempel.DeleteKeyValue = Nothing
        Me.cboStempel.DeleteTextValue = False
        Me.cboStempel.DialogDescription = "Ordner wählen"
        Me.cboStempel.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboStempel.DialogTag = ""
        Me.cboStempel.DialogTitle = "Datei wählen"
        Me.cboStempel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStempel.FormattingEnabled = True
        Me.cboStempel.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboStempel.InvalidChar = ""
        Me.cboStempel.InvalidCharTag = ""
        Me.cboStempel.Location = New System.Drawing.Point(14, 19)
        Me.cboStempel.MaxValue = Nothing
        Me.cboStempel.MinValue = Nothing
        Me.cboStempel.Name = "cboStempel"
        Me.cboStempel.ShowButton = False
        Me.cboStempel.ShowDialog = True
        Me.cboStempel.Size = New System.Drawing.Size(294, 21)
        Me.cboStempel.TabIndex = 159
        Me.cboStempel.Tag = "1271"
        Me.cboStempel.TotalWidth = 397
        '
        'grpNord
        '
        Me.grpNord.Controls.Add(Me.cmdPktNord)
        Me.grpNord.Controls.Add(Me.cmdNord)
        Me.grpNord.Controls.Add(Me.cboNord)
        Me.grpNord.Location = New System.Drawing.Point(228, 184)
        Me.grpNord.Name = "grpNord"
        Me.grpNord.Size = New System.Drawing.Size(319, 86)
        Me.grpNord.TabIndex = 160
        Me.grpNord.TabStop = False
        Me.grpNord.Text = "Nordpfeil"
        '
        'cmdPktNord
        '
        Me.cmdPktNord.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPktNord.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPktNord.Enabled = False
        Me.cmdPktNord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPktNord.Location = New System.Drawing.Point(101, 50)
        Me.cmdPktNord.Name = "cmdPktNord"
        Me.cmdPktNord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPktNord.Size = New System.Drawing.Size(81, 25)
        Me.cmdPktNord.TabIndex = 162
        Me.cmdPktNord.Tag = "1422"
        Me.cmdPktNord.Text = "Position"
        Me.cmdPktNord.UseVisualStyleBackColor = False
        '
        'cmdNord
        '
        Me.cmdNord.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNord.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNord.Location = New System.Drawing.Point(14, 50)
        Me.cmdNord.Name = "cmdNord"
        Me.cmdNord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNord.Size = New System.Drawing.Size(81, 25)
        Me.cmdNord.TabIndex = 160
        Me.cmdNord.Tag = "1275"
        Me.cmdNord.Text = "Auswahl"
        Me.cmdNord.UseVisualStyleBackColor = False
        '
        'cboNord
        '
        Me.cboNord.AllowedBlank = True
        Me.cboNord.AllowedNull = True
        Me.cboNord.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboNord.ButtonDistanceLeft = 3
        Me.cboNord.ButtonDistanceTop = -3
        Me.cboNord.ButtonHeight = 26
        Me.cboNord.ButtonTag = ""
        Me.cboNord.ButtonText = "Durchsuchen ..."
        Me.cboNord.ButtonToolTipText = ""
        Me.cboNord.ButtonWidth = 100
        Me.cboNord.DeleteKeyText = ""
        Me.cboNord.DeleteKeyValue = Nothing
        Me.cboNord.DeleteTextValue = False
        Me.cboNord.DialogDescription = "Ordner wählen"
        Me.cboNord.DialogFilter = "Alle Dateien (*.*)|*.*"
        Me.cboNord.DialogTag = ""
        Me.cboNord.DialogTitle = "Datei wählen"
        Me.cboNord.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNord.FormattingEnabled = True
        Me.cboNord.InputType = Belnotor.Applications.Controls.ExtendedComboBox.ValueType.Text
        Me.cboNord.InvalidChar = ""
        Me.cboNord.InvalidCharTag = ""
        Me.cboNord.Location = New System.Drawing.Point(14, 19)
        Me.cboNord.MaxValue = Nothing
        Me.cboNord.MinValue = Nothing
        Me.cboNord.Name = "cboNord"
        Me.cboNord.ShowButton = False
        Me.cboNord.ShowDialog = True
        Me.cboNord.Size = New System.Drawing.Size(294, 21)
        Me.cboNord.TabIndex = 159
        Me.cboNord.Tag = "1420"
        Me.cboNord.TotalWidth = 397
        '
        'WizardControl
        '
        Me.WizardControl.BackButtonTag = "4001"
        Me.WizardControl.BackButtonText = "< &Zurück"
        Me.WizardControl.BackJumpPage = Nothing
        Me.WizardControl.ButtonValue = CType(0, Short)
        Me.WizardControl.CancelButtonTag = "4003"
        Me.WizardControl.CancelButtonText = "&Abbrechen"
        Me.WizardControl.CloseButtonTag = ""
        Me.WizardControl.DescriptionTag = "4041"
        Me.WizardControl.DescriptionText = "Beschreibung"
        Me.WizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl.EnabledBackButton = True
        Me.WizardControl.EnabledCancelButton = True
        Me.WizardControl.EnabledHelpButton = True
        Me.WizardControl.EnabledNextButton = True
        Me.WizardControl.EnabledRepeatButton = True
        Me.WizardControl.EnabledSaveButton = True
        Me.WizardControl.FormCaption = "Parameter"
        Me.WizardControl.FormReturnValue = CType(0, Short)
        Me.WizardControl.HelpButtonTag = "4000"
        Me.WizardControl.HelpButtonText = "&Hilfe"
        Me.WizardControl.HelpDocItem = PMplus.Common.frmPdfViewer.DocItem.wizlayoutblock
        Me.WizardControl.HelpKey = Nothing
        Me.WizardControl.InfoTag = Nothing
        Me.WizardControl.InfoText = "Zusammenfassung"
        Me.WizardControl.Location = New System.Drawing.Point(0, 0)
        Me.WizardControl.Name = "WizardControl"
        Me.WizardControl.NextButtonTag = "4002"
        Me.WizardControl.NextButtonText = "&Weiter >"
        Me.WizardControl.NextJumpPage = Nothing
        Me.WizardControl.PageTypeValue = PMplus.Wizard.WizardpageControl.PageType.Wizard
        Me.WizardControl.ProgressBarCustomText = Nothing
        Me.WizardControl.ProgressBarHeight = 16
        Me.WizardControl.ProgressBarTextColor = System.Drawing.Color.Black
        Me.WizardControl.ProgressBarTextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WizardControl.ProgressBarTextPositionY = 3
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
        Me.WizardControl.TitleTag = "4040"
        Me.WizardControl.TitleText = "Titel"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
        '
        'lblUnknown
        '
        Me.lblUnknown.AutoSize = True
        Me.lblUnknown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUnknown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUnknown.Location = New System.Drawing.Point(167, 323)
        Me.lblUnknown.Name = "lblUnknown"
        Me.lblUnknown.Size = New System.Drawing.Size(12, 15)
        Me.lblUnknown.TabIndex = 163
        Me.lblUnknown.Tag = "4102"
        Me.lblUnknown.Text = "-"
        Me.lblUnknown.Visible = False
        '
        'lblMove
        '
        Me.lblMove.AutoSize = True
        Me.lblMove.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMove.Location = New System.Drawing.Point(34, 359)
        Me.lblMove.Name = "lblMove"
        Me.lblMove.Size = New System.Drawing.Size(145, 13)
        Me.lblMove.TabIndex = 193
        Me.lblMove.Tag = "4140"
        Me.lblMove.Text = "Neuen Mittelpunkt angeben: "
        Me.lblMove.Visible = False
        '
        'frmWizLayoutBlockPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 392)
        Me.Controls.Add(Me.lblMove)
        Me.Controls.Add(Me.lblUnknown)
        Me.Controls.Add(Me.grpNord)
        Me.Controls.Add(Me.grpStempel)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 430)
        Me.Name = "frmWizLayoutBlockPage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4045"
        Me.Text = "Assistent - Layout-Objekte erstellen"
        Me.grpStempel.ResumeLayout(False)
        Me.grpNord.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WizardControl As Belnotor.Applications.PMplus.Wizard.WizardpageControl
    Friend WithEvents cboStempel As Belnotor.Applications.Controls.ExtendedComboBox
    Public WithEvents cmdStempel As System.Windows.Forms.Button
    Public WithEvents cmdPktStempel As System.Windows.Forms.Button
    Friend WithEvents grpStempel As System.Windows.Forms.GroupBox
    Friend WithEvents grpNord As System.Windows.Forms.GroupBox
    Public WithEvents cmdPktNord As System.Windows.Forms.Button
    Public WithEvents cmdNord As System.Windows.Forms.Button
    Friend WithEvents cboNord As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents lblUnknown As System.Windows.Forms.Label
    Friend WithEvents lblMove As System.Windows.Forms.Label

End Class
