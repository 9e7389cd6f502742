''' <summary>
''' Wizard start page that loads its texts from resource group 1 and sets close-question tag "1525".
''' On closing, a non-empty CheckValue is saved to Config.Startanzeige for wizard 1, or to
''' StartseiteMap otherwise. The user config is then written and CheckValue cleared, and form
''' settings are saved on every close.
''' </summary>
Public Class frmWizToolsStartpage

    Private Sub frmWizStartpage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetFormResStrings(Me, 1)
        Wizard.WizardBase.CloseQuestionTextTag = "1525"
    End Sub

    Private Sub frmWizStartpage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Me.WizardControl.CheckValue <> String.Empty Then
            ' NOTE: Save form Configdata
            If Me.WizardControl.WizardNr = 1 Then
                Config.Startanzeige = Me.WizardControl.CheckValue
            Else
                Config.StartseiteMap = Me.WizardControl.CheckValue
            End If
            WriteConfigUserData()
            Me.WizardControl.CheckValue = String.Empty
        End If
        'NOTE: Save form settings
        SaveFormsettings(Me)

    End Sub
End Class
