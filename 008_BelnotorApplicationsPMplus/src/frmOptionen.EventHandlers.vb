' Wires the options dialog's controls to the object in m_cfrmOptionen, and nearly every handler
' here just forwards its event to one method of that object, so the dialog's behaviour lives
' there. The handlers that act on controls directly clear a combo box by setting SelectedItem to
' Nothing, or decide whether the legend context menu's delete entry is enabled. Clearing a combo
' that had a selection raises its change events, so the reset flows back into m_cfrmOptionen:
' cboPlotter reaches FillFormatListe, and cboStempel and cboNordpfeil reach EnabledKillButtons.
' Handlers call m_cfrmOptionen without a null check, so it must be set before any wired event
' fires.
Imports Belnotor.Applications.Controls

Partial Class frmOptionen
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses, such as the one on cmdKartenBez_Click, can bind
    ''' to these controls.
    ''' </summary>
    Public WithEvents txtLineLength As Controls.ExtendedTextBox
    Public WithEvents txtSymbFactor As Controls.ExtendedTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblDistance As System.Windows.Forms.Label
    Public WithEvents lblSymbFactor As System.Windows.Forms.Label
    Public WithEvents lblSymbLayer As System.Windows.Forms.Label
    Public WithEvents lblRound As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtRound As Controls.ExtendedTextBox
    Public WithEvents lblStartPos As System.Windows.Forms.Label
    Public WithEvents lblTxtLayer As System.Windows.Forms.Label
    Public WithEvents txtDisHor As Controls.ExtendedTextBox
    Public WithEvents txtStartPos As Controls.ExtendedTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtTxtHoehe As Controls.ExtendedTextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtDisVer As Controls.ExtendedTextBox
    Public WithEvents cmdKartenBez As System.Windows.Forms.Button
    Public WithEvents lblUeberlappung As System.Windows.Forms.Label
    Public WithEvents fraRandUeb As System.Windows.Forms.GroupBox
    Public WithEvents txtRandAbOUeb As Controls.ExtendedTextBox
    Public WithEvents txtRandAbRUeb As Controls.ExtendedTextBox

#Region "Properties"
#End Region
#Region "Ereignisroutinen"
#Region "ComboBoxen"
    ''' <summary>
    ''' Runs on every index change, including the reset to no selection from btnKPlotter or the
    ''' Delete key, so the format list is refilled then as well.
    ''' </summary>
    Private Sub cboPlotter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlotter.SelectedIndexChanged
        m_cfrmOptionen.FillFormatListe()
    End Sub
#End Region
#Region "Buttons"
    Private Sub cmdHilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHilfe.Click
        m_cfrmOptionen.ShowHLP()
    End Sub
    Private Sub cmdAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbruch.Click
        m_cfrmOptionen.CancelForm()
    End Sub
    Private Sub cmdKStempel_Click(sender As Object, e As EventArgs)
        cboStempel.SelectedItem = Nothing
    End Sub
    Private Sub cmdKNord_Click(sender As Object, e As EventArgs)
        cboNordpfeil.SelectedItem = Nothing
    End Sub

    Private Sub cmdKLegende_Click(sender As Object, e As EventArgs)
        m_cfrmOptionen.LegendenRowDelete()
    End Sub

    ''' <summary>
    ''' OK and Speichern both call SaveFormData and differ only in the flag, True here and False
    ''' there; what the flag changes is decided inside SaveFormData.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        m_cfrmOptionen.SaveFormData(True)
    End Sub
    Private Sub cboKonfigurationen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKonfigurationen.SelectedIndexChanged
        m_cfrmOptionen.FillSelectedData()
    End Sub
    Private Sub cmdSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpeichern.Click
        m_cfrmOptionen.SaveFormData(False)
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both when this option gains its check and when it loses it, so
    ''' SetPlanBezPos runs on either transition.
    ''' </summary>
    Private Sub _optPlanPos_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optPlanPos_0.CheckedChanged
        m_cfrmOptionen.SetPlanBezPos()
    End Sub
    Private Sub cmdWahl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWahl.Click
        m_cfrmOptionen.OpenKonfigList()
    End Sub
#End Region
#Region "Formen"
    ''' <summary>
    ''' Hands the form itself to SaveFormsettings.
    ''' </summary>
    Private Sub frmOptionen_FormClosing(sender As Object, e As FormClosingEventArgs)
        Call basRessourcen.SaveFormsettings(Me)
    End Sub

    Private Sub frmOptionen_FormClosed(sender As Object, e As FormClosedEventArgs)
        m_cfrmOptionen.ClosedForm()
    End Sub

    Private Sub cboLayer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboLayer.KeyPress

    End Sub

    Private Sub frmOptionen_Load(sender As Object, e As EventArgs)

    End Sub
