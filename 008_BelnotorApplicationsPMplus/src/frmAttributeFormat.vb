''' <summary>
''' Form whose txtPrompt and txtAttrib text boxes each route TextChanged through Handles to an empty
''' handler.
''' </summary>
Public Class frmAttributeFormat

    Private Sub txtPrompt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrompt.TextChanged

    End Sub

    Private Sub txtAttrib_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAttrib.TextChanged

    End Sub

End Class
