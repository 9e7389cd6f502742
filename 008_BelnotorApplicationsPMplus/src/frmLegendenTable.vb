' Dialog for editing a legend table's layout. The form keeps no table state of its own: each
' click, selection change and field validation is passed on to the controller object in
' m_cfrmLegendenTable, which reads and writes the form's controls and the stored table properties.
' On load, captions come from the resource strings, and on closing the window settings are saved.
' Validated field edits go through TableItemsValidating, and the extra flags group the fields into
' table-wide, column or text, and title settings. The caller reads ReturnValue after the form
' closes to tell a save-and-close from a request to pick a location.
Imports Belnotor.Applications.Controls
Public Class frmLegendenTable
    ''' <summary>
    ''' Controller that does all the work for this form. It must be assigned before the form is
    ''' shown, because most handlers below dereference it without checking for Nothing.
    ''' </summary>
    Public m_cfrmLegendenTable As CfrmLegendenTable

    Private Sub frmLegendenTable_FormClosing(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saving runs on every close path, including OK, Abbruch and the location button, so
        ' position and size persist whatever ReturnValue ends up being.
        basRessourcen.SaveFormsettings(Me)
    End Sub

    Private Sub frmLegendenTable_Load(ByVal sender As Object, _
            ByVal e As EventArgs) Handles Me.Load
        ' Runs before the form is first displayed, so captions are replaced from the resource
        ' strings before the user sees any default designer text.
        basRessourcen.GetFormResStrings(Me)
    End Sub

    Private Sub cmdAddDataCol_Click(ByVal sender As Object, _
            ByVal e As EventArgs) Handles cmdAddDataCol.Click
        m_cfrmLegendenTable.AddDataColumn()
    End Sub

    Private Sub lsbColumns_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles lsbColumns.Resize

    End Sub

    Private Sub trvColumns_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        ' Re-evaluates which buttons and fields are enabled after a tree node's check state has
        ' changed.
        m_cfrmLegendenTable.EnabledControls()
    End Sub

    Private Sub cmdDelDataCol_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelDataCol.Click
        m_cfrmLegendenTable.DeleteDataColumn()
    End Sub

    Private Sub clbColumns_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        ' Starting the timer instead of calling EnabledControls directly defers the update to a
        ' later tick. ItemCheck is raised before the list applies the new check state, so an
        ' immediate call would still see the old state.
        timCtl.Start()
    End Sub

    ''' <summary>
    ''' One-shot tick: it refreshes control enabling once and then stops itself, so each timer start
    ''' produces exactly one EnabledControls call.
    ''' </summary>
    Private Sub timCtl_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timCtl.Tick
        ' The controller may not be assigned yet when the timer fires, so the update is skipped
        ' rather than failing.
        If Not IsNothing(m_cfrmLegendenTable) Then
            m_cfrmLegendenTable.EnabledControls()
        End If
        timCtl.Stop()
    End Sub

    Private Sub lsbColumns_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lsbColumns.SelectedIndexChanged
        ' Selection changes can fire while the list is being filled, before the controller is
        ' attached. Once it is attached, the selected column's data is loaded into the fields
        ' first, and only then is enabling recomputed against that data.
        If Not IsNothing(m_cfrmLegendenTable) Then
            m_cfrmLegendenTable.ShowFormTableDataBySelectedColumn()
            m_cfrmLegendenTable.EnabledControls()
        End If
    End Sub

    Private Sub cmdUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUp.Click
        ' The flag gives the direction: False moves the selected list entry up and True moves it
        ' down.
        m_cfrmLegendenTable.MoveListboxItem(False)
    End Sub

    Private Sub cmdDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDown.Click
        m_cfrmLegendenTable.MoveListboxItem(True)
    End Sub

    Private Sub cmdRename_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRename.Click
        m_cfrmLegendenTable.RenameTableDesignation()
    End Sub

    Private Sub cboDesignation_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDesignation.TextChanged

    End Sub

    Private Sub cboDesignation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboDesignation.Validating
        If Not IsNothing(m_cfrmLegendenTable) Then
            ' Runs when the designation combo box loses focus. e.Cancel is never set, so focus is
            ' always allowed to move on even if the designation is rejected.
            m_cfrmLegendenTable.DesignationValidating()
        End If
    End Sub

    Private Sub chkHeadline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHeadline.CheckedChanged
        ' CheckedChanged also fires when code sets Checked, so the parameterless validation here
        ' keeps the column controls consistent whenever any of the three row check boxes changes,
        ' whoever changed it.
        If Not IsNothing(m_cfrmLegendenTable) Then
            m_cfrmLegendenTable.RowSelectionValidating()
            m_cfrmLegendenTable.EnabledColumnControls()
        End If
    End Sub

    Private Sub chkHeadertexts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHeadertexts.CheckedChanged
        If Not IsNothing(m_cfrmLegendenTable) Then
            m_cfrmLegendenTable.RowSelectionValidating()
            m_cfrmLegendenTable.EnabledColumnControls()
        End If
    End Sub

    Private Sub chkDatalines_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDatalines.CheckedChanged
        If Not IsNothing(m_cfrmLegendenTable) Then
            m_cfrmLegendenTable.RowSelectionValidating()
            m_cfrmLegendenTable.EnabledColumnControls()
        End If
    End Sub

    ''' <summary>
    ''' Click fires only for user clicks and comes after CheckedChanged for a CheckBox. The row
    ''' index passed here (0 headline, 1 header texts, 2 data lines) tells the controller which row
    ''' kind the user just toggled, and the checkbox itself is handed on so the matching combo box
    ''' items can be updated.
    ''' </summary>
    Private Sub chkHeadline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHeadline.Click
        If Not IsNothing(m_cfrmLegendenTable) Then
            m_cfrmLegendenTable.RowSelectionValidating(0) 'Überschrift hinzugefügt
            m_cfrmLegendenTable.TableComboBoxItemsValidating(chkHeadline)
        End If
    End Sub

    Private Sub chkHeadertexts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHeadertexts.Click
        If Not IsNothing(m_cfrmLegendenTable) Then
            m_cfrmLegendenTable.RowSelectionValidating(1) 'Spaltenköpfe hinzugefügt
            m_cfrmLegendenTable.TableComboBoxItemsValidating(chkHeadertexts)
        End If
    End Sub

    Private Sub chkDatalines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDatalines.Click
        If Not IsNothing(m_cfrmLegendenTable) Then
            m_cfrmLegendenTable.RowSelectionValidating(2) 'Datenzeile hinzugefügt
            m_cfrmLegendenTable.TableComboBoxItemsValidating(chkDatalines)
        End If
    End Sub

    Private Sub tabRows_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tabRows.SelectedIndexChanged
        If Not IsNothing(m_cfrmLegendenTable) Then
            ' Switching tabs reloads the fields from the data of the row kind shown on the newly
            ' selected tab page.
            m_cfrmLegendenTable.ShowFormTableDataByTabPage()
        End If
    End Sub

    ''' <summary>
    ''' A change to the free text affects the designation list, so it goes to
    ''' DesignationItemsValidating rather than TableItemsValidating.
    ''' </summary>
    Private Sub txtText_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtText.Validated
        m_cfrmLegendenTable.DesignationItemsValidating()
    End Sub

    Private Sub txtColWidth_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtColWidth.Validated
        ' In TableItemsValidating calls, True as second argument is used for column, text and data
        ' fields such as the column width, and False for table-wide values such as layer, overall
        ' width and height, row count, colour and row heights.
        m_cfrmLegendenTable.TableItemsValidating(txtColWidth, True)
    End Sub

    Private Sub cboLayer_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cboLayer.Validated
        m_cfrmLegendenTable.TableItemsValidating(cboLayer, False)
    End Sub

    Private Sub chkHeadline_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHeadline.Validated

    End Sub

    Private Sub chkHeadertexts_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHeadertexts.Validated

    End Sub

    Private Sub chkDatalines_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDatalines.Validated

    End Sub

    Private Sub txtWidth_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtWidth.Validated
        ' Table-wide dimension: validated with the second flag False, the same as the other
        ' overall size and row count fields.
        m_cfrmLegendenTable.TableItemsValidating(txtWidth, False)
    End Sub

    Private Sub txtHeight_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtHeight.Validated
        m_cfrmLegendenTable.TableItemsValidating(txtHeight, False)
    End Sub

    Private Sub txtRowCount_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtRowCount.Validated
        m_cfrmLegendenTable.TableItemsValidating(txtRowCount, False)
    End Sub

    Private Sub cboColor_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cboColor.Validated
        m_cfrmLegendenTable.TableItemsValidating(cboColor, False)
    End Sub

    Private Sub txtRowHeightHl_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtRowHeightHl.Validated
        m_cfrmLegendenTable.TableItemsValidating(txtRowHeightHl, False)
    End Sub

    Private Sub txtRowHeightHt_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtRowHeightHt.Validated
        m_cfrmLegendenTable.TableItemsValidating(txtRowHeightHt, False)
    End Sub

    Private Sub txtRowHeightDl_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtRowHeightDl.Validated
        m_cfrmLegendenTable.TableItemsValidating(txtRowHeightDl, False)
    End Sub

    Private Sub txtColWidth_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub txtTextHeight_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtTextHeight.Validated
        ' Text-row formatting fields all pass True, the same flag as the column width.
        m_cfrmLegendenTable.TableItemsValidating(txtTextHeight, True)
    End Sub

    Private Sub cboTextColor_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cboTextColor.Validated
        m_cfrmLegendenTable.TableItemsValidating(cboTextColor, True)
    End Sub

    Private Sub cboTextStyle_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cboTextStyle.Validated
        m_cfrmLegendenTable.TableItemsValidating(cboTextStyle, True)
    End Sub

    Private Sub cboTextAlig_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cboTextAlig.Validated
        m_cfrmLegendenTable.TableItemsValidating(cboTextAlig, True)
    End Sub

    Private Sub txtDataHeight_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtDataHeight.Validated
        ' Data-row formatting fields also pass True.
        m_cfrmLegendenTable.TableItemsValidating(txtDataHeight, True)
    End Sub

    Private Sub cboDataColor_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cboDataColor.Validated
        m_cfrmLegendenTable.TableItemsValidating(cboDataColor, True)
    End Sub

    Private Sub cboDataStyle_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cboDataStyle.Validated
        m_cfrmLegendenTable.TableItemsValidating(cboDataStyle, True)
    End Sub

    Private Sub cboDataAlig_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cboDataAlig.Validated
        m_cfrmLegendenTable.TableItemsValidating(cboDataAlig, True)
    End Sub

    Private Sub cboDataType_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cboDataType.Validated
        m_cfrmLegendenTable.TableItemsValidating(cboDataType, True)
    End Sub

    Private Sub cmdCreate_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Calls the designation check with an explicit False, unlike the parameterless calls made
        ' from the designation combo box.
        m_cfrmLegendenTable.DesignationValidating(False)
    End Sub

    Private Sub cmdDelContext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelContext.Click
        ' Removes the stored table properties through the controller. The form itself stays open.
        m_cfrmLegendenTable.DeleteTableProperties()
    End Sub

    Private Sub cmdSpeichern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSpeichern.Click
        ' Writes the current properties to the database without closing the form and without
        ' changing ReturnValue.
        m_cfrmLegendenTable.SaveTablePropertiesIntoDb()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        ' Saving comes before setting ReturnValue and closing, so when the caller sees 2 the
        ' properties have already been written.
        m_cfrmLegendenTable.SaveTablePropertiesIntoDb()
        m_cfrmLegendenTable.ReturnValue = 2
        Me.Close()
    End Sub

    Private Sub cmdAbbruch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAbbruch.Click
        ' Closes without saving and leaves ReturnValue as it was, so the caller can tell cancel
        ' apart from 1 (location) and 2 (OK).
        Me.Close()
    End Sub

    Private Sub txtTitle_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtTitle.Validated
        ' Title fields pass True, True; the third argument appears only in these five title
        ' handlers.
        m_cfrmLegendenTable.TableItemsValidating(txtTitle, True, True)
    End Sub

    Private Sub txtTitleHeight_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtTitleHeight.Validated
        m_cfrmLegendenTable.TableItemsValidating(txtTitleHeight, True, True)
    End Sub

    Private Sub cboTitleColor_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cboTitleColor.Validated
        m_cfrmLegendenTable.TableItemsValidating(cboTitleColor, True, True)
    End Sub

    Private Sub cboTitleAlig_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cboTitleAlig.Validated
        m_cfrmLegendenTable.TableItemsValidating(cboTitleAlig, True, True)
    End Sub

    Private Sub cboTitleStyle_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles cboTitleStyle.Validated
        m_cfrmLegendenTable.TableItemsValidating(cboTitleStyle, True, True)
    End Sub

    Private Sub cboDesignation_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDesignation.SelectedIndexChanged
        ' Choosing another designation triggers the same check as leaving the combo box, so
        ' selecting from the list and typing then tabbing away take the same path.
        m_cfrmLegendenTable.DesignationValidating()
    End Sub

    Private Sub cmdLocation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLocation.Click
        ' ReturnValue 1 tells the caller to go on to picking a location. Unlike OK, nothing is
        ' saved to the database here before the form closes.
        m_cfrmLegendenTable.ReturnValue = 1
        Me.Close()
    End Sub
End Class
