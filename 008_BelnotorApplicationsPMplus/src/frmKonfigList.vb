''' <summary>
''' A configuration-list dialog whose buttons, context menu and list view forward almost every
''' action to the controller held in m_cfrmKonfig, which does the actual loading, creating,
''' renaming, deleting and importing. The form itself only keeps the delete and rename buttons in
''' step with the list selection, checks the current option on closing before saving its layout, and
''' exports the configuration by copying the default data file to a path the user picks.
''' </summary>
Friend Class frmKonfigList
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Must be assigned before the form raises any event, because every handler calls through it
	''' without a Nothing check.
	''' </summary>
	Public m_cfrmKonfig As CfrmKonfigList

	'**************************************************
	'*   cmdCancel_Click
	'**************************************************
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

		Call m_cfrmKonfig.CloseForm()

	End Sub


	Private Sub cmdHilfe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHilfe.Click

		Call m_cfrmKonfig.ShowHLP()

	End Sub

	Private Sub cmdImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImport.Click

		Call m_cfrmKonfig.ImportKonfig()
	End Sub

	Private Sub cmdLaden_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLaden.Click

		Call m_cfrmKonfig.SelectKonfig()

	End Sub

	Private Sub cmdLoeschen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoeschen.Click

		Call m_cfrmKonfig.KillKonfig()

	End Sub

	Private Sub cmdNeu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNeu.Click

		' The button passes True and an empty name to EditKonfig, while the context-menu entry for
		' a new configuration calls NeueKonfig instead.
		Call m_cfrmKonfig.EditKonfig(True, String.Empty)

	End Sub

	Private Sub cmdUmben_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUmben.Click

		Call m_cfrmKonfig.RenameKonfig(String.Empty)

	End Sub
	'**************************************************
	'*   Form_Load
	'**************************************************
	Private Sub frmKonfigList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		' Resource strings are applied to the form and separately to the context menu, since the
		' menu items are not covered by the form's own pass.
		Call GetFormResStrings(Me)

		Call GetMenuResStrings(Me.ctxMenuStripKonfig)

	End Sub

	Private Sub lstKonfigView_AfterLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles lstKonfigView.AfterLabelEdit

		Call m_cfrmKonfig.AfterRenameKonfig(eventArgs)

	End Sub

	Private Sub lstKonfigView_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstKonfigView.DoubleClick

		Call m_cfrmKonfig.SelectKonfigByCloseForm()

	End Sub

	Private Sub lstKonfigView_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

	End Sub

	''' <summary>
	''' The public menu handlers have no Handles clause, so they run only if attached to their menu
	''' items at runtime.
	''' </summary>
	Public Sub mnuUmben_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

		Call m_cfrmKonfig.RenameKonfig(String.Empty)

	End Sub

	Public Sub mnuLoeschen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

		Call m_cfrmKonfig.KillKonfig()

	End Sub

	Public Sub mnuNeu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

		Call m_cfrmKonfig.NeueKonfig()

	End Sub

	Private Sub ToolStripMenuItemActiv_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemActiv.Click
		m_cfrmKonfig.SelectKonfig()
	End Sub

	Private Sub ctxMenuStripKonfig_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ctxMenuStripKonfig.ItemClicked


	End Sub

	Private Sub lstKonfigView_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles lstKonfigView.ItemSelectionChanged
		' Delete and rename stay enabled only while at least one list item is selected.
		If Me.lstKonfigView.SelectedItems.Count > 0 Then
			cmdLoeschen.Enabled = True
			cmdUmben.Enabled = True

		Else
			cmdLoeschen.Enabled = False
			cmdUmben.Enabled = False
		End If
	End Sub

	Private Sub frmKonfigList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

		' Closing can be cancelled only when ValidateCurrentOptionId returns True and the dialog
		' then reports a cancel.
		If ValidateCurrentOptionId() Then
			e.Cancel = DialogInCorrectOptionId(True)

		End If

		If Not e.Cancel Then

			' Form settings are saved only when the close actually proceeds.
			SaveFormsettings(Me)

		End If

	End Sub

	Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click
		' Any runtime error in the export, such as a failed file copy, jumps to the single error
		' message below.
		On Error GoTo Exceptions

		Dim strDateiDB As String = String.Empty

		If System.IO.File.Exists(Config.DefDB) Then : strDateiDB = Config.DefDB : End If

		strDateiDB = m_dataApp.DefDataFile

		If strDateiDB <> String.Empty Then

			dlgSaveFile.Title = "Export Konfigurationsdatei"
			dlgSaveFile.Filter = "Konfigurationsdatei (*.xml)|*.xml"

			If dlgSaveFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
				' An OK result with an empty file name ends the export without copying.
				If dlgSaveFile.FileName = String.Empty Then : Exit Sub : End If

				FileCopy(strDateiDB, dlgSaveFile.FileName)
			End If
		Else
			MsgBox("Fehler Export Konfiguration!", vbCritical, AppTitle)
		End If
		Exit Sub

Exceptions:

		MsgBox("Fehler Export Konfiguration!", vbCritical, AppTitle)

	End Sub

End Class
