''' <summary>
''' Start page of a wizard: loading applies resource strings and a close-question tag, and closing
''' saves any pending choice into a config setting, then saves form settings.
''' </summary>
Public Class frmWizStartpageKS

  Private Sub frmWizStartpage_Load(sender As Object, e As EventArgs) Handles Me.Load
    GetFormResStrings(Me, 1)
    Wizard.WizardBase.CloseQuestionTextTag = "1525"
  End Sub

  Private Sub frmWizStartpage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    If WizardControl.CheckValue <> String.Empty Then
      ' Wizard number 1 sets the start display; any other number sets the map start page.
      If WizardControl.WizardNr = 1 Then
        Config.Startanzeige = WizardControl.CheckValue
      Else
        Config.StartseiteMap = WizardControl.CheckValue
      End If
      WriteConfigUserData()
      ' Clearing the value stops a later close from saving it again.
      WizardControl.CheckValue = String.Empty
    End If
    SaveFormsettings(Me)
  End Sub

End Class
