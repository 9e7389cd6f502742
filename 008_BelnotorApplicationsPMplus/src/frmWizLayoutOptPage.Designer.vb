<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizLayoutOptPage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizLayoutOptPage))
        Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.WizardpageControl()
        Me.optPlan = New System.Windows.Forms.RadioButton()
        Me.optOverview = New System.Windows.Forms.RadioButton()
        Me.optNone = New System.Windows.Forms.RadioButton()
        Me.optBorder = New System.Windows.Forms.RadioButton()
        Me.picBorder = New System.Windows.Forms.PictureBox()
        Me.picPlan = New System.Windows.Forms.PictureBox()
        Me.picOverview = New System.Windows.Forms.PictureBox()
        CType(Me.picBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOverview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.WizardControl.DescriptionTag = "4033"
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
        Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wizlayoutopt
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
        Me.WizardControl.TitleTag = "4032"
        Me.WizardControl.TitleText = "Titel"
        Me.WizardControl.WizardpageImage = CType(resources.GetObject("WizardControl.WizardpageImage"), System.Drawing.Image)
        '
        'optPlan
        '
        Me.optPlan.AutoSize = True
        Me.optPlan.Location = New System.Drawing.Point(238, 160)
        Me.optPlan.Name = "optPlan"
        Me.optPlan.Size = New System.Drawing.Size(120, 17)
        Me.optPlan.TabIndex = 1
        Me.optPlan.Text = "Planfenster erstellen"
        Me.optPlan.UseVisualStyleBackColor = True
        '
        'optOverview
        '
        Me.optOverview.AutoSize = True
        Me.optOverview.Location = New System.Drawing.Point(238, 200)
        Me.optOverview.Name = "optOverview"
        Me.optOverview.Size = New System.Drawing.Size(149, 17)
        Me.optOverview.TabIndex = 1
        Me.optOverview.Text = "Übersichtsfenster erstellen"
        Me.optOverview.UseVisualStyleBackColor = True
        '
        'optNone
        '
        Me.optNone.AutoSize = True
        Me.optNone.Location = New System.Drawing.Point(238, 240)
        Me.optNone.Name = "optNone"
        Me.optNone.Size = New System.Drawing.Size(127, 17)
        Me.optNone.TabIndex = 1
        Me.optNone.Text = "Keine Ansichtsfenster"
        Me.optNone.UseVisualStyleBackColor = True
        '
        'optBorder
        '
        Me.optBorder.AutoSize = True
        Me.optBorder.Checked = True
        Me.optBorder.Location = New System.Drawing.Point(238, 120)
        Me.optBorder.Name = "optBorder"
        Me.optBorder.Size = New System.Drawing.Size(109, 17)
        Me.optBorder.TabIndex = 1
        Me.optBorder.TabStop = True
        Me.optBorder.Text = "Blattrand erstellen"
        Me.optBorder.UseVisualStyleBackColor = True
        '
        'picBorder
        '
        Me.picBorder.Image = CType(resources.GetObject("picBorder.Image"), System.Drawing.Image)
        Me.picBorder.Location = New System.Drawing.Point(214, 120)
        Me.picBorder.Name = "picBorder"
        Me.picBorder.Size = New System.Drawing.Size(18, 18)
        Me.picBorder.TabIndex = 2
        Me.picBorder.TabStop = false
        Me.picBorder.Visible = false
        '
        'picPlan
        '
        Me.picPlan.Image = CType(resources.GetObject("picPlan.Image"), System.Drawing.Image)
        Me.picPlan.Location = New System.Drawing.Point(214, 160)
        Me.picPlan.Name = "picPlan"
        Me.picPlan.Size = New System.Drawing.Size(18, 18)
        Me.picPlan.TabIndex = 2
        Me.picPlan.TabStop = false
        Me.picPlan.Visible = false
        '
        'picOverview
        '
        Me.picOverview.Image = CType(resources.GetObject("picOverview.Image"), System.Drawing.Image)
        Me.picOverview.Location = New System.Drawing.Point(214, 200)
        Me.picOverview.Name = "picOverview"
        Me.picOverview.Size = New System.Drawing.Size(18, 18)
        Me.picOverview.TabIndex = 2
        Me.picOverview.TabStop = false
        Me.picOverview.Visible = false
        '
        'frmWizLayoutOptPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 392)
        Me.Controls.Add(Me.picOverview)
        Me.Controls.Add(Me.picPlan)
        Me.Controls.Add(Me.picBorder)
        Me.Controls.Add(Me.optNone)
        Me.Controls.Add(Me.optOverview)
        Me.Controls.Add(Me.optBorder)
        Me.Controls.Add(Me.optPlan)
        Me.Controls.Add(Me.WizardControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.MinimumSize = New System.Drawing.Size(575, 430)
        Me.Name = "frmWizLayoutOptPage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4071"
        Me.Text = "Assistent - Layout-Objekte erstellen"
        CType(Me.picBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPlan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOverview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents WizardControl As Wizard.WizardpageControl
    Friend WithEvents optPlan As System.Windows.Forms.RadioButton
    Friend WithEvents optOverview As System.Windows.Forms.RadioButton
    Friend WithEvents optNone As System.Windows.Forms.RadioButton
    Friend WithEvents optBorder As System.Windows.Forms.RadioButton
    Friend WithEvents picBorder As PictureBox
    Friend WithEvents picPlan As PictureBox
    Friend WithEvents picOverview As PictureBox
End Class
