
''' <summary>
''' Settings dialog whose handlers mostly relay to the controller object in m_cfrmEinstellung:
''' button clicks, tab changes and the auto-update checkbox each call one of its methods, and that
''' object does the real work. The form's own logic covers two things. It turns the plotter search
''' text into an escaped prefix filter on the plotter binding source, and it clears automatic
''' updates when the day count is zero. On load the form is passed to GetFormResStrings, and when
''' closing it is passed to SaveFormsettings.
''' </summary>
Friend Class frmEinstellung
    ''' <summary>
    ''' The button, tab, checkbox and filter-icon handlers call into this object without a null
    ''' check, so it must be assigned before the user can interact with the form.
    ''' </summary>
    Public m_cfrmEinstellung As CfrmEinstellung

#Region "Buttons"
    Private Sub cmdAbbruch_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdAbbruch.Click
        m_cfrmEinstellung.CloseForm()
    End Sub
    Private Sub cmdAktPlotterliste_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdAktPlotterliste.Click
        m_cfrmEinstellung.FillPlotterListe()
    End Sub
    Private Sub cmdBibli_Click(eventSender As System.Object, eventArgs As System.EventArgs)
        m_cfrmEinstellung.GetBibliPath()
    End Sub
    Private Sub cmdDaten_Click(eventSender As System.Object, eventArgs As System.EventArgs)
        m_cfrmEinstellung.GetDatenPath()
    End Sub
    Private Sub cmdEdit_Click(eventSender As System.Object, eventArgs As System.EventArgs)
        m_cfrmEinstellung.GetVorlPath()
    End Sub
    Private Sub cmdHilfe_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdHilfe.Click
        m_cfrmEinstellung.ShowHLP()
    End Sub
    Private Sub cmdOK_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdOK.Click
        m_cfrmEinstellung.SetWerte()
    End Sub
    Private Sub cmdPlotter_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdPlotter.Click
        m_cfrmEinstellung.PlotterManager()
    End Sub
    Private Sub cmdSpeichern_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdSpeichern.Click
        m_cfrmEinstellung.SaveWerte()
    End Sub
    Private Sub cmdTemp_Click(eventSender As System.Object, eventArgs As System.EventArgs)
        m_cfrmEinstellung.GetTempPath()
    End Sub
    Private Sub frmEinstellung_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        GetFormResStrings(Me)
    End Sub
    Private Sub frmEinstellung_FormClosed(eventSender As System.Object, eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub
    Private Sub dgvVorlagen_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
    End Sub
    Private Sub dgvVorlagen_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub
    Private Sub tscFilterPlotter_TextChanged(sender As Object, e As EventArgs) Handles tscFilterPlotter.TextChanged
        ' Builds a prefix match for the DataView filter syntax; typing "A[1" gives "Bezeichnung
        ' like 'A[[]1*'". Empty text gives "like '*'", which matches every row.
        bdsPlotter.Filter = "Bezeichnung like '" & EscapeLikeValue(tscFilterPlotter.Text) & "*'"
        dgvPlotter.DataSourceFilter(tscFilterPlotter.Text, "Plotter")
        ' Cleared search text also resets the shared active-plotter view to show only rows whose
        ' Aktiv column is 1.
        If tscFilterPlotter.Text = "" Then
            Def.ActivePlotterDV.RowFilter = "Aktiv = 1"
        End If
    End Sub
    ''' <summary>
    ''' Makes user text literal inside a LIKE pattern. Brackets, "*" and "%" are wrapped in brackets
    ''' so they are not read as wildcards. A quote is doubled so the literal string stays closed;
    ''' "O'Neil" becomes "O''Neil".
    ''' </summary>
    Private Shared Function EscapeLikeValue(value As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In value
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function
    Private Sub txtBibli_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtBibli.Validating
    End Sub
    Private Sub txtDaten_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtDaten.Validating
    End Sub
    Private Sub txtTemp_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtTemp.Validating
    End Sub
#End Region
#Region "DataGrid"
    Private Sub dgvVorlagen_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
    End Sub
#End Region
#Region "Plotter DataGrid"
    Private Sub picFilter_Click(sender As Object, e As EventArgs) Handles picFilter.Click
        m_cfrmEinstellung.DeactivatedFilter()
    End Sub
#End Region
    Private Sub tabOpt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabOpt.SelectedIndexChanged
        m_cfrmEinstellung.SelectedTabPageChanged()
    End Sub
    Private Sub dgvPlotter_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvPlotter.CellValidating

    End Sub
    Private Sub frmEinstellung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, including cancel via cmdAbbruch, so form settings are written
        ' whether or not the values were saved.
        SaveFormsettings(Me)
    End Sub
    Private Sub txtBibli_TextChanged(sender As Object, e As EventArgs) Handles txtBibli.TextChanged

    End Sub

    Private Sub frmEinstellung_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Validating

    End Sub

    Private Sub chkAutoUpdate_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoUpdate.CheckedChanged
        m_cfrmEinstellung.SetCheckUpdateCtls()
    End Sub

    Private Sub txtUpdateDays_Validated(sender As Object, e As EventArgs) Handles txtUpdateDays.Validated
        ' Only the exact text "0" matches, so "00" or " 0" leave the box checked. Unchecking
        ' raises chkAutoUpdate_CheckedChanged, which in turn calls SetCheckUpdateCtls on the
        ' controller.
        If txtUpdateDays.Text = "0" Then
            chkAutoUpdate.Checked = False
        End If
    End Sub

    Private Sub _tabOpt_TabPage1_Click(sender As Object, e As EventArgs) Handles _tabOpt_TabPage1.Click

    End Sub
End Class
