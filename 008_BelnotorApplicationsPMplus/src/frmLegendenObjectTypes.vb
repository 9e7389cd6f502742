''' <summary>
''' Dialog for choosing legend object types; saving, bulk checking and button enabling are all
''' delegated to the shared m_cfrmLegenden object. That object must be assigned before any event
''' fires. Check changes in the list and combo changes both ask it to refresh the button states.
''' </summary>
Public Class frmLegendenObjectTypes

    ''' <summary>
    ''' Set by the caller before the form is shown, since every handler dereferences it.
    ''' </summary>
    Public m_cfrmLegenden As CfrmLegenden

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' The form closes only when the save returns False; on True the dialog stays open.
        If m_cfrmLegenden.SaveLegObjTypes = False Then
            Me.Close()
        End If


    End Sub

    Private Sub cmdAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbruch.Click

        Me.Close()

    End Sub

    Private Sub lvObjectTypes_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs)
        m_cfrmLegenden.EnabledButtonsOTypes()
    End Sub

    ''' <summary>
    ''' Runs on every close path, whether from OK, Cancel or the window itself.
    ''' </summary>
    Private Sub frmLegendenObjectTypes_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Save the form settings
        SaveFormsettings(Me)

    End Sub

    Private Sub tsmSelectAll_Click(sender As System.Object, e As EventArgs) Handles tsmSelectAll.Click

        'mark all as on
        m_cfrmLegenden.SelectLegObjectTypes(lvObjectTypes, True)

    End Sub

    ''' <summary>
    ''' Passing False inverts each item's check mark instead of checking all.
    ''' </summary>
    Private Sub tsmSelectReverse_Click(sender As System.Object, e As EventArgs) Handles tsmSelectReverse.Click

        'switch all markers
        m_cfrmLegenden.SelectLegObjectTypes(lvObjectTypes, False)

    End Sub

    Private Sub cboObjectTypes_SelectedIndexChanged(sender As System.Object, e As EventArgs) Handles cboObjectTypes.SelectedIndexChanged

        ' Only the first combo entry allows choosing individual types; any other entry locks the
        ' list.
        If cboObjectTypes.SelectedIndex = 0 Then

            lvObjectTypes.Enabled = True

        Else

            lvObjectTypes.Enabled = False

        End If

        ' Called after the list's enabled state changes, so the buttons reflect the new state.
        m_cfrmLegenden.EnabledButtonsOTypes()

    End Sub

    Private Sub lvObjectTypes_ItemChecked_1(sender As Object, e As ItemCheckedEventArgs) Handles lvObjectTypes.ItemChecked

        m_cfrmLegenden.EnabledButtonsOTypes()

    End Sub

End Class
