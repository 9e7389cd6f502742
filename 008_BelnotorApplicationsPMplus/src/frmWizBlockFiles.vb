''' <summary>
''' Wizard form that reads its localized resource strings on load and saves its form settings when
''' it closes. If the wizard page control closed on the Weiter button, it has the library form add
''' new block drawings, reporting progress on the page control's progress bar. CfrmBibliothek must
''' be set before the form closes.
''' </summary>
Public Class frmWizBlockFiles

    Public CfrmBibliothek As CfrmBibliothek

    Private Sub frmWizBlockFiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Ressourcen einlesen
        basRessourcen.GetFormResStrings(Me)
    End Sub

    Private Sub frmWizBlockFiles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        basRessourcen.SaveFormsettings(Me)
        If WizardpageControl.ButtonValue = PageButtons.Weiter Then
            Me.CfrmBibliothek.AddNewBlockDrawings(Me.WizardpageControl.ProtocolProgressBar)
        End If
    End Sub

    Private Sub WizardpageControl_Load(sender As Object, e As System.EventArgs) Handles WizardpageControl.Load

    End Sub

End Class
