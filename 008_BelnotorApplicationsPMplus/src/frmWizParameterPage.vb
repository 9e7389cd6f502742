''' <summary>
''' When the form loads it calls GetFormResStrings with itself and 1, and as it closes it hands
''' itself to SaveFormsettings. Its Shown handler is empty, so showing the form adds no further
''' step.
''' </summary>
Public Class frmWizParameterPage

    Private Sub frmWizParameterPage_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        GetFormResStrings(Me, 1)
    End Sub
    Private Sub frmWizParameterPage_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveFormsettings(Me)
    End Sub

    Private Sub txtFData_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub frmWizParameterPage_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub


    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        WizardControl.SetNavigatorItemPicture("lvNavigatorListView", 2)
    End Sub
End Class
