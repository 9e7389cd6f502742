Imports Belnotor.Applications.PMplus.Wizard

''' <summary>
''' Last page of the map wizard: a summary of the map sheets of the current layout, in the protocol
''' box of the page, as frmWizLayoutEndPage does for the layout wizard.
''' </summary>
Public Class frmWizMapsEndPageKS
    Inherits System.Windows.Forms.Form

    Friend WithEvents WizardControl As WizardpageControl
    Private m_mapWizard As CMapWizard

    Public Sub New()
        Name = "frmWizMapsEndPageKS"
        WizardControl = New WizardpageControl()
        WizardControl.Name = "WizardControl"
        WizardControl.Dock = DockStyle.Fill
        WizardControl.PageTypeValue = WizardpageControl.PageType.Finish
        WizardControl.TitleText = "Zusammenfassung"
        WizardControl.InfoText = "Die Kartenblätter sind angelegt."
        WizardControl.ShowProtocol = True
        ClientSize = New Size(559, 392)
        MinimumSize = New Size(575, 430)
        StartPosition = FormStartPosition.Manual
        Text = "Assistent - Zusammenfassung"
        Controls.Add(WizardControl)
    End Sub

    Public Function InitData(ByVal mapWizard As CMapWizard) As Boolean
        m_mapWizard = mapWizard
        Return False
    End Function

    Private Sub frmWizMapsEndPageKS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        basRessourcen.GetFormResStrings(Me, 1)
        GenerateProtocol()
    End Sub

    Private Sub frmWizMapsEndPageKS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        basRessourcen.SaveFormsettings(Me)
    End Sub

    ''' <summary>
    ''' Template layout and the number of map sheets of the area. Returns True on error.
    ''' </summary>
    Private Function GenerateProtocol() As Boolean
        Try
            Dim richText As New Common.Ritchtext
            richText.RichTextBoxControl = WizardControl.ProtocolRichTextBox
            richText.AddFormatedTextLine("Vorlage: " & basWizard.CadLayout.Bezeichnung, True, True)
            Dim count As Integer = 0
            If Not basWizard.CadLayout.MapPolygons Is Nothing Then count = basWizard.CadLayout.MapPolygons.Count
            richText.AddFormatedTextLine("Kartenblätter: " & count.ToString, True, False)
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

End Class
