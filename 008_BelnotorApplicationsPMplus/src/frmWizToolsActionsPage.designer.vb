<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizToolsActionsPage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizToolsActionsPage))
        Me.cmdLayoutUpdate = New System.Windows.Forms.Button()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.mnuLayout = New Belnotor.Applications.Controls.ExtendedCheckboxMenuItem()
        Me.mnuPosition = New Belnotor.Applications.Controls.ExtendedCheckboxMenuItem()
        Me.mnuCoordinates = New Belnotor.Applications.Controls.ExtendedCheckboxMenuItem()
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
        Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wiztoolsactions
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
        'mnuLayout
        '
        Me.mnuLayout.Checked = True
        Me.mnuLayout.Location = New System.Drawing.Point(234, 94)
        Me.mnuLayout.MenuInfoText = "ItemInfo aaaaaaaaaaaaaaaa aaaaaaaaaaaaaaaaaaaaa aaaaaaaaaaaaaaaaaaaaaaaa aaaaaaaaaaaaaaaaaaaaaaaaa aaaaaaaaaaaaaaaaaaaaaaaaa aaaaaa"
        Me.mnuLayout.MenuItemText = "ItemTitle"
        Me.mnuLayout.Name = "mnuLayout"
        Me.mnuLayout.Size = New System.Drawing.Size(300, 60)
        Me.mnuLayout.TabIndex = 146
        Me.mnuLayout.TagMenuInfo = ""
        Me.mnuLayout.TagMenuItem = ""
        '
        'mnuPosition
        '
        Me.mnuPosition.Checked = False
        Me.mnuPosition.Location = New System.Drawing.Point(234, 159)
        Me.mnuPosition.MenuInfoText = "ItemInfo aaaaaaaaaaaaaaaa aaaaaaaaaaaaaaaaaaaaa aaaaaaaaaaaaaaaaaaaaaaaa aaaaaaaaaaaaaaaaaaaaaaaaa aaaaaaaaaaaaaaaaaaaaaaaaa aaaaaa"
        Me.mnuPosition.MenuItemText = "ItemTitle"
        Me.mnuPosition.Name = "mnuPosition"
        Me.mnuPosition.Size = New System.Drawing.Size(300, 60)
        Me.mnuPosition.TabIndex = 146
        Me.mnuPosition.TagMenuInfo = ""
        Me.mnuPosition.TagMenuItem = ""
        '
        'mnuCoordinates
        '
        Me.mnuCoordinates.Checked = False
        Me.mnuCoordinates.Location = New System.Drawing.Point(234, 224)
        Me.mnuCoordinates.MenuInfoText = "ItemInfo aaaaaaaaaaaaaaaa aaaaaaaaaaaaaaaaaaaaa aaaaaaaaaaaaaaaaaaaaaaaa aaaaaaaaaaaaaaaaaaaaaaaaa aaaaaaaaaaaaaaaaaaaaaaaaa aaaaaa"
        Me.mnuCoordinates.MenuItemText = "ItemTitle"
        Me.mnuCoordinates.Name = "mnuCoordinates"
        Me.mnuCoordinates.Size = New System.Drawing.Size(300, 60)
        Me.mnuCoordinates.TabIndex = 146
        Me.mnuCoordinates.TagMenuInfo = ""
        Me.mnuCoordinates.TagMenuItem = ""
        '
        'frmWizToolsActionsPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 392)
        Me.Controls.Add(Me.mnuCoordinates)
        Me.Controls.Add(Me.mnuPosition)
        Me.Controls.Add(Me.mnuLayout)
        Me.Controls.Add(Me.cmdLayoutUpdate)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 430)
        Me.Name = "frmWizToolsActionsPage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4070"
        Me.Text = "Assistent - Layout erstellen"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WizardControl As Belnotor.Applications.PMplus.Wizard.WizardpageControl
    Public WithEvents cmdLayoutUpdate As System.Windows.Forms.Button
    Friend WithEvents mnuLayout As Belnotor.Applications.Controls.ExtendedCheckboxMenuItem
    Friend WithEvents mnuPosition As Belnotor.Applications.Controls.ExtendedCheckboxMenuItem
    Friend WithEvents mnuCoordinates As Belnotor.Applications.Controls.ExtendedCheckboxMenuItem
End Class
