' Delegates all of the library form's behaviour to the controller object held in m_cfrmBibliothek,
' leaving the form itself as a thin view. Selecting a tree node loads that node's values into the
' editors, and each validated text box is passed back for saving. Buttons and context-menu items
' route to the same controller calls. On close, FormClosing saves the form settings first, and
' FormClosed then calls CancelData.
Imports System.ComponentModel

Public Class frmBibliothek

	''' <summary>
	''' Assigned from outside. Nearly every handler dereferences it without a check, so it has to be
	''' set before the form starts raising events.
	''' </summary>
	Public m_cfrmBibliothek As CfrmBibliothek

	Private Sub frmBibliothek_Load(sender As Object, e As EventArgs) Handles MyBase.Load

	End Sub

	Private Sub frmBibliothek_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

		SaveFormsettings(Me)

	End Sub

	''' <summary>
	''' Fires for both mouse and keyboard selection and hands over the newly selected node, not the
	''' previous one.
	''' </summary>
	Private Sub trvBlocks_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvBlocks.AfterSelect

		m_cfrmBibliothek.SetNodeValues(e.Node)

	End Sub

	''' <summary>
	''' Only the X scale box runs SetUniScale before its value is saved. Y and Z are saved directly,
	''' so X is the box that drives uniform scaling.
	''' </summary>
	Private Sub txtScaleX_Validated(sender As Object, e As EventArgs) Handles txtScaleX.Validated

		m_cfrmBibliothek.SetUniScale()
		m_cfrmBibliothek.SaveTextBoxData(txtScaleX)

	End Sub

	Private Sub txtScaleY_Validated(sender As Object, e As EventArgs) Handles txtScaleY.Validated

		m_cfrmBibliothek.SaveTextBoxData(txtScaleY)

	End Sub

	Private Sub txtScaleZ_Validated(sender As Object, e As EventArgs) Handles txtScaleZ.Validated

		m_cfrmBibliothek.SaveTextBoxData(txtScaleZ)

	End Sub

	''' <summary>
	''' Toggling the checkbox reapplies the uniform-scale rule at once, without waiting for a text
	''' box to validate.
	''' </summary>
	Private Sub chkScale_CheckStateChanged(sender As Object, e As EventArgs) Handles chkScale.CheckStateChanged

		m_cfrmBibliothek.SetUniScale()

	End Sub

	Private Sub cboType_Validating(sender As Object, e As CancelEventArgs) Handles cboType.Validating

	End Sub

	Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

		m_cfrmBibliothek.DeleteBlockNode()

	End Sub

	Private Sub cmdRename_Click(sender As Object, e As EventArgs) Handles cmdRename.Click

		m_cfrmBibliothek.StartRenameBlock()

	End Sub

	Private Sub cmdFolder_Click(sender As Object, e As EventArgs) Handles cmdFolder.Click

		m_cfrmBibliothek.OpenFolder()

	End Sub

	Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click

		m_cfrmBibliothek.OpenFile()

	End Sub

	Private Sub trvBlocks_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles trvBlocks.Validating

	End Sub

	Private Sub trvBlocks_BeforeLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles trvBlocks.BeforeLabelEdit

	End Sub

	''' <summary>
	''' The label and cancel flag go straight to the controller for name checking. WinForms supplies
	''' a Nothing label when the user leaves the edit unchanged or presses Escape.
	''' </summary>
	Private Sub trvBlocks_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles trvBlocks.AfterLabelEdit

		m_cfrmBibliothek.ValidatingBezeichnung(e.CancelEdit, e.Label)

	End Sub

	Private Sub cmdPreview_Click(sender As Object, e As EventArgs) Handles cmdPreview.Click

		m_cfrmBibliothek.CreateWmfFile()

	End Sub

	Private Sub cmdSelect_Click(sender As Object, e As EventArgs) Handles cmdSelect.Click

		m_cfrmBibliothek.SelectFile()

	End Sub

	Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click

		m_cfrmBibliothek.AddBlockNodes()

	End Sub

	Private Sub txtFind_TextChanged(sender As Object, e As EventArgs) Handles txtFind.TextChanged

	End Sub

	''' <summary>
	''' The search runs only on this click, because the TextChanged handler is empty. The raw text
	''' is passed unchanged.
	''' </summary>
	Private Sub cmdFind_Click(sender As Object, e As EventArgs) Handles cmdFind.Click

		m_cfrmBibliothek.FindNode(txtFind.Text)

	End Sub

	''' <summary>
	''' OK and Abbruch share CloseForm and differ only in the True/False flag.
	''' </summary>
	Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click

		m_cfrmBibliothek.CloseForm(True)

	End Sub

	Private Sub cmdSpeichern_Click(sender As Object, e As EventArgs) Handles cmdSpeichern.Click

		m_cfrmBibliothek.SaveData()

	End Sub

	Private Sub cmdAbbruch_Click(sender As Object, e As EventArgs) Handles cmdAbbruch.Click

		m_cfrmBibliothek.CloseForm(False)

	End Sub

	''' <summary>
	''' WinForms raises FormClosed after a FormClosing that was not cancelled. CancelData therefore
	''' runs on every completed close, including the OK path.
	''' </summary>
	Private Sub frmBibliothek_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

		m_cfrmBibliothek.CancelData()

	End Sub

	Private Sub txtInsertX_Validated(sender As Object, e As EventArgs) Handles txtInsertX.Validated

		m_cfrmBibliothek.SaveTextBoxData(txtInsertX)

	End Sub

	Private Sub txtInsertY_Validated(sender As Object, e As EventArgs) Handles txtInsertY.Validated

		m_cfrmBibliothek.SaveTextBoxData(txtInsertY)

	End Sub

	Private Sub txtInsertZ_Validated(sender As Object, e As EventArgs) Handles txtInsertZ.Validated

		m_cfrmBibliothek.SaveTextBoxData(txtInsertZ)

	End Sub

	Private Sub txtRotation_Validated(sender As Object, e As EventArgs) Handles txtRotation.Validated

		m_cfrmBibliothek.SaveTextBoxData(txtRotation)

	End Sub

	Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click

		ShowHelp(Common.frmPdfViewer.DocItem.library)

	End Sub

	''' <summary>
	''' Calls the same OpenFile as cmdOpen.
	''' </summary>
	Private Sub cmdDatabase_Click(sender As Object, e As EventArgs) Handles cmdDatabase.Click

		m_cfrmBibliothek.OpenFile()

	End Sub

	''' <summary>
	''' The menu items reuse the button actions so that both routes behave the same.
	''' </summary>
	Private Sub mnuAdd_Click(sender As Object, e As EventArgs) Handles mnuAdd.Click

		m_cfrmBibliothek.AddBlockNodes()

	End Sub

	Private Sub mnuRename_Click(sender As Object, e As EventArgs) Handles mnuRename.Click

		m_cfrmBibliothek.StartRenameBlock()

	End Sub

	Private Sub mnuDelete_Click(sender As Object, e As EventArgs) Handles mnuDelete.Click

		m_cfrmBibliothek.DeleteBlockNode()

	End Sub

	''' <summary>
	''' Copies each button's Enabled state every time the menu opens, so the menu never offers an
	''' action that its button currently blocks.
	''' </summary>
	Private Sub ctxBibliothek_Opening(sender As Object, e As CancelEventArgs) Handles ctxBibliothek.Opening

		mnuAdd.Enabled = cmdAdd.Enabled
		mnuRename.Enabled = cmdRename.Enabled
		mnuDelete.Enabled = cmdDelete.Enabled

	End Sub

End Class
