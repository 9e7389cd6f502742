''' <summary>
''' Dialog form in which the OK and cancel buttons both close it, the Delete key clears the source
''' context choice, and the form settings are saved on every close.
''' </summary>
Public Class frmLegendenContextCopy

	Public m_cfrmLegenden As CfrmLegenden


	''' <summary>
	''' Both buttons close through Me.Close, so this save runs on OK and on cancel alike.
	''' </summary>
	Private Sub frmLegendenContextCopy_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		'Speichert die Koordinaten 
		basRessourcen.SaveFormsettings(Me)

	End Sub

	'Weitere Ereignisse können hier mit dem Handles Schlüsselwort zugewiesen werden.
	Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub

	Private Sub cmdAbbruch_Click(sender As Object, e As EventArgs) Handles cmdAbbruch.Click
		Me.Close()
	End Sub

	Private Sub txtContext_TextChanged(sender As Object, e As EventArgs) Handles txtContext.TextChanged


	End Sub

	Private Sub cboSourceContext_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSourceContext.SelectedIndexChanged

	End Sub

	Private Sub cboSourceContext_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSourceContext.KeyDown
		If e.KeyCode = Keys.Delete Then
			' Index -1 leaves the combo box with no selection and raises SelectedIndexChanged,
			' whose handler does nothing.
			cboSourceContext.SelectedIndex = -1
		End If
	End Sub
End Class
