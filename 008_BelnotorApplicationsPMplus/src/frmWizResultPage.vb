''' <summary>
''' On load the form calls GetFormResStrings with itself and 1, and on closing it hands itself to
''' SaveFormsettings. Its Shown handler is empty, so showing adds nothing.
''' </summary>
Public Class frmWizResultPage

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

End Class
