''' <summary>
''' The form passes nearly every user action to the CfrmLayoutDetails object held in
''' m_cfrmLayDetails, which does the work on layouts, viewports, map areas, rotation, extents,
''' attribute values and saving. The form holds almost no state of its own. Its handlers mostly just
''' route events to that object, so it must be assigned before the form receives any event. Controls
''' whose names end in C call the same methods as their counterparts without the suffix. Only the
''' Button2 handler and the tglBorderC toggle sync act directly on controls or the drawing. Closing
''' runs validation and then stores the form settings.
''' </summary>
Public Class frmLayoutDetails

    ''' <summary>
    ''' Public so the creating code can set it. Every handler uses it without a null check, so an
    ''' unset field raises an exception on the first event.
    ''' </summary>
    Public m_cfrmLayDetails As CfrmLayoutDetails


    Private Sub frmLayoutDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmLayoutDetails_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The Yes/No/Cancel button set offers three answers. e.Cancel is passed in so the
        ' validation step can work with the pending close request.
        m_cfrmLayDetails.ValidateData(MessageBoxButtons.YesNoCancel, e.Cancel)
        ' Runs whatever ValidateData did, including when the close ends up cancelled.
        basRessourcen.SaveFormsettings(Me)
    End Sub


    Private Sub lstViewports_MouseClick(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub cboMStab_Validated(sender As Object, e As EventArgs) Handles cboMStab.Validated
        ' Validated fires only after focus leaves the box and validation succeeded, so a typed
        ' scale is processed once on leaving rather than on each keystroke.
        m_cfrmLayDetails.CboMStabValidated()
    End Sub

    Private Sub cmdAbbruch_Click(sender As Object, e As EventArgs) Handles cmdAbbruch.Click
        m_cfrmLayDetails.CloseForm()
    End Sub

    Private Sub tabDetails_Selected(sender As Object, e As TabControlEventArgs) Handles tabDetails.Selected
        ' A tab switch also raises SelectedIndexChanged, handled further down, so two controller
        ' methods run for one switch.
        m_cfrmLayDetails.ShowTabValues()
    End Sub

    Private Sub cmdHilfe_Click(sender As Object, e As EventArgs) Handles cmdHilfe.Click
        m_cfrmLayDetails.ShowHLP()
    End Sub

    Private Sub cboLayout_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboLayout.SelectedValueChanged
        ' SelectedValueChanged also fires when the selection is set in code, so ChangeLayoutByName
        ' runs on programmatic changes too.
        m_cfrmLayDetails.ChangeLayoutByName()
    End Sub

    Private Sub cmdMove_Click(sender As Object, e As EventArgs) Handles cmdMove.Click
        m_cfrmLayDetails.MapArea()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        m_cfrmLayDetails.DeleteViewport()
    End Sub

    Private Sub tglSpace_Click(sender As Object, e As EventArgs) Handles tglSpace.Click
        m_cfrmLayDetails.ChangeActiveSpace()
    End Sub

    Private Sub cmdAngle_Click(sender As Object, e As EventArgs) Handles cmdAngle.Click
        m_cfrmLayDetails.MapRotation()
    End Sub

    Private Sub cmdMapLimits_Click(sender As Object, e As EventArgs) Handles cmdMapLimits.Click
        m_cfrmLayDetails.MapExtensions()
    End Sub

    Private Sub cmdLimits_Click(sender As Object, e As EventArgs) Handles cmdLimits.Click
        m_cfrmLayDetails.DocExtensions()
    End Sub

    Private Sub tglBorder_Click(sender As Object, e As EventArgs) Handles tglBorder.Click
        m_cfrmLayDetails.VisibleViewportPolylines()
    End Sub

    Private Sub lstViewports_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles lstViewports.ItemSelectionChanged
        ' ItemSelectionChanged fires once per item whose state changes. Moving the selection from
        ' one viewport to another raises it twice, once for the deselected item and once for the
        ' selected one, so EnableControls runs twice.
        m_cfrmLayDetails.EnableControls()
    End Sub

    Private Sub lstViewports_BeforeLabelEdit(sender As Object, e As LabelEditEventArgs) Handles lstViewports.BeforeLabelEdit
    End Sub

    Private Sub lstViewports_AfterLabelEdit(sender As Object, e As LabelEditEventArgs) Handles lstViewports.AfterLabelEdit
        ' RenameViewport's return value becomes CancelEdit; True discards the typed label and
        ' restores the old text. e.Label is Nothing when the user leaves the label unchanged.
        e.CancelEdit = m_cfrmLayDetails.RenameViewport(e.Label)
    End Sub

    Private Sub cmdArea_Click(sender As Object, e As EventArgs) Handles cmdArea.Click
        m_cfrmLayDetails.CornerArea()
    End Sub

    Private Sub cmdActive_Click(sender As Object, e As EventArgs) Handles cmdActive.Click
        m_cfrmLayDetails.SetActiveViewport(True)
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' OK and the save button differ only in the Boolean given to SaveData.
        m_cfrmLayDetails.SaveData(True)
    End Sub

    Private Sub cmdSpeichern_Click(sender As Object, e As EventArgs) Handles cmdSpeichern.Click
        m_cfrmLayDetails.SaveData(False)
    End Sub

    Private Sub cmdPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlot.Click
    End Sub

    Private Sub dgvAttrib_CellValueChanged(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAttrib.CellValueChanged
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        m_cfrmLayDetails.Createbackup()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' A viewport must be selected first; without one the click does nothing.
        If Me.lstViewports.SelectedItems.Count > 0 Then
            ' The item's Name is used, not its displayed Text. Renaming via label edit changes
            ' Text, so the two can differ.
            Dim sName As String = Me.lstViewports.SelectedItems(0).Name
            AcadObj.Layout.SetViewportPlanPolylines(sName)
        End If
    End Sub

    Private Sub txtAngle_Validated(sender As Object, e As EventArgs) Handles txtAngle.Validated
        m_cfrmLayDetails.TxtAngleValidated()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

    End Sub

    Private Sub cmsLayouts_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsLayouts.Opening
        ' Opening fires just before the context menu appears, so the enabled state reflects the
        ' selection at that moment.
        m_cfrmLayDetails.EnableContextControls()
    End Sub

    Private Sub cmdMoveC_Click(sender As Object, e As EventArgs) Handles cmdMoveC.Click
        m_cfrmLayDetails.MapArea()
    End Sub

    Private Sub cmdAngleC_Click(sender As Object, e As EventArgs) Handles cmdAngleC.Click
        m_cfrmLayDetails.MapRotation()
    End Sub

    Private Sub cmdAreaC_Click(sender As Object, e As EventArgs) Handles cmdAreaC.Click
        m_cfrmLayDetails.CornerArea()
    End Sub

    Private Sub cmdMapLimitsC_Click(sender As Object, e As EventArgs) Handles cmdMapLimitsC.Click
        m_cfrmLayDetails.MapExtensions()
    End Sub

    Private Sub cmdLimitsC_Click(sender As Object, e As EventArgs) Handles cmdLimitsC.Click
        m_cfrmLayDetails.DocExtensions()
    End Sub

    Private Sub tglBorderC_Click(sender As Object, e As EventArgs) Handles tglBorderC.Click
        m_cfrmLayDetails.VisibleViewportPolylines()

        ' Keeps the main border toggle showing the same state as the context action: 0 becomes 1,
        ' and any other value becomes 0.
        If Me.tglBorder.ToggleValue = 0 Then
            Me.tglBorder.ToggleValue = 1
        Else
            Me.tglBorder.ToggleValue = 0
        End If
    End Sub

    Private Sub cmdActiveC_Click(sender As Object, e As EventArgs) Handles cmdActiveC.Click
        m_cfrmLayDetails.SetActiveViewport(True)
    End Sub

    Private Sub cmdDeleteC_Click(sender As Object, e As EventArgs) Handles cmdDeleteC.Click
        m_cfrmLayDetails.DeleteViewport()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim itm As ListViewItem
        ' Shows one message box per list item as Name;Text, so a list of five viewports opens five
        ' boxes in turn.
        For Each itm In Me.lstViewports.Items
            MessageBox.Show(itm.Name + ";" + itm.Text)
        Next
    End Sub

    Private Sub lstViewports_KeyDown(sender As Object, e As KeyEventArgs) Handles lstViewports.KeyDown
        ' The Delete key in the list does the same as both delete buttons.
        If e.KeyCode = Keys.Delete Then
            m_cfrmLayDetails.DeleteViewport()
        End If
    End Sub

    Private Sub cmdUpdate_Click(sender As Object, e As EventArgs) Handles cmdUpdate.Click
        m_cfrmLayDetails.UpdateByModelPolyline()
    End Sub

    Private Sub cmdUpdateC_Click(sender As Object, e As EventArgs) Handles cmdUpdateC.Click
        m_cfrmLayDetails.UpdateByModelPolyline()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        MsgBox("ok")
    End Sub

    Private Sub cmdSelect_Click(sender As Object, e As EventArgs) Handles cmdSelect.Click
        m_cfrmLayDetails.GetAttribValueByText()
    End Sub

    Private Sub cmdDbConnection_Click(sender As Object, e As EventArgs) Handles cmdDbConnection.Click
        m_cfrmLayDetails.StartDataQuery()
    End Sub

    Private Sub tabDetails_TabIndexChanged(sender As Object, e As EventArgs) Handles tabDetails.TabIndexChanged

    End Sub

    Private Sub tabDetails_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabDetails.SelectedIndexChanged
        ' Fires on each tab switch, alongside the Selected handler above.
        m_cfrmLayDetails.UpdateStempelValues()
    End Sub

    Private Sub cmdMapNames_Click(sender As Object, e As EventArgs) Handles cmdMapNames.Click
        Me.m_cfrmLayDetails.UpdateMapNameValues()
    End Sub

    ''' <summary>
    ''' One handler serves both buttons, so they cannot differ in behaviour.
    ''' </summary>
    Private Sub cmdMultipleC_Click(sender As Object, e As EventArgs) Handles cmdMultipleC.Click, cmdMultiple.Click
        m_cfrmLayDetails.UpdateMultipleLayouts()
    End Sub


    Private Sub cmdLastValues_Click(sender As Object, e As EventArgs) Handles cmdLastValues.Click
        m_cfrmLayDetails.GetLastAttribValues()
    End Sub

    Private Sub cboFormat_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

End Class
