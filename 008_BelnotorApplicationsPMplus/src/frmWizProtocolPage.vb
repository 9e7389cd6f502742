''' <summary>
''' Calls GetFormResStrings(Me, 1) when the form loads and SaveFormsettings(Me) as it closes, the
''' same pairing as the other page forms. Its Shown and WizardControl.Load handlers are empty and
''' add no behaviour.
''' </summary>
Public Class frmWizProtocolPage

    Private Sub frmWizFDialogPage_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        GetFormResStrings(Me, 1)
    End Sub
    Private Sub frmWizFDialogPage_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveFormsettings(Me)
    End Sub

    Private Sub txtFData_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub frmWizFDialogPage_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub


    Private Sub WizardControl_Load(sender As Object, e As System.EventArgs) Handles WizardControl.Load

    End Sub
End Class
