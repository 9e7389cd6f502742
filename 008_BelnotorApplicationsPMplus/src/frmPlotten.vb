''' <summary>
''' Dialog for plotting layouts that only gathers user actions and hands each one to the controller
''' object held in m_cfrmPlotten, which carries the plotting logic and state. Buttons and matching
''' menu items call the same controller methods, so preview, plot start and page setup behave
''' identically from either. The controller must be assigned before the form raises any events,
''' since no handler checks it for Nothing. Closing the form stores its settings through
''' basRessourcen.
''' </summary>
Public Class frmPlotten

    ''' <summary>
    ''' Controller behind every handler; it is set from outside, and each event handler would throw
    ''' a NullReferenceException if it were still Nothing.
    ''' </summary>
    Public m_cfrmPlotten As CfrmPlotten

    ''' <summary>
    ''' Runs on every way the form closes, so the form settings are saved whichever button or action
    ''' ended the dialog.
    ''' </summary>
    Private Sub frmPlotten_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Speichert die Formulareinstellung
        Call basRessourcen.SaveFormsettings(Me)
    End Sub

    Private Sub frmPlotten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        'Druckvorschau
        Call m_cfrmPlotten.PlotPreview()
    End Sub


    ''' <summary>
    ''' Has no Handles clause, so this code does not hook it to lstLayouts; it runs only if it is
    ''' attached elsewhere.
    ''' </summary>
    Private Sub lstLayouts_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs)
        Call m_cfrmPlotten.EnabledControls()
    End Sub
    Private Sub lstLayouts_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs)
        Call m_cfrmPlotten.EnabledControls()
    End Sub
    Private Sub cmdAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbruch.Click
        'Schließt die Maske
        Call m_cfrmPlotten.ClosedForm()
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'Startet den Plot
        Call m_cfrmPlotten.PlotStart()
    End Sub
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        'Lädt die Bibliothek die dem Suchkriterium entspricht
        Call m_cfrmPlotten.FillData()

    End Sub
    Private Sub ToolStripMenuItemOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemOK.Click
        'Startet den Plot
        Call m_cfrmPlotten.PlotStart()
    End Sub
    Private Sub ToolStripMenuItemPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemPreview.Click
        'Druckvorschau
        Call m_cfrmPlotten.PlotPreview()
    End Sub

    Private Sub cmdHilfe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHilfe.Click
        'Hilfe
        Call basHelp.ShowHelp(Common.frmPdfViewer.DocItem.plotten)
    End Sub

    ''' <summary>
    ''' Each change in the layout selection asks the controller to refresh which controls are
    ''' enabled, so the buttons follow the current selection.
    ''' </summary>
    Private Sub lstLayouts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLayouts.SelectedIndexChanged
        Call m_cfrmPlotten.EnabledControls()

    End Sub

    Private Sub m_cmdSelectAll_Click(sender As Object, e As EventArgs) Handles m_cmdSelectAll.Click
        'Alle Items selektieren
        Call m_cfrmPlotten.SelectAll()
    End Sub

    Private Sub m_cmdReverseSelection_Click(sender As Object, e As EventArgs) Handles m_cmdReverseSelection.Click
        'Auswahl umkehren
        Call m_cfrmPlotten.ReverseSelection()
    End Sub

    Private Sub ToolStripMenuItemProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemProp.Click
        'Seiteneinrichtung
        Call m_cfrmPlotten.SetLayoutProperties()

    End Sub

    ''' <summary>
    ''' Shares its target with ToolStripMenuItemProp, so page setup from the button and from the
    ''' menu act the same.
    ''' </summary>
    Private Sub cmdProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProperties.Click
        'Seiteneinrichtung
        Call m_cfrmPlotten.SetLayoutProperties()

    End Sub
End Class
