Imports Belnotor.Applications.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizFDialogPage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizFDialogPage))
        Me.lblFData = New System.Windows.Forms.Label()
        Me.lblMdbInfo = New System.Windows.Forms.Label()
        Me.TextBoxFData = New Belnotor.Applications.Controls.ExtendedTextBox()
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.SuspendLayout()
        '
        'lblFData
        '
        Me.lblFData.BackColor = System.Drawing.SystemColors.Control
        Me.lblFData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFData.Location = New System.Drawing.Point(18, 132)
        Me.lblFData.Name = "lblFData"
        Me.lblFData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFData.Size = New System.Drawing.Size(169, 15)
        Me.lblFData.TabIndex = 21
        Me.lblFData.Text = "Konfigurations-Datenbankdatei :"
        '
        'lblMdbInfo
        '
        Me.lblMdbInfo.Location = New System.Drawing.Point(18, 186)
        Me.lblMdbInfo.Name = "lblMdbInfo"
        Me.lblMdbInfo.Size = New System.Drawing.Size(488, 73)
        Me.lblMdbInfo.TabIndex = 23
        Me.lblMdbInfo.Tag = "1411"
        Me.lblMdbInfo.Text = resources.GetString("lblMdbInfo.Text")
        Me.lblMdbInfo.Visible = False
        '
        'TextBoxFData
        '
        Me.TextBoxFData.AllowedBlank = True
        Me.TextBoxFData.AllowedNull = True
        Me.TextBoxFData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxFData.AutoTextAlign = True
        Me.TextBoxFData.ButtonAnchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxFData.ButtonDistanceLeft = 3
        Me.TextBoxFData.ButtonDistanceTop = -3
        Me.TextBoxFData.ButtonHeight = 26
        Me.TextBoxFData.ButtonTag = ""
        Me.TextBoxFData.ButtonText = "Durchsuchen ..."
        Me.TextBoxFData.ButtonToolTipText = ""
        Me.TextBoxFData.ButtonWidth = 100
        Me.TextBoxFData.DefaultNumericValue = 0.0R
        Me.TextBoxFData.DialogDescription = "Konfigurationsdatei"
        Me.TextBoxFData.DialogFilter = "Alle Dateien (*.xml)|*.xml"
        Me.TextBoxFData.DialogTag = "1410"
        Me.TextBoxFData.DialogTitle = "Konfigurationsdatei wählen"
        Me.TextBoxFData.ErrorTag = ""
        Me.TextBoxFData.ErrorText = "Ungültiger Wert!"
        Me.TextBoxFData.InputType = Belnotor.Applications.Controls.ExtendedTextBox.ValueType.Folder
        Me.TextBoxFData.InvalidChar = ""
        Me.TextBoxFData.InvalidCharTag = ""
        Me.TextBoxFData.Location = New System.Drawing.Point(21, 150)
        Me.TextBoxFData.MaxValue = Nothing
        Me.TextBoxFData.MinValue = Nothing
        Me.TextBoxFData.Name = "TextBoxFData"
        Me.TextBoxFData.ShowButton = True
        Me.TextBoxFData.ShowDialog = True
        Me.TextBoxFData.Size = New System.Drawing.Size(386, 20)
        Me.TextBoxFData.TabIndex = 1
        Me.TextBoxFData.Tag = ""
        Me.TextBoxFData.TotalWidth = 489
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
        Me.WizardControl.DescriptionTag = "4031"
        Me.WizardControl.DescriptionText = "Beschreibung"
        Me.WizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl.EnabledBackButton = True
        Me.WizardControl.EnabledCancelButton = True
        Me.WizardControl.EnabledHelpButton = True
        Me.WizardControl.EnabledNextButton = True
        Me.WizardControl.EnabledRepeatButton = True
        Me.WizardControl.EnabledSaveButton = True
        Me.WizardControl.FormCaption = "Konfigurations-Datenbankdatei"
        Me.WizardControl.FormReturnValue = 0
        Me.WizardControl.HelpButtonTag = "4000"
        Me.WizardControl.HelpButtonText = "&Hilfe"
        Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wizfiledialog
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
        Me.WizardControl.Size = New System.Drawing.Size(534, 337)
        Me.WizardControl.TabIndex = 0
        Me.WizardControl.TitleTag = "4030"
        Me.WizardControl.TitleText = "Titel"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
        '
        'frmWizFDialogPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 337)
        Me.Controls.Add(Me.lblFData)
        Me.Controls.Add(Me.TextBoxFData)
        Me.Controls.Add(Me.lblMdbInfo)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(540, 365)
        Me.Name = "frmWizFDialogPage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4022"
        Me.Text = "Konfigurations-Datenbankdatei"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WizardControl As Wizard.WizardpageControl
    Public WithEvents TextBoxFData As ExtendedTextBox
    Public WithEvents lblFData As System.Windows.Forms.Label
    Friend WithEvents lblMdbInfo As System.Windows.Forms.Label
End Class
