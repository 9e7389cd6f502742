' Shows the temporary maps held by basWizard.CadLayout in a grid and lets the user zoom to, rename
' or delete them as one page of the map wizard. On Load the page looks up its navigator control,
' fills a three-column string table (map reference, layout, viewport) and binds it to dgvMaps,
' then sets the button states. Grid events send renames and deletions back to CadLayout, and zoom
' requests go to AcadObj. The m_editMode flag decides whether CellValidating forwards a rename.
' m_mapWizard must be set through InitData or MapWizard before Load, because Load and every
' message box use it.
Imports Belnotor.Applications.Controls

Public Class frmWizManageMapsPageKS


#Region "Properties"

	''' <summary>MapWizard</summary>
	''' <returns>m_mapWizard</returns>
	Public Property MapWizard As CMapWizard
		Set(value As CMapWizard)
			m_mapWizard = value
		End Set
		Get
			Return m_mapWizard
		End Get
	End Property
	''' <summary>
	''' InitData overwrites this field only with a non-null argument.
	''' </summary>
	Dim m_mapWizard As CMapWizard

#End Region


#Region "Methods"

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Ini. der Daten
	''' </summary>
	''' -----------------------------------------------------------------------------
	Public Function InitData(ByVal mapWizard As CMapWizard) As Boolean
		' False means success. Only the Catch sets True, after showing the message, so a Nothing
		' argument still returns False and keeps the previous wizard.
		Dim result As Boolean = False
		Try
			If Not mapWizard Is Nothing Then
				m_mapWizard = mapWizard
			End If
		Catch ex As Exception
			MsgBox(ex.Message)
			result = True
		End Try
		Return result
	End Function


	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Erzeugt die Tabelle zur Anzeige der Draft-Arbeitsbereichfenster
	''' </summary>
	''' <param name="dtName">Name der Tabelle</param>
	''' <returns>Anzeigetabelle</returns>
	''' -----------------------------------------------------------------------------
	Private Function GenerateMapsDataTable(ByVal dtName As String) As DataTable
		' FillMapsDataTable writes to these column names, and CellValidating compares against
		' "maplayout". Other code reads column 0 by index as the map reference.
		Dim result As New DataTable(dtName)
		Dim colTemp As New DataColumn("mapref")
		colTemp.DataType = System.Type.GetType("System.String")
		result.Columns.Add(colTemp)
		colTemp = New DataColumn("maplayout")
		colTemp.DataType = System.Type.GetType("System.String")
		result.Columns.Add(colTemp)
		colTemp = New DataColumn("mapviewport")
		colTemp.DataType = System.Type.GetType("System.String")
		result.Columns.Add(colTemp)
		Return result
	End Function


	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Füllt die Anzeigetabelle mit Daten
	''' </summary>
	''' <param name="dtName">Bezeichnung der Tabelle</param>
	''' <returns>Anzeigetabelle</returns>
	''' <remarks>3.1.0</remarks>
	''' -----------------------------------------------------------------------------
	Private Function FillMapsDataTable(ByVal dtName As String) As Boolean
		Dim result As Boolean
		Try
			Dim dtVisualizationTempDraft As DataTable = GenerateMapsDataTable(dtName)
			If dtVisualizationTempDraft IsNot Nothing Then

				' Each key is a map reference, and its list must hold at least three items: index
				' 1 is the layout, index 2 the viewport, and index 0 is not read here. A shorter
				' list throws, and the Catch then skips binding the grid.
				Dim tmpMapsDic As Dictionary(Of String, List(Of String)) = basWizard.CadLayout.GetTempMapsList
				If tmpMapsDic IsNot Nothing Then
					' Navigator items are re-enabled only when a dictionary came back; Load has
					' already called the one-argument overload.
					m_mapWizard.EnabledNavItems(m_navctl, True)

					For Each strmapref As String In tmpMapsDic.Keys

						Dim strhandleTemp As List(Of String) = tmpMapsDic(strmapref)
						Dim rowTemp As DataRow = dtVisualizationTempDraft.NewRow
						rowTemp.Item("mapref") = strmapref
						rowTemp.Item("maplayout") = strhandleTemp.Item(1)
						rowTemp.Item("mapviewport") = strhandleTemp.Item(2)
						dtVisualizationTempDraft.Rows.Add(rowTemp)
					Next
				End If
			End If

			' Runs even when the dictionary was Nothing, which binds an empty table that still has
			' its three columns.
			dgvMaps.DataSourceVisualization(dtVisualizationTempDraft)
		Catch ex As Exception
			' True signals failure. Load ignores the result.
			result = True
		End Try
		Return result
	End Function

