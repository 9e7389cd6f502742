#Region "Imports"

#End Region
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizStartpage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizStartpage))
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
        Me.WizardControl.FormReturnValue = CType(0, Short)
        Me.WizardControl.HeadingTag = "4901"
        Me.WizardControl.HeadingText = "Willkommen ..."
        Me.WizardControl.HelpButtonTag = "4000"
        Me.WizardControl.HelpButtonText = "&Hilfe"
        Me.WizardControl.HelpDocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem.wizstartpage
        Me.WizardControl.HelpKey = 0
        Me.WizardControl.InfoTag = "4902"
        Me.WizardControl.InfoText = "Allgemeine Informationen"
        Me.WizardControl.Location = New System.Drawing.Point(0, 0)
        Me.WizardControl.Name = "WizardControl"
        Me.WizardControl.NextButtonTag = "4002"
        Me.WizardControl.NextButtonText = "&Weiter >"
        Me.WizardControl.NextJumpPage = 0
        Me.WizardControl.OrderTag = Nothing
        Me.WizardControl.OrderText = "Nächste Seite mit weiter ..."
        Me.WizardControl.PageTypeValue = Belnotor.Applications.PMplus.Wizard.StartpageControl.PageType.Summary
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
        'frmWizStartpage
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
        Me.Name = "frmWizStartpage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "4900"
        Me.Text = "Assistent - Startseite"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents WizardControl As Belnotor.Applications.PMplus.Wizard.StartpageControl
End Class
