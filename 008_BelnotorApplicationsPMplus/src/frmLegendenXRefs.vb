''' <summary>
''' Dialog that hands the lvXRefs list to the shared m_cfrmLegenden object for selecting and saving
''' entries. OK closes the form only when SaveLegXRefs returns False, and Cancel closes it without
''' saving.
''' </summary>
Public Class frmLegendenXRefs

    ''' <summary>
    ''' Must be assigned before any click, because every handler calls through it.
    ''' </summary>
    Public m_cfrmLegenden As CfrmLegenden

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If (Not m_cfrmLegenden.SaveLegXRefs) Then
            Me.Close()
        End If

    End Sub

    Private Sub cmdAbbruch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbbruch.Click

        Me.Close()

    End Sub

    Private Sub tsmSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSelectAll.Click

        m_cfrmLegenden.SelectLegObjectTypes(lvXRefs, True)

    End Sub

    Private Sub tsmSelectReverse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSelectReverse.Click

        ' The same call as select-all, with False as the flag instead of True.
        m_cfrmLegenden.SelectLegObjectTypes(lvXRefs, False)

    End Sub

End Class
