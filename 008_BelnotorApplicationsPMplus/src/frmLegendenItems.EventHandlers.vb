' Forwards the events of the legend-item window to the controller held in m_cfrmLegenden, which
' does the data loading, filtering, drawing and database saving, so most handlers here make one
' call on it. Buttons that end the dialog first store a LegItemsAction on the controller and then
' call Close. Close always passes through FormClosing, where ValidateFormClosing decides whether
' the window may close and whether changes are saved or rolled back. Grid-type option buttons, the
' binding-navigator filter and the context menu all re-read or re-apply the page filter. The
' context text box drives a start/finish/cancel cycle for editing context names.
Partial Class frmLegendenItems
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Declared WithEvents in this part of the class so the Handles clauses below can bind to them.
    ''' Being Public, other code can also reach these buttons.
    ''' </summary>
    Public WithEvents cmdOTypes As Button
    Public WithEvents cmdXRefs As Button
    Public WithEvents cmdLayer As Button
    Public WithEvents cmdRenameContext As Button
    Public WithEvents cmdAddContext As Button
    Public WithEvents cmdDelContext As Button

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
    End Sub

    Private Sub cmdSpecification_Click(sender As Object, e As EventArgs) Handles cmdSpecification.Click
        m_cfrmLegenden.ShowLegSpecForm()
    End Sub

    Private Sub frmLegendenItems_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' bSave starts False, so unless ValidateFormClosing sets it through its argument, the
        ' close takes the reject branch below.
        Dim bSave As Boolean = False
        Dim bCancel As Boolean = m_cfrmLegenden.ValidateFormClosing(bSave)
        ' All cleanup runs only when the close goes ahead. A cancelled close leaves highlights,
        ' grid state and database values untouched.
        If Not bCancel Then
            m_cfrmLegenden.DeHighlightObjects()
            basRessourcen.SaveFormsettings(Me)
            ' This is called before either save path, so the grid page shown last is read back
            ' before layout and properties are written or rejected.
            m_cfrmLegenden.GetPropertyItemsGridByPreviousPage()
            If bSave Then
                m_cfrmLegenden.SaveGridLayoutIntoDb(False)
                m_cfrmLegenden.SavePropertiesIntoDb()
            Else
                m_cfrmLegenden.RejectDbValues()
                m_cfrmLegenden.SaveGridLayoutIntoDb(True)
            End If
        End If
        ' Setting Cancel to True keeps the form open. This is the only place the validation result
        ' takes effect.
        e.Cancel = bCancel
    End Sub

    Private Sub cmdCreate_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Properties are saved here, and Close then raises FormClosing, which validates again and may
    ''' save a second time if bSave comes back True.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        m_cfrmLegenden.SavePropertiesIntoDb()
        ' The action is reset before Close, so a plain OK ends the dialog without any follow-up
        ' selection action.
        m_cfrmLegenden.SelectedItemAction = CfrmLegenden.LegItemsAction.None
        Close()
    End Sub

    ''' <summary>
    ''' Activated fires every time the window regains focus, not only on first show. The Nothing
    ''' guard covers activation before the controller field is assigned.
    ''' </summary>
    Private Sub frmLegendenItems_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not IsNothing(m_cfrmLegenden) Then
            ' InitFilter makes the context-based page filter apply only on the first activation.
            ' Later activations keep whatever filter the user has set since.
            If Not m_cfrmLegenden.InitFilter Then
                m_cfrmLegenden.SetPageDataFilterByContext()
                m_cfrmLegenden.InitFilter = True
            End If
            ' Runs on every activation, so legend items are re-read from the drawing whenever the
            ' user returns to this window.
            m_cfrmLegenden.GetLegItemsByCad()
        End If
    End Sub

    ''' <summary>
    ''' Cancel clears the pending action, and FormClosing then decides, through ValidateFormClosing,
    ''' whether to save or reject.
    ''' </summary>
    Private Sub cmdAbbruch_Click(sender As Object, e As EventArgs) Handles cmdAbbruch.Click
        m_cfrmLegenden.SelectedItemAction = CfrmLegenden.LegItemsAction.None
        Close()
    End Sub

    Private Sub cmdSpeichern_Click(sender As Object, e As EventArgs) Handles cmdSpeichern.Click
        m_cfrmLegenden.SavePropertiesIntoDb()
    End Sub

    Private Sub cmdAnalyzeMulti_Click(sender As Object, e As EventArgs) Handles cmdAnalyzeMulti.Click
        m_cfrmLegenden.ShowLegObjTypesForm()
    End Sub

    Private Sub cmdOptions_Click(sender As Object, e As EventArgs) Handles cmdOptions.Click
    End Sub

    Private Sub dgvItems_ColumnStateChanged(sender As Object, e As DataGridViewColumnStateChangedEventArgs) Handles dgvItems.ColumnStateChanged
    End Sub

    Private Sub optGrdSym_CheckedChanged(sender As Object, e As EventArgs) Handles optGrdSym.CheckedChanged
    End Sub

    Private Sub optGrdLin_CheckedChanged(sender As Object, e As EventArgs) Handles optGrdLin.CheckedChanged
    End Sub

    Private Sub optGrdAre_CheckedChanged(sender As Object, e As EventArgs) Handles optGrdAre.CheckedChanged
    End Sub

    Private Sub optGrdTxt_CheckedChanged(sender As Object, e As EventArgs) Handles optGrdTxt.CheckedChanged
    End Sub

    Private Sub optGrdCir_CheckedChanged(sender As Object, e As EventArgs) Handles optGrdCir.CheckedChanged
    End Sub

    Private Sub optGrdBem_CheckedChanged(sender As Object, e As EventArgs) Handles optGrdBem.CheckedChanged
    End Sub

    ''' <summary>
    ''' Reloads the current page filter just before the grid context menu appears, so the menu
    ''' reflects the current grid type and filter state.
    ''' </summary>
    Private Sub cmsDgvConMnu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsDgvConMnu.Opening
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.GetPageDataFilter()
        End If
    End Sub

    ''' <summary>
    ''' No Handles clause is present, so this runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub chkFilter_CheckedChanged(sender As Object, e As EventArgs)
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.SetPageDataFilter()
        End If
    End Sub

    Private Sub chkFilter_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub dgvItems_ColumnDisplayIndexChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles dgvItems.ColumnDisplayIndexChanged
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        m_cfrmLegenden.ShowLegLayoutForm()
    End Sub

    Private Sub cmsDgvConMnu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsDgvConMnu.ItemClicked
    End Sub

    Private Sub cmsDgvConMnu_Closed(sender As Object, e As ToolStripDropDownClosedEventArgs) Handles cmsDgvConMnu.Closed
    End Sub

    ''' <summary>
    ''' Each grid-type option button (Sym, Lin, Are, Txt, Cir, Bem) reacts to a click in the same
    ''' way: it re-reads the page filter for the newly chosen type.
    ''' </summary>
    Private Sub optGrdSym_Click(sender As Object, e As EventArgs) Handles optGrdSym.Click
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.GetPageDataFilter()
        End If
    End Sub

    Private Sub optGrdLin_Click(sender As Object, e As EventArgs) Handles optGrdLin.Click
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.GetPageDataFilter()
        End If
    End Sub

    Private Sub optGrdAre_Click(sender As Object, e As EventArgs) Handles optGrdAre.Click
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.GetPageDataFilter()
        End If
    End Sub

    Private Sub optGrdTxt_Click(sender As Object, e As EventArgs) Handles optGrdTxt.Click
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.GetPageDataFilter()
        End If
    End Sub

    Private Sub optGrdCir_Click(sender As Object, e As EventArgs) Handles optGrdCir.Click
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.GetPageDataFilter()
        End If
    End Sub

    Private Sub optGrdBem_Click(sender As Object, e As EventArgs) Handles optGrdBem.Click
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.GetPageDataFilter()
        End If
    End Sub

    ''' <summary>
    ''' Only the Sym option reacts to an enabled-state change, and it passes True to
    ''' GetPageDataFilter, unlike the click handlers, which use the default overload.
    ''' </summary>
    Private Sub optGrdSym_EnabledChanged(sender As Object, e As EventArgs) Handles optGrdSym.EnabledChanged
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.GetPageDataFilter(True)
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        m_cfrmLegenden.ShowPreviewImage()
    End Sub

    Private Sub frmLegendenItems_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub frmLegendenItems_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
    End Sub

    Private Sub BindingNavigatorMoveLastItem_EnabledChanged(sender As Object, e As EventArgs) Handles BindingNavigatorMoveLastItem.EnabledChanged
    End Sub

    Private Sub BindingNavigatorFilterOn_CheckedChanged(sender As Object, e As EventArgs) Handles BindingNavigatorFilterOn.CheckedChanged
        ' The resource strings are set before the filter is applied, so any labels that depend on
        ' the on/off state are updated first.
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.SetFilterResStrings()
            m_cfrmLegenden.SetPageDataFilter()
        End If
    End Sub

    Private Sub BindingNavigatorFilterOn_Click(sender As Object, e As EventArgs) Handles BindingNavigatorFilterOn.Click
    End Sub

    Private Sub BindingNavigatorFilter_Click(sender As Object, e As EventArgs) Handles BindingNavigatorFilter.Click
    End Sub

    ''' <summary>
    ''' The filter is applied on every text change, so each keystroke in the navigator filter box
    ''' re-filters the page.
    ''' </summary>
    Private Sub BindingNavigatorFilter_TextChanged(sender As Object, e As EventArgs) Handles BindingNavigatorFilter.TextChanged
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.SetPageDataFilter()
        End If
    End Sub

    Private Sub BindingNavigatorPositionItem_EnabledChanged(sender As Object, e As EventArgs) Handles BindingNavigatorPositionItem.EnabledChanged
        ' Keeps the caption box usable exactly when the navigator position box is, for example
        ' disabled together when there are no rows to navigate.
        txtCaption.Enabled = BindingNavigatorPositionItem.Enabled
    End Sub

    ''' <summary>
    ''' The dialog-ending selection buttons store their action on the controller before Close, so
    ''' the value is set when FormClosing runs and remains there after the form is gone.
    ''' </summary>
    Private Sub cmdAnalyzeSelect_Click(sender As Object, e As EventArgs) Handles cmdAnalyzeSelect.Click
        m_cfrmLegenden.SelectedItemAction = CfrmLegenden.LegItemsAction.AutoSelection
        Close()
    End Sub

    Private Sub cmdAnalyzeGroup_Click(sender As Object, e As EventArgs) Handles cmdAnalyzeGroup.Click
        m_cfrmLegenden.SelectedItemAction = CfrmLegenden.LegItemsAction.SelectEntities
        Close()
    End Sub

    Private Sub cmdTextfield_Click(sender As Object, e As EventArgs) Handles cmdTextfield.Click
        m_cfrmLegenden.SelectedItemAction = CfrmLegenden.LegItemsAction.Textfield
        ' A fresh GUID string, a 36-character value such as the default "D" format, gives each
        ' text-field request its own key.
        m_cfrmLegenden.AdditiveKey = Guid.NewGuid().ToString()
        Close()
    End Sub

    ''' <summary>
    ''' No Handles clause, so the table form opens only if this handler is wired up elsewhere.
    ''' </summary>
    Private Sub cmdTable_Click(sender As Object, e As EventArgs)
        m_cfrmLegenden.ShowLegTableForm()
    End Sub

    Private Sub cmdFigure_Click(sender As Object, e As EventArgs) Handles cmdFigure.Click
    End Sub

    Private Sub cmdDrawFigures_Click(sender As Object, e As EventArgs) Handles cmdDrawFigures.Click
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.DrawFigures()
        End If
    End Sub

    ''' <summary>
    ''' Selecting grid rows updates the figures shown for the selected objects. The Nothing guard
    ''' covers selection events raised while the grid is being filled.
    ''' </summary>
    Private Sub dgvItems_SelectionChanged(sender As Object, e As EventArgs) Handles dgvItems.SelectionChanged
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.ShowSelectedObjectFigures()
        End If
    End Sub

    Private Sub cboZoom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboZoom.SelectedIndexChanged
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.UpdateZoomOption()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both cmdPosition and cmdLegLayout, so both open the same layout form.
    ''' </summary>
    Private Sub cmdPosition_Click(sender As Object, e As EventArgs) Handles cmdPosition.Click, cmdLegLayout.Click
        m_cfrmLegenden.ShowLegLayoutForm()
    End Sub

    ''' <summary>
    ''' The stored row value is cleared before the figures are redrawn, so the drawing does not keep
    ''' showing the deleted row.
    ''' </summary>
    Private Sub dgvItems_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles dgvItems.UserDeletedRow
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.SelectedRowValue = String.Empty
            m_cfrmLegenden.ShowSelectedObjectFigures()
        End If
    End Sub

    Private Sub dgvItems_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvItems.RowsAdded
    End Sub

    ''' <summary>
    ''' CellEnter clears the stored row value in the same way as a row deletion does, which forces
    ''' ShowSelectedObjectFigures to work from the newly entered cell.
    ''' </summary>
    Private Sub dgvItems_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvItems.CellEnter
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.SelectedRowValue = String.Empty
            m_cfrmLegenden.ShowSelectedObjectFigures()
        End If
    End Sub

    Private Sub tsbSelection_ButtonClick(sender As Object, e As EventArgs)
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.SetSelectionByMnu(CType(sender, CfrmLegenden.LegItemsAction))
        End If
    End Sub

    Private Sub frmLegendenItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Public Sub tsbLayer_Click(sender As Object, e As EventArgs)
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.ShowLegLayerForm()
        End If
    End Sub

    ''' <summary>
    ''' The public selection handlers have no Handles clause. They map menu items to actions: Auto
    ''' to AutoSelection, Manu to SelectEntities and Group to GroupSelection.
    ''' </summary>
    Public Sub cmdSelectionAuto_Click(sender As Object, e As EventArgs)
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.SetSelectionByMnu(CfrmLegenden.LegItemsAction.AutoSelection)
        End If
    End Sub

    Public Sub cmdSelectionManu_Click(sender As Object, e As EventArgs)
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.SetSelectionByMnu(CfrmLegenden.LegItemsAction.SelectEntities)
        End If
    End Sub

    Public Sub cmdGroupSelection_Click(sender As Object, e As EventArgs)
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.SetSelectionByMnu(CfrmLegenden.LegItemsAction.GroupSelection)
        End If
    End Sub

    Private Sub cmdOTypes_Click(sender As Object, e As EventArgs) Handles cmdOTypes.Click
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.ShowLegObjTypesForm()
        End If
    End Sub

    Private Sub cmdLayer_Click(sender As Object, e As EventArgs) Handles cmdLayer.Click
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.ShowLegLayerForm()
        End If
    End Sub

    Private Sub cmdXRefs_Click(sender As Object, e As EventArgs) Handles cmdXRefs.Click
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.ShowLegXRefForm()
        End If
    End Sub

    ''' <summary>
    ''' Clicking the main part of the split button, rather than its drop-down, passes None to the
    ''' same method the menu items use.
    ''' </summary>
    Private Sub spbSelection_ButtonClick(sender As Object, e As EventArgs) Handles spbSelection.ButtonClick
        If Not IsNothing(m_cfrmLegenden) Then
            m_cfrmLegenden.SetSelectionByMnu(CfrmLegenden.LegItemsAction.None)
        End If
    End Sub

    Private Sub spbSelection_Click(sender As Object, e As EventArgs) Handles spbSelection.Click
    End Sub

    Private Sub cmdAddContext_Click(sender As Object, e As EventArgs) Handles cmdAddContext.Click
        ' A negative result means no add method was chosen, and nothing is added. For example, -1
        ' skips both calls, while 0 adds an unnamed context and opens the name editor.
        Dim iMethode As Integer = m_cfrmLegenden.GetAddOptionMethode()
        If iMethode >= 0 Then
            ' The new context is added with an empty name and the editor opens at once, so the
            ' user names it right after creation.
            m_cfrmLegenden.AddPropertyContexts(String.Empty, iMethode)
            m_cfrmLegenden.StartDesignationEditor()
        End If
    End Sub

    Private Sub txtContext_KeyDown(sender As Object, e As KeyEventArgs) Handles txtContext.KeyDown
        ' Escape cancels and returns early, so the Return check below is skipped. The result of
        ' FinishDesignationEditor is ignored here, unlike in Validating.
        If e.KeyCode = Keys.Escape Then
            m_cfrmLegenden.CancelDesignationEditor()
            Return
        End If
        If e.KeyCode = Keys.Return Then
            m_cfrmLegenden.FinishDesignationEditor()
        End If
    End Sub

    Private Sub txtContext_TextChanged(sender As Object, e As EventArgs) Handles txtContext.TextChanged
        ' Removes any error marker as soon as the user edits the text, so a stale validation error
        ' does not stay on screen.
        errProv.Clear()
    End Sub

    Private Sub txtContext_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtContext.Validating
        If Not IsNothing(m_cfrmLegenden) Then
            ' The editor result becomes the Cancel flag, so when FinishDesignationEditor returns
            ' True, focus stays in the text box until the name is acceptable.
            e.Cancel = m_cfrmLegenden.FinishDesignationEditor()
        End If
    End Sub

    Private Sub cmdRenameContext_Click(sender As Object, e As EventArgs) Handles cmdRenameContext.Click
        m_cfrmLegenden.StartDesignationEditor()
    End Sub

    Private Sub cmdDelContext_Click(sender As Object, e As EventArgs) Handles cmdDelContext.Click
        Dim bDeleted As Boolean
        ' Deletion is only attempted while the combo holds more than one context, so this button
        ' can never remove the last remaining context.
        If cboContext.Items.Count > 1 Then
            m_cfrmLegenden.DeletePropertyContexts(bDeleted)
        End If
    End Sub
End Class