#End Region


#Region "Controlevents"

	''' <summary>m_navctl</summary>
	''' <remarks>3.1.0</remarks>
	Dim m_navctl As Controls.ExtendedNavigatorControl
	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Load
	''' </summary>
	''' <remarks>3.1.0</remarks>
	''' -----------------------------------------------------------------------------
	Private Sub frmWizManageMapsPageKS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Call GetFormResStrings(Me, 1)

		' The navigator is looked up once and cached for later loads.
		If m_navctl Is Nothing Then
			m_navctl = Wizard.WizardBase.GetNavigatorControlByForm(Me)
		End If

		m_mapWizard.EnabledNavItems(m_navctl)

		Wizard.WizardBase.CloseQuestionTextTag = "1526"

		' Clearing the flag while binding makes any CellValidating raised during the fill skip
		' RenameTempMaps. It is set again afterwards so that user edits are forwarded.
		m_editMode = False
		Call FillMapsDataTable("TempMaps")
		m_editMode = True

		dgvMaps.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2

		EnabledControls()
	End Sub

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Form wird geschlossen.
	''' </summary>
	''' <remarks>3.1.0</remarks>
	''' -----------------------------------------------------------------------------
	Private Sub frmWizManageMapsPageKS_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' Runs on every close, including the Close triggered by cmdDeleteAll_Click.
		Call SaveFormsettings(Me)
	End Sub

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Rückfrage beim löschen einer Karte.
	''' </summary>
	''' <remarks>3.1.0</remarks>
	''' -----------------------------------------------------------------------------
	Private Function DeleteMapQuestion() As Boolean
		' True means keep the row, either because the user answered No or because an error
		' occurred. False means the map was deleted from CadLayout, or the reference was empty.
		' UserDeletingRow uses the result directly as e.Cancel.
		Dim result As Boolean = False
		Try
			Dim oMsgBox As New ExtendedMessageBox(m_mapWizard.Res.StrResManager)
			If oMsgBox.MsgBox(ExtendedMessageBox.MessageType.Question, 4591) = DialogResult.No Then
				result = True
			Else
				' Takes the map reference from column 0 of the current row.
				Dim strSelectMap As String = dgvMaps.Item(0, dgvMaps.CurrentRow.Index).Value.ToString
				If strSelectMap <> String.Empty Then
					basWizard.CadLayout.DeleteTempMaps(strSelectMap)
				End If
			End If

			EnabledControls()
		Catch ex As Exception
			result = True
		End Try
		Return result
	End Function


	''' <summary>
	''' 	Karte anzeigen
	''' </summary>
	''' <remarks>3.1.0</remarks>
	Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoom.Click
		Try
			' The zoom target is the map reference in column 0 of the current row, and it is
			' skipped when empty.
			If dgvMaps.SelectedRows IsNot Nothing Then
				Dim strSelectMap As String = dgvMaps.Item(0, dgvMaps.CurrentRow.Index).Value.ToString
				If strSelectMap <> String.Empty Then
					AcadObj.ZoomObjectExtents(strSelectMap, True)
				End If
			End If
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>EnabledControls</summary>
	''' <remarks>3.1.0</remarks>
	Private Function EnabledControls() As Boolean
		' Zoom and delete-all need a current row, while Next needs only at least one row. Example:
		' two rows with no current row gives Zoom and DeleteAll off and Next on; zero rows turns
		' all three off.
		If dgvMaps.RowCount > 0 Then
			If dgvMaps.CurrentRow Is Nothing Then
				cmdZoom.Enabled = False
				cmdDeleteAll.Enabled = False
			Else
				cmdZoom.Enabled = True
				cmdDeleteAll.Enabled = True
			End If
			WizardControl.EnabledNextButton = True
		Else
			cmdZoom.Enabled = False
			cmdDeleteAll.Enabled = False
			WizardControl.EnabledNextButton = False
		End If
	End Function

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Eine Karte ist selektiert.
	''' </summary>
	''' <remarks>3.1.0</remarks>
	''' -----------------------------------------------------------------------------
	Private Sub dgvMaps_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMaps.CellEnter
		' Recomputes the button states whenever the focused cell changes.
		EnabledControls()
	End Sub

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Eine Karte ist selektiert.
	''' </summary>
	''' <remarks>3.1.0</remarks>
	''' -----------------------------------------------------------------------------
	Private Sub dgvMaps_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvMaps.RowEnter
		' Recomputes the button states whenever the focused row changes.
		EnabledControls()
	End Sub

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Karte löschen 
	''' </summary>
	''' <remarks>3.1.0</remarks>
	''' -----------------------------------------------------------------------------
	Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Try
			' A False result means CadLayout already deleted the map, so the first selected row is
			' removed from the grid as well.
			If Not DeleteMapQuestion() Then
				If dgvMaps.SelectedRows IsNot Nothing Then
					dgvMaps.Rows.Remove(dgvMaps.SelectedRows(0))
				End If
			End If
		Catch ex As Exception
		End Try
		EnabledControls()
	End Sub

	''' <summary>
	''' Gates CellValidating. It is set by CellBeginEdit and after Load's fill, and cleared during
	''' the fill and after a row delete.
	''' </summary>
	Private m_editMode As Boolean = False
	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Ereignis: Löschen einer Karte
	''' </summary>
	''' <remarks>3.1.0</remarks>
	''' -----------------------------------------------------------------------------
	Private Sub dgvMaps_UserDeletingRow(ByVal sender As Object, ByVal e As DataGridViewRowCancelEventArgs) Handles dgvMaps.UserDeletingRow
		' Cancelling keeps the row when the user declines. Clearing the flag stops later
		' validation from renaming until the next CellBeginEdit.
		e.Cancel = DeleteMapQuestion()
		m_editMode = False
	End Sub


	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Ereignis: Namen einer Karte wurde geändert.
	''' </summary>
	''' <remarks>3.1.0</remarks>
	''' -----------------------------------------------------------------------------
	Private Sub dgvMaps_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgvMaps.CellValidating
		If m_editMode Then

			Dim isMapLayout As Boolean = True
			' Any column other than "maplayout", the reference column included, is passed to
			' RenameTempMaps as False.
			If dgvMaps.Columns(e.ColumnIndex).Name <> "maplayout" Then
				isMapLayout = False
			End If

			' The row's map reference comes from column 0 and the new text from FormattedValue. A
			' True result is treated as a refusal: message 4592 is shown for a layout and 4593
			' otherwise, and e.Cancel keeps the cell in edit.
			If basWizard.CadLayout.RenameTempMaps(
				dgvMaps.Item(0, e.RowIndex).Value.ToString,
				e.FormattedValue.ToString,
				isMapLayout) Then
				Dim oMsgBox As New ExtendedMessageBox(m_mapWizard.Res.StrResManager)
				If isMapLayout Then
					oMsgBox.MsgBox(ExtendedMessageBox.MessageType.Info, 4592)
				Else
					oMsgBox.MsgBox(ExtendedMessageBox.MessageType.Info, 4593)
				End If
				oMsgBox = Nothing
				e.Cancel = True
			End If
		End If
	End Sub


	Private Sub cmdUpdate_Click(sender As Object, e As EventArgs)

	End Sub

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Ereignis: Bearbeitung einer Zell beginnen. 
	''' Danach kann CellValidating schieflaufen (EditMode=True) -> Update mit Abbruch !
	''' </summary>
	''' <remarks>3.1.0</remarks>
	''' -----------------------------------------------------------------------------
	Private Sub dgvMaps_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvMaps.CellBeginEdit
		' Starting any cell edit re-arms the rename forwarding in CellValidating.
		m_editMode = True
	End Sub


	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Alle Karten löschen.
	''' </summary>
	''' <remarks>3.1.0</remarks>
	''' -----------------------------------------------------------------------------
	Private Sub cmdDeleteAll_Click(sender As Object, e As EventArgs) Handles cmdDeleteAll.Click
		' MapPolygons is checked after GetExistsTempMaps; when it is Nothing, the click does
		' nothing.
		Call basWizard.CadLayout.GetExistsTempMaps()
		If Not basWizard.CadLayout.MapPolygons Is Nothing Then
			Dim oMsgBox As New ExtendedMessageBox(m_mapWizard.Res.StrResManager)
			' Any answer other than No deletes all temp maps.
			If oMsgBox.MsgBox(ExtendedMessageBox.MessageType.Question, 4611) <> DialogResult.No Then
				basWizard.CadLayout.DeleteTempMaps()
				' After deleting, action states 2 and 3 are cleared, and the wizard is sent to
				' page 3 in Action close mode with return value -1 before this form closes.
				m_mapWizard.SetActionState(2, False)
				m_mapWizard.SetActionState(3, False)
				Wizard.WizardBase.CurrentPage = 3
				WizardControl.ButtonValue = 0
				Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Action
				Wizard.WizardBase.FormReturnValue = -1
				Me.Close()
			Else
				Return
			End If
		End If
	End Sub

#End Region

End Class
