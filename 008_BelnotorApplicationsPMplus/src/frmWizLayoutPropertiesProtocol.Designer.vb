<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizLayoutPropertiesProtocol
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizLayoutPropertiesProtocol))
        Me.wizPageCtl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.lblError = New System.Windows.Forms.Label()
        Me.lblOk = New System.Windows.Forms.Label()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.lblCancel = New System.Windows.Forms.Label()
        Me.lblLayout = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'wizPageCtl
        '
        Me.wizPageCtl.BackButtonTag = "4001"
        Me.wizPageCtl.BackButtonText = "< &Zurück"
        Me.wizPageCtl.BackJumpPage = 0
        Me.wizPageCtl.ButtonValue = CType(0, Short)
        Me.wizPageCtl.CancelButtonTag = "4003"
        Me.wizPageCtl.CancelButtonText = "&Abbrechen"
        Me.wizPageCtl.CloseButtonTag = ""
        Me.wizPageCtl.DescriptionTag = "1488"
        Me.wizPageCtl.DescriptionText = "Beschreibung"
        Me.wizPageCtl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wizPageCtl.EnabledBackButton = True
        Me.wizPageCtl.EnabledCancelButton = True
        Me.wizPageCtl.EnabledHelpButton = True
        Me.wizPageCtl.EnabledNextButton = True
        Me.wizPageCtl.EnabledRepeatButton = True
        Me.wizPageCtl.EnabledSaveButton = True
        Me.wizPageCtl.FormCaption = "Parameter"
        Me.wizPageCtl.FormReturnValue = 0
        Me.wizPageCtl.HelpButtonTag = "4000"
        Me.wizPageCtl.HelpButtonText = "&Hilfe"
        Me.wizPageCtl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wizlayoutpropertiesproto
        Me.wizPageCtl.HelpKey = 0
        Me.wizPageCtl.InfoTag = Nothing
        Me.wizPageCtl.InfoText = "Zusammenfassung"
        Me.wizPageCtl.Location = New System.Drawing.Point(0, 0)
        Me.wizPageCtl.Name = "wizPageCtl"
        Me.wizPageCtl.NextButtonTag = "1489"
        Me.wizPageCtl.NextButtonText = "&Fertigstellen"
        Me.wizPageCtl.NextJumpPage = 0
        Me.wizPageCtl.PageTypeValue = Belnotor.Applications.PMplus.Wizard.WizardpageControl.PageType.Report
        Me.wizPageCtl.ProgressBarCustomText = Nothing
        Me.wizPageCtl.ProgressBarHeight = 16
        Me.wizPageCtl.ProgressBarTextColor = System.Drawing.Color.Black
        Me.wizPageCtl.ProgressBarTextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.wizPageCtl.ProgressBarTextPositionY = 3.0R
        Me.wizPageCtl.ProtocolBottom = 11
        Me.wizPageCtl.ProtocolLeft = 11
        Me.wizPageCtl.RepeatButtonTag = "4018"
        Me.wizPageCtl.RepeatButtonText = "Vorgang wiederholen"
        Me.wizPageCtl.SaveButtonTag = "401"
        Me.wizPageCtl.SaveButtonText = "Protokoll"
        Me.wizPageCtl.ShowHelpButton = True
        Me.wizPageCtl.ShowPicture = False
        Me.wizPageCtl.ShowProgressBar = False
        Me.wizPageCtl.ShowProgressBarText = True
        Me.wizPageCtl.ShowProtocol = True
        Me.wizPageCtl.ShowRepeatButton = False
        Me.wizPageCtl.ShowResultinfo = False
        Me.wizPageCtl.ShowSaveButton = False
        Me.wizPageCtl.Size = New System.Drawing.Size(504, 348)
        Me.wizPageCtl.TabIndex = 1
        Me.wizPageCtl.TitleTag = "1487"
        Me.wizPageCtl.TitleText = "Titel"
        Me.wizPageCtl.WizardpageImage = CType(resources.GetObject("wizPageCtl.WizardpageImage"), System.Drawing.Image)
        '
        'lblError
        '
        Me.lblError.AutoSize = True
        Me.lblError.ForeColor = System.Drawing.Color.Maroon
        Me.lblError.Location = New System.Drawing.Point(227, 187)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(39, 13)
        Me.lblError.TabIndex = 2
        Me.lblError.Tag = "1492"
        Me.lblError.Text = "lblError"
        Me.lblError.Visible = False
        '
        'lblOk
        '
        Me.lblOk.AutoSize = True
        Me.lblOk.ForeColor = System.Drawing.Color.Maroon
        Me.lblOk.Location = New System.Drawing.Point(227, 174)
        Me.lblOk.Name = "lblOk"
        Me.lblOk.Size = New System.Drawing.Size(31, 13)
        Me.lblOk.TabIndex = 3
        Me.lblOk.Tag = "1493"
        Me.lblOk.Text = "lblOk"
        Me.lblOk.Visible = False
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.ForeColor = System.Drawing.Color.Maroon
        Me.lblStart.Location = New System.Drawing.Point(227, 148)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(39, 13)
        Me.lblStart.TabIndex = 4
        Me.lblStart.Tag = "1490"
        Me.lblStart.Text = "lblStart"
        Me.lblStart.Visible = False
        '
        'lblCancel
        '
        Me.lblCancel.AutoSize = True
        Me.lblCancel.ForeColor = System.Drawing.Color.Maroon
        Me.lblCancel.Location = New System.Drawing.Point(227, 161)
        Me.lblCancel.Name = "lblCancel"
        Me.lblCancel.Size = New System.Drawing.Size(50, 13)
        Me.lblCancel.TabIndex = 5
        Me.lblCancel.Tag = "5217"
        Me.lblCancel.Text = "lblCancel"
        Me.lblCancel.Visible = False
        '
        'lblLayout
        '
        Me.lblLayout.AutoSize = True
        Me.lblLayout.ForeColor = System.Drawing.Color.Maroon
        Me.lblLayout.Location = New System.Drawing.Point(227, 200)
        Me.lblLayout.Name = "lblLayout"
        Me.lblLayout.Size = New System.Drawing.Size(127, 13)
        Me.lblLayout.TabIndex = 6
        Me.lblLayout.Tag = "1491"
        Me.lblLayout.Text = "Seiteneinrichtung Layout:"
        Me.lblLayout.Visible = False
        '
        'frmWizLayoutPropertiesProtocol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 348)
        Me.Controls.Add(Me.lblLayout)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.lblOk)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.lblCancel)
        Me.Controls.Add(Me.wizPageCtl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 386)
        Me.Name = "frmWizLayoutPropertiesProtocol"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "1486"
        Me.Text = "frmWizLayoutPropertiesProtocol"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents wizPageCtl As Wizard.WizardpageControl
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents lblOk As System.Windows.Forms.Label
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents lblCancel As System.Windows.Forms.Label
    Friend WithEvents lblLayout As System.Windows.Forms.Label
End Class
