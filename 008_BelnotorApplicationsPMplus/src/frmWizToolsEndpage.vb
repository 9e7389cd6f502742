Imports Belnotor.Applications.PMplus.Wizard

''' <summary>
''' Last page of the layout tools wizard: a summary of the current layout after the tools ran,
''' in the protocol box of the page, as frmWizLayoutEndPage does for the layout wizard.
''' </summary>
Public Class frmWizToolsEndpage
    Inherits System.Windows.Forms.Form

    Friend WithEvents WizardControl As WizardpageControl

    Public Sub New()
        Name = "frmWizToolsEndpage"
        WizardControl = New WizardpageControl()
        WizardControl.Name = "WizardControl"
        WizardControl.Dock = DockStyle.Fill
        WizardControl.PageTypeValue = WizardpageControl.PageType.Finish
        WizardControl.TitleText = "Zusammenfassung"
        WizardControl.InfoText = "Die Layout-Werkzeuge sind abgeschlossen."
        WizardControl.ShowProtocol = True
        ClientSize = New Size(559, 392)
        MinimumSize = New Size(575, 430)
        StartPosition = FormStartPosition.Manual
        Text = "Assistent - Zusammenfassung"
        Controls.Add(WizardControl)
    End Sub

    ''' <summary>
    ''' Nothing to load before the page is shown; the summary is written when it opens.
    ''' </summary>
    Public Function InitData() As Boolean
        Return False
    End Function

    Private Sub frmWizToolsEndpage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        basRessourcen.GetFormResStrings(Me, 1)
        GenerateProtocol()
    End Sub

    Private Sub frmWizToolsEndpage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        basRessourcen.SaveFormsettings(Me)
    End Sub

    ''' <summary>
    ''' Layout name, plotter, paper format and title block of the current layout. Returns True on error.
    ''' </summary>
    Private Function GenerateProtocol() As Boolean
        Try
            Dim richText As New Common.Ritchtext
            richText.RichTextBoxControl = WizardControl.ProtocolRichTextBox
            richText.AddFormatedTextLine("Layout: " & basWizard.CadLayout.Bezeichnung, True, True)
            richText.AddFormatedTextLine("Plotter: " & basWizard.CadLayout.Plotter, True, False)
            richText.AddFormatedTextLine("Format: " & basWizard.CadLayout.Format, True, False)
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

End Class
