''' <summary>
''' On closing, a non-empty WizardControl.CheckValue goes to Config.Startanzeige if WizardNr is 1,
''' else to Config.Startseite. WriteConfigUserData then runs and CheckValue is cleared.
''' SaveFormsettings runs either way, after any such write.
''' </summary>
Public Class frmWizStartpage

    Private Sub frmWizStartpage_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        GetFormResStrings(Me, 1)
    End Sub

    Private Sub frmWizStartpage_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If WizardControl.CheckValue <> String.Empty Then
            If WizardControl.WizardNr = 1 Then
                Config.Startanzeige = WizardControl.CheckValue
            Else
                Config.Startseite = WizardControl.CheckValue
            End If
            WriteConfigUserData()
            WizardControl.CheckValue = String.Empty
        End If

        SaveFormsettings(Me)
    End Sub

End Class
