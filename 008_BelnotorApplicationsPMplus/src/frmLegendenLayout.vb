' Every button click, combo box change and validation event is forwarded to the controller in
' m_cfrmLegLay, which does the real work on legend layouts. ReturnValue on that controller carries
' the dialog outcome and steers closing: FormClosing asks the controller to validate only when
' ReturnValue is not 1. Several handlers use m_cfrmLegLay without a Nothing check, so it must be
' assigned before the user can interact.
Imports System.ComponentModel

Public Class frmLegendenLayout
	Public m_cfrmLegLay As CfrmLegendenLayout

#Region "Legende Buttons"

	Private Sub cmdAddLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLayout.Click
		m_cfrmLegLay.AddLegLayout()
	End Sub

	Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		' With ReturnValue at 0, FormClosing still runs ValidateFormClosing, so this close can be
		' cancelled.
		m_cfrmLegLay.ReturnValue = 0
		Me.Close()
	End Sub

	Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
		m_cfrmLegLay.SaveLegLayout()
	End Sub

	Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
		' Setting 1 before saving lets the following Close skip ValidateFormClosing. If
		' SaveLegLayout returns True, ReturnValue goes back to 0 and the form stays open.
		m_cfrmLegLay.ReturnValue = 1
		If m_cfrmLegLay.SaveLegLayout() = True Then
			m_cfrmLegLay.ReturnValue = 0
			Exit Sub
		End If
		Me.Close()
	End Sub

	Private Sub cboLegLayout_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLegLayout.SelectedIndexChanged
		' The selection can change while the field is still Nothing; the refresh is skipped in
		' that case.
		If Not IsNothing(m_cfrmLegLay) Then
			m_cfrmLegLay.FillLegLayoutData()
			m_cfrmLegLay.EnabledControls()
		End If
	End Sub

	Private Sub cboCadLayout_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCadLayout.Validated
		m_cfrmLegLay.ValidateControl(cboCadLayout)
		m_cfrmLegLay.EnabledControls()
	End Sub

	Private Sub cmdDelLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelLayout.Click
		If Not IsNothing(m_cfrmLegLay) Then
			Dim Undo As Boolean = False
			m_cfrmLegLay.DeleteLegLayout(Undo)
		End If
	End Sub

	Private Sub cboTemplateFile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTemplateFile.SelectedIndexChanged
		m_cfrmLegLay.ValidateControl(cboTemplateFile)
		m_cfrmLegLay.EnabledControls()
	End Sub

	Private Sub cboPosition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPosition.SelectedIndexChanged
		m_cfrmLegLay.ValidateControl(cboPosition)
		m_cfrmLegLay.EnabledControls()
	End Sub

	Private Sub cboLegLayout_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboLegLayout.Validating
		If Not IsNothing(m_cfrmLegLay) Then
			' A True result cancels validation, which keeps focus in the combo box until the
			' designation passes.
			e.Cancel = m_cfrmLegLay.ValidateLayoutDesignation()
		End If
	End Sub

	Private Sub cboLegLayout_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLegLayout.Validated
	End Sub

	Private Sub cboCadLayout_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboCadLayout.Validating
		If Not IsNothing(m_cfrmLegLay) Then
			e.Cancel = m_cfrmLegLay.ValidateCadLayoutDesignation()
		End If
	End Sub

	Private Sub cboCadLayout_TextChanged(sender As Object, e As EventArgs) Handles cboCadLayout.TextChanged

	End Sub

	Private Sub frmLegendenLayout_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = False
		' OK has already saved, so only other closes are checked. Window settings are stored only
		' when the close goes ahead.
		If Not m_cfrmLegLay.ReturnValue = 1 Then
			Cancel = m_cfrmLegLay.ValidateFormClosing()
		End If
		If Not Cancel Then SaveFormsettings(Me)
		e.Cancel = Cancel
	End Sub

#End Region

	Private Sub cmdEditTemplate_Click(sender As Object, e As EventArgs) Handles cmdEditTemplate.Click
		If Not IsNothing(m_cfrmLegLay) Then
			m_cfrmLegLay.EditTemplateFile()
		End If
	End Sub
End Class
