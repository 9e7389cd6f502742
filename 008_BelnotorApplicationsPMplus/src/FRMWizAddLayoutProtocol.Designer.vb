<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizAddLayoutProtocol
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizAddLayoutProtocol))
        Me.lblCancel = New System.Windows.Forms.Label()
        Me.lblOk = New System.Windows.Forms.Label()
        Me.lblError = New System.Windows.Forms.Label()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.WizardpageControlProto = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.SuspendLayout()
        '
        'lblCancel
        '
        Me.lblCancel.AutoSize = True
        Me.lblCancel.ForeColor = System.Drawing.Color.Maroon
        Me.lblCancel.Location = New System.Drawing.Point(205, 123)
        Me.lblCancel.Name = "lblCancel"
        Me.lblCancel.Size = New System.Drawing.Size(50, 13)
        Me.lblCancel.TabIndex = 1
        Me.lblCancel.Tag = "5217"
        Me.lblCancel.Text = "lblCancel"
        Me.lblCancel.Visible = False
        '
        'lblOk
        '
        Me.lblOk.AutoSize = True
        Me.lblOk.ForeColor = System.Drawing.Color.Maroon
        Me.lblOk.Location = New System.Drawing.Point(205, 136)
        Me.lblOk.Name = "lblOk"
        Me.lblOk.Size = New System.Drawing.Size(31, 13)
        Me.lblOk.TabIndex = 1
        Me.lblOk.Tag = "5218"
        Me.lblOk.Text = "lblOk"
        Me.lblOk.Visible = False
        '
        'lblError
        '
        Me.lblError.AutoSize = True
        Me.lblError.ForeColor = System.Drawing.Color.Maroon
        Me.lblError.Location = New System.Drawing.Point(205, 149)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(39, 13)
        Me.lblError.TabIndex = 1
        Me.lblError.Tag = "5219"
        Me.lblError.Text = "lblError"
        Me.lblError.Visible = False
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.ForeColor = System.Drawing.Color.Maroon
        Me.lblStart.Location = New System.Drawing.Point(205, 110)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(39, 13)
        Me.lblStart.TabIndex = 1
        Me.lblStart.Tag = "5216"
        Me.lblStart.Text = "lblStart"
        Me.lblStart.Visible = False
        '
        'WizardpageControlProto
        '
        Me.WizardpageControlProto.BackButtonTag = "4001"
        Me.WizardpageControlProto.BackButtonText = "< &Zurück"
        Me.WizardpageControlProto.BackJumpPage = 0
        Me.WizardpageControlProto.ButtonValue = CType(0, Short)
        Me.WizardpageControlProto.CancelButtonTag = "4003"
        Me.WizardpageControlProto.CancelButtonText = "&Abbrechen"
        Me.WizardpageControlProto.CloseButtonTag = ""
        Me.WizardpageControlProto.DescriptionTag = "5212"
        Me.WizardpageControlProto.DescriptionText = "Beschreibung"
        Me.WizardpageControlProto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardpageControlProto.EnabledBackButton = True
        Me.WizardpageControlProto.EnabledCancelButton = True
        Me.WizardpageControlProto.EnabledHelpButton = True
        Me.WizardpageControlProto.EnabledNextButton = True
        Me.WizardpageControlProto.EnabledRepeatButton = True
        Me.WizardpageControlProto.EnabledSaveButton = True
        Me.WizardpageControlProto.FormCaption = "Parameter"
        Me.WizardpageControlProto.FormReturnValue = 0
        Me.WizardpageControlProto.HelpButtonTag = "4000"
        Me.WizardpageControlProto.HelpButtonText = "&Hilfe"
        Me.WizardpageControlProto.HelpDocItem = Common.frmPdfViewer.DocItem.wizaddlayoutproto
        Me.WizardpageControlProto.HelpKey = 0
        Me.WizardpageControlProto.InfoTag = Nothing
        Me.WizardpageControlProto.InfoText = "Zusammenfassung"
        Me.WizardpageControlProto.Location = New System.Drawing.Point(0, 0)
        Me.WizardpageControlProto.Name = "WizardpageControlProto"
        Me.WizardpageControlProto.NextButtonTag = "5213"
        Me.WizardpageControlProto.NextButtonText = "&Fertigstellen"
        Me.WizardpageControlProto.NextJumpPage = 0
        Me.WizardpageControlProto.PageTypeValue = Belnotor.Applications.PMplus.Wizard.WizardpageControl.PageType.Report
        Me.WizardpageControlProto.ProgressBarCustomText = Nothing
        Me.WizardpageControlProto.ProgressBarHeight = 16
        Me.WizardpageControlProto.ProgressBarTextColor = System.Drawing.Color.Black
        Me.WizardpageControlProto.ProgressBarTextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WizardpageControlProto.ProgressBarTextPositionY = 3.0R
        Me.WizardpageControlProto.ProtocolBottom = 11
        Me.WizardpageControlProto.ProtocolLeft = 11
        Me.WizardpageControlProto.RepeatButtonTag = "4018"
        Me.WizardpageControlProto.RepeatButtonText = "Vorgang wiederholen"
        Me.WizardpageControlProto.SaveButtonTag = "401"
        Me.WizardpageControlProto.SaveButtonText = "Protokoll"
        Me.WizardpageControlProto.ShowHelpButton = True
        Me.WizardpageControlProto.ShowPicture = False
        Me.WizardpageControlProto.ShowProgressBar = False
        Me.WizardpageControlProto.ShowProgressBarText = True
        Me.WizardpageControlProto.ShowProtocol = True
        Me.WizardpageControlProto.ShowRepeatButton = False
        Me.WizardpageControlProto.ShowResultinfo = False
        Me.WizardpageControlProto.ShowSaveButton = False
        Me.WizardpageControlProto.Size = New System.Drawing.Size(539, 337)
        Me.WizardpageControlProto.TabIndex = 0
        Me.WizardpageControlProto.TitleTag = "5211"
        Me.WizardpageControlProto.TitleText = "Titel"
        Me.WizardpageControlProto.WizardpageImage = CType(resources.GetObject("WizardpageControlProto.WizardpageImage"), System.Drawing.Image)
        '
        'frmWizAddLayoutProtocol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 337)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.lblOk)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.lblCancel)
        Me.Controls.Add(Me.WizardpageControlProto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 350)
        Me.Name = "frmWizAddLayoutProtocol"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "5210"
        Me.Text = "frmWizAddLayoutProtocol"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WizardpageControlProto As Wizard.WizardpageControl
    Friend WithEvents lblCancel As Label
    Friend WithEvents lblOk As Label
    Friend WithEvents lblError As Label
    Friend WithEvents lblStart As Label
End Class
