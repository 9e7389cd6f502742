Public Class frmLegendenLayer

''' <summary>
''' Must be set before the form is shown; most handlers use it unchecked.
''' </summary>
Public m_cfrmLegenden As CfrmLegenden

'ok Click Event für cfrmLegendenLayer
Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
' Saves before Close, because closing ends in FormClosed, which disposes the layer data.
m_cfrmLegenden.SaveLegLayerIntoDb()
Me.Close()
End Sub

'speichern Click Event für cfrmLegendenLayer
Private Sub cmdSpeichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpeichern.Click
m_cfrmLegenden.SaveLegLayerIntoDb()
End Sub

'abbrechen click event für cfrmLegendenLayer
Private Sub cmdAbbruch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbbruch.Click
' Closes without saving; only OK and Apply write to the database.
Me.Close()
End Sub

'Closing Event für cfrmLegendenLayer
Private Sub frmLegendenLayer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
SaveFormsettings(Me)
End Sub

'Closed Event für cfrmLegendenLayer
Private Sub frmLegendenLayer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
m_cfrmLegenden.DisposeLegLayerData()
End Sub

'Doppelklick Event auf Layerliste für cfrmLegendenLayer
Private Sub dgvLayer_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLayer.CellDoubleClick
If IsNothing(dgvLayer.CurrentRow) Then Exit Sub
With m_cfrmLegenden
.AddLegLayerBySelectedRow()
.EnabledButtonsLayer()
End With
End Sub

'Listenelement gelöscht
Private Sub dgvExclude_UserDeletedRow(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvExclude.UserDeletedRow
' Raised after the grid has already removed the row, so the refresh sees the shortened
' exclusion list.
m_cfrmLegenden.HideSelectedLayerRows(Nothing)
m_cfrmLegenden.EnabledButtonsLayer()
End Sub

'Layerliste validiert
Private Sub dgvExclude_CellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExclude.CellValidated
End Sub

'Layername geändert
Private Sub dgvExclude_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExclude.CellEndEdit
m_cfrmLegenden.HideSelectedLayerRows(Nothing)
End Sub

'Layerliste - Zeile gezogen
Private Sub dgvLayer_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvLayer.MouseDown
Dim ht As DataGridView.HitTestInfo = dgvLayer.HitTest(e.X, e.Y)
Dim rowindex As Integer = ht.RowIndex
' Starts a copy drag only when the press hits a row.
If rowindex < 0 Then Exit Sub
dgvLayer.DoDragDrop(rowindex, DragDropEffects.Copy)
End Sub

'Layerliste - Zeile verschoben
Private Sub dgvExclude_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles dgvExclude.DragOver
e.Effect = DragDropEffects.Copy
End Sub

'Layerliste - Zeile hinzugefügt
Private Sub dgvExclude_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles dgvExclude.DragDrop
If Not e.Data.GetDataPresent(GetType(Integer)) Then Exit Sub
Dim rowindex As Integer = CInt(e.Data.GetData(GetType(Integer)))
If Not dgvLayer.Rows(rowindex).Selected Then dgvLayer.CurrentCell = dgvLayer.Rows(rowindex).Cells(dgvLayer.Columns.GetFirstColumn(DataGridViewElementStates.Visible).Index)
If IsNothing(dgvLayer.CurrentRow) Then Exit Sub
' A dragged row outside the selection is selected alone; the selected rows of dgvLayer are added.
m_cfrmLegenden.AddLegLayerBySelectedRow()
End Sub

'neue Zeile hinzufügen
Private Sub cmdAddLayer_Click(sender As Object, e As System.EventArgs) Handles cmdAddLayer.Click
If IsNothing(dgvLayer.CurrentRow) Then Exit Sub
With m_cfrmLegenden
.AddLegLayerBySelectedRow()
.EnabledButtonsLayer()
End With
End Sub

'Zeile löschen
Private Sub cmdDelLayer_Click(sender As Object, e As System.EventArgs) Handles cmdDelLayer.Click
If IsNothing(dgvExclude.CurrentRow) Then Exit Sub
With m_cfrmLegenden
' Removed first, so HideSelectedLayerRows sees the list without it, as after a Delete
' key removal.
dgvExclude.Rows.Remove(dgvExclude.CurrentRow)
.HideSelectedLayerRows(Nothing)
.EnabledButtonsLayer()
End With
End Sub

' Zeile ausgewählt - Button aktivieren
Private Sub dgvLayer_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgvLayer.SelectionChanged
m_cfrmLegenden.EnabledButtonsLayer()
End Sub

' Zeile ausgewählt - Buttonstatus geändert
Private Sub dgvExclude_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgvExclude.SelectionChanged
m_cfrmLegenden.EnabledButtonsLayer()
End Sub

'Visible geändert
Private Sub chkVisible_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkVisible.CheckedChanged
' InitializeComponent sets Checked and the filter text before m_cfrmLegenden is assigned,
' so these change events fire early and must return.
If IsNothing(m_cfrmLegenden) Then Exit Sub
m_cfrmLegenden.HideSelectedLayerRows(Nothing)
m_cfrmLegenden.EnabledButtonsLayer()
End Sub

'Filter geändert
Private Sub txtFilter_TextChanged(sender As Object, e As System.EventArgs) Handles txtFilter.TextChanged
' Same early-event guard as for chkVisible.
If IsNothing(m_cfrmLegenden) Then Exit Sub
m_cfrmLegenden.HideSelectedLayerRows(Nothing)
m_cfrmLegenden.EnabledButtonsLayer()
End Sub

End Class