#End Region
#Region "Legendengrid"

    ''' <summary>
    ''' Only the row index is passed on and e is not, so this handler itself never sets e.Cancel to
    ''' keep focus on the row.
    ''' </summary>
    Private Sub dgvLegenden_RowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvLegenden.RowValidating
        m_cfrmOptionen.LegendenRowValidating(e.RowIndex)
    End Sub

    Private Sub cmsLegenden_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsLegenden.Opening
        Try
            ' With RowCount 3, current index 1 gives 2 < 3 and enables deletion, while index 2
            ' gives 3 < 3 and disables it, so the last row can't be deleted from the menu, and
            ' neither can the only row of a one-row grid. The And operator evaluates both sides,
            ' so CurrentRow.Index is read even when RowCount is 1 or less.
            If dgvLegenden.RowCount > 1 And dgvLegenden.CurrentRow.Index + 1 < dgvLegenden.RowCount Then
                Me.delLegendeToolStripMenuItem.Enabled = True
            Else
                Me.delLegendeToolStripMenuItem.Enabled = False
            End If
        Catch ex As Exception
            Me.delLegendeToolStripMenuItem.Enabled = False
        End Try

    End Sub
    Private Sub delLegendeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delLegendeToolStripMenuItem.Click
        m_cfrmOptionen.LegendenRowDelete()
    End Sub
    Private Sub addLegendeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        m_cfrmOptionen.LegendenRowAdd()
    End Sub
#End Region
#Region "Kommandoschaltfläche"
    Private Sub btnKPlotter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKPlotter.Click
        cboPlotter.SelectedItem = Nothing
    End Sub

    Private Sub btnKPlotstil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKPlotstil.Click
        cboPlotstil.SelectedItem = Nothing
    End Sub

    ''' <summary>
    ''' Both the north-arrow and stamp combos call EnabledKillButtons, so the clear buttons' state
    ''' follows a change in either one.
    ''' </summary>
    Private Sub cboNordpfeil_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboNordpfeil.SelectedValueChanged
        m_cfrmOptionen.EnabledKillButtons()
    End Sub


    Private Sub cboStempel_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboStempel.SelectedValueChanged
        m_cfrmOptionen.EnabledKillButtons()
    End Sub
#End Region
#Region "Lagebezeichnungsfeld"

    Private Sub dgvLegenden_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvLegenden.RowsAdded

    End Sub

    ''' <summary>
    ''' Row enter, cell enter, user-added row and user-deleted row all call ShowFraLegenden, so the
    ''' legend panel is refreshed after every such grid navigation or edit.
    ''' </summary>
    Private Sub dgvLegenden_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLegenden.RowEnter
        m_cfrmOptionen.ShowFraLegenden()
    End Sub
    Private Sub dgvLegenden_UserAddedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvLegenden.UserAddedRow
        m_cfrmOptionen.ShowFraLegenden()
    End Sub
    ''' <summary>
    ''' Each of the four position lists is paired with its own picture box, and SetEpImage receives
    ''' the pair, so one method serves stamp, north arrow and both legend positions.
    ''' </summary>
    Private Sub lsbStempelPosition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsbStempelPosition.SelectedIndexChanged
        m_cfrmOptionen.SetEpImage(picStempelEP, lsbStempelPosition)
    End Sub
    Private Sub lsbNordPosition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsbNordPosition.SelectedIndexChanged
        m_cfrmOptionen.SetEpImage(picNordEP, lsbNordPosition)
    End Sub
    Private Sub lsbLegendenPosition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsbLegendenPosition.SelectedIndexChanged
        m_cfrmOptionen.SetEpImage(picLegendenEP, lsbLegendenPosition)
    End Sub
    Private Sub lsbLegendePosition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsbLegendePosition.SelectedIndexChanged
        m_cfrmOptionen.SetEpImage(picLegendeEP, lsbLegendePosition)
    End Sub

    Private Sub dgvLegenden_UserDeletedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvLegenden.UserDeletedRow
        m_cfrmOptionen.ShowFraLegenden()
    End Sub


    Private Sub dgvLegenden_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLegenden.CellEnter
        m_cfrmOptionen.ShowFraLegenden()
    End Sub

    ''' <summary>
    ''' The stamp, north-arrow and legend buttons pass 2, 4 and 7 to the same
    ''' BlockIdBySelectionForm, and what each number selects is decided inside that method.
    ''' </summary>
    Private Sub cmdStempel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStempel.Click
        m_cfrmOptionen.BlockIdBySelectionForm(2)
    End Sub

    Private Sub cmdNord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNord.Click
        m_cfrmOptionen.BlockIdBySelectionForm(4)
    End Sub
    Private Sub cmdLegende_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLegende.Click
        m_cfrmOptionen.BlockIdBySelectionForm(7)
    End Sub
#End Region

    ''' <summary>
    ''' Passes the form and the number 6601 to GenerateTagResvalues.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Call basRessourcen.GenerateTagResvalues(Me, 6601)
    End Sub

    Private Sub cmdKartenBez_Click(sender As Object, e As EventArgs) Handles cmdKartenBez.Click
        m_cfrmOptionen.SelectMapDesignation()
    End Sub

    ''' <summary>
    ''' Only the Delete key clears the plotter, and e.Handled is left unset, so the combo still
    ''' processes every key, Delete included.
    ''' </summary>
    Private Sub cboPlotter_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            cboPlotter.SelectedItem = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Works like the plotter's Delete handling, clearing the plot-style selection only.
    ''' </summary>
    Private Sub cboPlotstil_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            cboPlotstil.SelectedItem = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Calls ShowViewportOptions on every tab change, whichever tab becomes selected.
    ''' </summary>
    Private Sub tabPView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabPView.SelectedIndexChanged
        m_cfrmOptionen.ShowViewportOptions()
    End Sub
#End Region
End Class
