
''' <summary>
''' Dialog form for the legend position that passes its result and option changes on to
''' m_cfrmLegPos, so that object must be set before the form is shown.
''' </summary>
Public Class frmLegendenPosition
    Public m_cfrmLegPos As CfrmLegendenPosition

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInsert.Click
        m_cfrmLegPos.ReturnValue = 1 'Dialog wurde nicht abgebrochen
        Me.Close()
    End Sub

    Private Sub frmLegendenPosition_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether by OK or cancel, so the form settings are saved either way.
        Call basRessourcen.SaveFormsettings(Me)
    End Sub

    Private Sub cboDisplayType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDisplayType.SelectedIndexChanged
        Call m_cfrmLegPos.ShowSubOptions()
    End Sub

    Private Sub cmdAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbruch.Click
        ' Closes without setting ReturnValue, so the caller sees the value it held before.
        Me.Close()
    End Sub
  
    Private Sub frmLegendenPosition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetFormResStrings(Me)

    End Sub

    Private Sub chkMText_CheckedChanged(sender As Object, e As EventArgs) Handles chkMText.CheckedChanged
        ' The width label and field stay visible only while chkMText is checked.
        Me.lblWidth.Visible = Me.chkMText.Checked
        Me.txtWidth.Visible = Me.chkMText.Checked
    End Sub


End Class
