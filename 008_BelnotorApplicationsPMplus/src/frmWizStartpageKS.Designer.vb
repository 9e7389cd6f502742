<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizStartpageKS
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizStartpageKS))
    Me.WizardControl = New Belnotor.Applications.PMplus.Wizard.StartpageControl()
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
    Me.WizardControl.CheckValue = ""
    Me.WizardControl.Dock = System.Windows.Forms.DockStyle.Fill
    Me.WizardControl.EnabledBackButton = False
    Me.WizardControl.EnabledNextButton = True
    Me.WizardControl.FinishButtonTag = ""
    Me.WizardControl.FormCaption = "Startseite"
    Me.WizardControl.FormReturnValue = 0
    Me.WizardControl.HeadingTag = "4302"
    Me.WizardControl.HeadingText = "Willkommen ..."
    Me.WizardControl.HelpButtonTag = "4000"
    Me.WizardControl.HelpButtonText = "&Hilfe"
    Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wizstartpageks
    Me.WizardControl.HelpKey = 0
    Me.WizardControl.InfoTag = "4303"
    Me.WizardControl.InfoText = "Allgemeine Informationen"
    Me.WizardControl.Location = New System.Drawing.Point(0, 0)
    Me.WizardControl.Name = "WizardControl"
    Me.WizardControl.NextButtonTag = "4002"
    Me.WizardControl.NextButtonText = "&Weiter >"
    Me.WizardControl.NextJumpPage = 0
    Me.WizardControl.OrderTag = Nothing
    Me.WizardControl.OrderText = "Nächste Seite mit weiter ..."
    Me.WizardControl.PageTypeValue = Belnotor.Applications.PMplus.Wizard.StartpageControl.PageType.Start
    Me.WizardControl.RepeatTag = ""
    Me.WizardControl.ShowHelpButton = True
    Me.WizardControl.ShowOrderLabel = False
    Me.WizardControl.ShowStartpageCheckBoxTag = "4007"
    Me.WizardControl.Size = New System.Drawing.Size(569, 402)
    Me.WizardControl.StartOption = False
    Me.WizardControl.StartpageImage = CType(resources.GetObject("WizardControl.StartpageImage"), System.Drawing.Image)
    Me.WizardControl.TabIndex = 0
    Me.WizardControl.Tag = "4021"
    '
    'frmWizStartpageKS
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(569, 402)
    Me.Controls.Add(Me.WizardControl)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.MinimumSize = New System.Drawing.Size(575, 430)
    Me.Name = "frmWizStartpageKS"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Tag = "4301"
    Me.Text = "Assistent - Startseite"
    Me.ResumeLayout(False)

  End Sub

  Public WithEvents WizardControl As Belnotor.Applications.PMplus.Wizard.StartpageControl
End Class
