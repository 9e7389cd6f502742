<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizBlockFiles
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizBlockFiles))
        Me.WizardpageControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.SuspendLayout()
        '
        'WizardpageControl
        '
        Me.WizardpageControl.BackButtonTag = "4001"
        Me.WizardpageControl.BackButtonText = "< &Zurück"
        Me.WizardpageControl.BackJumpPage = 0
        Me.WizardpageControl.ButtonValue = CType(0, Short)
        Me.WizardpageControl.CancelButtonTag = "4003"
        Me.WizardpageControl.CancelButtonText = "&Abbrechen"
        Me.WizardpageControl.CloseButtonTag = ""
        Me.WizardpageControl.DescriptionTag = "5152"
        Me.WizardpageControl.DescriptionText = "Beschreibung"
        Me.WizardpageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardpageControl.EnabledBackButton = True
        Me.WizardpageControl.EnabledCancelButton = True
        Me.WizardpageControl.EnabledHelpButton = True
        Me.WizardpageControl.EnabledNextButton = True
        Me.WizardpageControl.EnabledRepeatButton = True
        Me.WizardpageControl.EnabledSaveButton = True
        Me.WizardpageControl.FormCaption = "Parameter"
        Me.WizardpageControl.FormReturnValue = 0
        Me.WizardpageControl.HelpButtonTag = "4000"
        Me.WizardpageControl.HelpButtonText = "&Hilfe"
        Me.WizardpageControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wizblockfiles
        Me.WizardpageControl.HelpKey = 0
        Me.WizardpageControl.InfoTag = Nothing
        Me.WizardpageControl.InfoText = "Zusammenfassung"
        Me.WizardpageControl.Location = New System.Drawing.Point(0, 0)
        Me.WizardpageControl.Name = "WizardpageControl"
        Me.WizardpageControl.NextButtonTag = "4002"
        Me.WizardpageControl.NextButtonText = "&Weiter >"
        Me.WizardpageControl.NextJumpPage = 0
        Me.WizardpageControl.PageTypeValue = Belnotor.Applications.PMplus.Wizard.WizardpageControl.PageType.Wizard
        Me.WizardpageControl.ProgressBarCustomText = Nothing
        Me.WizardpageControl.ProgressBarHeight = 16
        Me.WizardpageControl.ProgressBarTextColor = System.Drawing.Color.Black
        Me.WizardpageControl.ProgressBarTextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WizardpageControl.ProgressBarTextPositionY = 3.0R
        Me.WizardpageControl.ProtocolBottom = 11
        Me.WizardpageControl.ProtocolLeft = 11
        Me.WizardpageControl.RepeatButtonTag = "4018"
        Me.WizardpageControl.RepeatButtonText = "Vorgang wiederholen"
        Me.WizardpageControl.SaveButtonTag = "4006"
        Me.WizardpageControl.SaveButtonText = "Protokoll"
        Me.WizardpageControl.ShowHelpButton = True
        Me.WizardpageControl.ShowPicture = False
        Me.WizardpageControl.ShowProgressBar = True
        Me.WizardpageControl.ShowProgressBarText = True
        Me.WizardpageControl.ShowProtocol = True
        Me.WizardpageControl.ShowRepeatButton = False
        Me.WizardpageControl.ShowResultinfo = False
        Me.WizardpageControl.ShowSaveButton = False
        Me.WizardpageControl.Size = New System.Drawing.Size(509, 352)
        Me.WizardpageControl.TabIndex = 0
        Me.WizardpageControl.TitleTag = "5151"
        Me.WizardpageControl.TitleText = "Titel"
        Me.WizardpageControl.WizardpageImage = CType(resources.GetObject("WizardpageControl.WizardpageImage"), System.Drawing.Image)
        '
        'frmWizBlockFiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 352)
        Me.Controls.Add(Me.WizardpageControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(525, 390)
        Me.Name = "frmWizBlockFiles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "5150"
        Me.Text = "frmWizBlockFiles"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WizardpageControl As Wizard.WizardpageControl
End Class
