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
        CreateMapLayouts()
    End Sub

    Private Sub frmWizMapsEndPageKS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        basRessourcen.SaveFormsettings(Me)
    End Sub

    ''' <summary>
    ''' One layout per map sheet: a copy of the template layout under the sheet's name, its viewport set on the
    ''' sheet's frame with the sheet's view name, overlap and number (CLayout.ProcessMapLayout); the temporary
    ''' frames in the model are removed afterwards. Returns True on error.
    ''' </summary>
    Private Function CreateMapLayouts() As Boolean
        Try
            Dim layout As CAD.CLayout = basWizard.CadLayout
            ' Per sheet: MapNr, MapName, Bezeichnung, ParentRef, ViewportRef.
            Dim maps As Dictionary(Of String, List(Of String)) = layout.GetTempMapsList
            If maps Is Nothing OrElse maps.Count = 0 Then Return False
            Dim template As String = layout.Bezeichnung
            For Each mapRef As String In maps.Keys
                Dim map As List(Of String) = maps(mapRef)
                If Not AcadObj.CopyLayout(template, map(1)) Then
                    layout.ProcessMapLayout(map(1), map(2), map(4), mapRef, layout.MapLapValues(0), layout.MapLapValues(1), map(0))
                End If
            Next
            layout.DeleteAllTempMaps()
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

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
