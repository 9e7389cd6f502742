' Drives the layout details dialog. It creates the form, fills its viewport list and attribute
' grid from the active CAD layout in AcadObj.Layout, and turns button and editor events into calls
' on that layout. Each viewport row keeps the viewport handle in ListViewItem.Name, and most
' actions address the CAD viewport through the first selected row's Name. Picking in the drawing
' works by storing Jig* values on AcadObj.Layout and closing the form; the next OpenForm call
' applies the pending action, clears it, reselects the affected row or attribute cell and shows
' the dialog again. Attribute values can be saved to and reloaded from a values file per options
' id, and an optional data connection file next to the Stempel block can fill them from a query.
Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data
Imports Belnotor.Applications.PMplus.Wizard
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.Controls.ExtendedMessageBox
Imports Belnotor.Applications.Controls.ExtendedDialog
Imports System.IO
Imports Belnotor.Applications.PMplus.Common.frmPdfViewer

Public Class CfrmLayoutDetails
    ''' <summary>
    ''' The dialog this controller fills. The constructor gives it a back-reference to this
    ''' instance.
    ''' </summary>
    Private mfrmLayDetails As frmLayoutDetails
    ''' <summary>
    ''' Handle of the viewport currently marked active. EnableControls compares the selected row's
    ''' Name with it to disable cmdActive when the active viewport is already selected.
    ''' </summary>
    Private m_activeVpRef As String = String.Empty
    ''' <summary>
    ''' Handle of the viewport a jig action was started on. FillData reselects the row with this
    ''' Name after a reload and then clears it.
    ''' </summary>
    Private m_jigVpRef As String = String.Empty
    ''' <summary>
    ''' Attribute grid row that receives text picked by the ObjAttributText jig. -1 means no row is
    ''' pending, and SetAttributesValues ignores it then.
    ''' </summary>
    Private m_jigAttRowInx As Integer = -1
    ''' <summary>
    ''' Text read from the picked drawing entity. SetAttributesValues writes it into the pending
    ''' grid row once, and OpenForm clears it before showing the dialog.
    ''' </summary>
    Private m_jigAttText As String = String.Empty
    ''' <summary>
    ''' Created on first use by SaveData or GetLastAttribValues, then shared so both work on the
    ''' same attribute values file object.
    ''' </summary>
    Private m_attribValues As AttributeValues = Nothing
    ''' <summary>
    ''' Data connection file path worked out by FillAttributeData from the Stempel block name.
    ''' StartDataQuery reads it and checks that it exists.
    ''' </summary>
    Private m_dbFile As String
    ''' <summary>
    ''' Holds the attributes tab page so FillAttributeData can remove it from the tab control and
    ''' add it back later. Without this reference a removed page could not be restored.
    ''' </summary>
    Private m_attTabPage As TabPage
    ''' <summary>
    ''' Initialisierung des Layout Fensters
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        On Error GoTo L0
        ' On any failure in this block, the On Error handler at L0 shows the error text, and later
        ' members may then meet a form that is only partly set up.
        mfrmLayDetails = New frmLayoutDetails()
        mfrmLayDetails.m_cfrmLayDetails = Me

        'ToggleControl für Viewportbereich aufbauen und verbinden
        mfrmLayDetails.tglSpace.AddToggleTag(4130)
        mfrmLayDetails.tglSpace.AddToggleTag(4131)

        'ToggleControl für den Viewportrahmen 
        mfrmLayDetails.tglBorder.AddToggleTag(4135)
        mfrmLayDetails.tglBorder.AddToggleTag(4136)

        ' The designer form needs at least two tab pages here, since index 1 is taken as the
        ' attributes page.
        m_attTabPage = mfrmLayDetails.tabDetails.TabPages(1)
        Exit Sub
L0:
        Interaction.MsgBox(ErrorToString())
    End Sub
    ''' <summary>
    ''' Initialisierung und Ladedaten für den Layoutdialog
    ''' </summary>
    ''' <remarks></remarks>
    Public Function OpenForm() As Boolean
        ' Default entry point. It fills the dialog completely before showing it.
        Return OpenForm(True)
    End Function
    ''' <summary>
    ''' With startForm False the pending jig action is still applied and the dialog is shown, but
    ''' the layout list, grids and toggles keep their current contents.
    ''' </summary>
    Public Function OpenForm(ByVal startForm As Boolean) As Boolean
        Dim ReadAttrib As Boolean = False

        Try
            ' A jig action is pending when MapJigAction, CornerArea or GetAttribValueByText stored
            ' one and closed the form. Area and rotation moves update the viewport from its model
            ' polyline and then redraw the plan polylines for JigViewportRef.
            Select Case AcadObj.Layout.JigAction
                Case CLayout.ObjectAction.ObjAreaArea
                    OpenForm = AcadObj.Layout.UpdateByPolyline(AcadObj.Layout.JigViewportRef, False)
                    OpenForm = AcadObj.Layout.SetViewportPlanPolylines(AcadObj.Layout.JigViewportRef)
                Case CLayout.ObjectAction.ObjRotation
                    OpenForm = AcadObj.Layout.UpdateByPolyline(AcadObj.Layout.JigViewportRef, False)
                    OpenForm = AcadObj.Layout.SetViewportPlanPolylines(AcadObj.Layout.JigViewportRef)
                ' Corner picking sets the viewport area from two prompted points, refreshes the
                ' selected row's columns and redraws the plan polylines. Each result replaces the
                ' one before, so only the last call decides the return value.
                Case CLayout.ObjectAction.ObjCorners
                    OpenForm = AcadObj.Layout.SetViewportArea(AcadObj.Layout.JigViewportRef, AcadObj.Layout.JigPrompt, AcadObj.Layout.JigPromptSecond)
                    OpenForm = UpdateViewportData()
                    OpenForm = AcadObj.Layout.SetViewportPlanPolylines(AcadObj.Layout.JigViewportRef)
                ' The picked text and target row are kept in fields and the attributes tab (index
                ' 1) is selected. SetAttributesValues writes the text into that row later in this
                ' method.
                Case CLayout.ObjectAction.ObjAttributText
                    m_jigAttText = AcadObj.Layout.GetTextByEntity(True)
                    mfrmLayDetails.tabDetails.SelectedIndex = 1
                    m_jigAttRowInx = AcadObj.Layout.JigWizadPage
            End Select
            ' The jig viewport handle is copied before ClearJigData so FillData can reselect that
            ' row.
            m_jigVpRef = AcadObj.Layout.JigViewportRef
            ReadAttrib = True
            ' The attribute table is read from the block only when no jig action was pending.
            ' After a jig, the in-memory table keeps the values already edited in the grid.
            If Not (AcadObj.Layout.JigAction = CLayout.ObjectAction.NoObjects) Then
                ReadAttrib = False
            End If
            ' Called before the form is shown, so closing and reopening the dialog does not repeat
            ' the same jig action.
            AcadObj.Layout.ClearJigData()

            If startForm Then
                'Füll die Layoutliste mit vorhandenen Layouts
                FillLayoutListeToComboBox(mfrmLayDetails.cboLayout)
                'Hole den Namen des aktiven Layouts und schreibe diesen in die Combobox Layout
                mfrmLayDetails.cboLayout.Text = AcadObj.Layout.Bezeichnung

                Dim ls As New List(Of String)
                ls.Add("3300")
                ls.Add("3301")
                mfrmLayDetails.dgvAttrib.SetColumnTagList(ls)

                'Hole alle Ressourcen für Texte bzw. Tooltips
                GetFormResStrings(mfrmLayDetails)

                'Fülle die Controls mit Wertehalter 
                OpenForm = FillAttributeData(ReadAttrib)

                ' The scale combo becomes the in-place editor for list column 2 and the angle text
                ' box for column 5. CboMStabValidated and TxtAngleValidated write the edited
                ' values back.
                FillMStabComboBox(mfrmLayDetails.cboMStab, True)
                mfrmLayDetails.lstViewports.AddSubitemControl(2, mfrmLayDetails.cboMStab)

                mfrmLayDetails.lstViewports.AddSubitemControl(5, mfrmLayDetails.txtAngle)

                mfrmLayDetails.tglSpace.ToggleValue = AcadObj.ActiveSpace

                ' Order matters. The attribute table is loaded first, FillData rebuilds the list
                ' and reselects the jig row, FillActiveViewport binds the grid and marks the
                ' active row, ShowTabValues adjusts visibility, and SetAttributesValues fills the
                ' picked text last, after the grid is bound.
                OpenForm = FillInitListViewData()
                OpenForm = FillData()
                OpenForm = FillActiveViewport(True)
                OpenForm = ShowTabValues()
                'Öffne die Bildschirmblockmaske
                OpenForm = SetAttributesValues()
            End If

            ' The pending attribute row and text are cleared here, so a later open without a jig
            ' does not write them again.
            m_jigAttRowInx = -1
            m_jigAttText = String.Empty
            ' Modal call. Code after it runs only once the form is closed, for example by a jig
            ' starter method or by SaveData.
            mfrmLayDetails.ShowDialog()

        Catch ex As System.Exception
            ' Every method here returns True on failure and False on success. For example,
            ' FillActiveViewport and SetActiveViewport rebind the grid only when the CAD call
            ' returned False.
            OpenForm = True
            m_activeVpRef = String.Empty
            AcadObj.Layout.ClearJigData()
            Interaction.MsgBox(ErrorToString())
        End Try
    End Function
    ''' <summary>
    ''' Closes the dialog. It returns True only if Close throws, otherwise the default False.
    ''' </summary>
    Public Function CloseForm() As Boolean
        Try
            mfrmLayDetails.Close()

        Catch ex As System.Exception
            CloseForm = True
        End Try
    End Function
    ''' <summary>
    ''' Moves the grid cursor to the row picked through the attribute jig and writes the picked text
    ''' into its "value" cell. A row index outside the grid leaves the grid unchanged. cmdSelect is
    ''' enabled only when the grid has rows.
    ''' </summary>
    Private Function SetAttributesValues() As Boolean
        SetAttributesValues = False
        Try
            If (mfrmLayDetails.dgvAttrib.Rows.Count > 0) Then
                ' For example, with m_jigAttRowInx = 3 the grid needs at least 4 rows before row 3
                ' is touched.
                If m_jigAttRowInx > -1 AndAlso (mfrmLayDetails.dgvAttrib.Rows.Count > m_jigAttRowInx) Then
                    'Wenn die Wizardbox aktiv ist, verschiebe den Cursor in die Attributsliste und übertrage die Daten aus dem Text.
                    mfrmLayDetails.dgvAttrib.CurrentCell = mfrmLayDetails.dgvAttrib.Rows(m_jigAttRowInx).Cells("value")
                    If Not m_jigAttText = String.Empty Then
                        mfrmLayDetails.dgvAttrib.Rows(m_jigAttRowInx).Cells("value").Value = m_jigAttText
                        m_jigAttText = String.Empty
                    End If
                End If
                mfrmLayDetails.cmdSelect.Enabled = True
            Else
                mfrmLayDetails.cmdSelect.Enabled = False
            End If

        Catch ex As System.Exception
            SetAttributesValues = True
        End Try
    End Function
    ''' <summary>
    ''' Asks the user whether changed Stempel attribute values should be saved, using the given
    ''' buttons, and saves them on Yes. The result is SaveAttribData's value on Yes and False
    ''' otherwise. An exception also returns False.
    ''' </summary>
    Public Function ValidateData(ByVal msgButton As MessageBoxButtons, ByRef cancel As Boolean) As Boolean
        ValidateData = False

        Try
            ' Checked only while no jig action is pending, so the question does not come up while
            ' the dialog is being rebuilt after a jig. Both operands of And are evaluated.
            If AcadObj.Layout.Stempel IsNot Nothing And AcadObj.Layout.JigAction = CLayout.ObjectAction.NoObjects Then
                Dim changed As Boolean = False
                AcadObj.Layout.Stempel.ValidateAttribData(changed)
                If changed Then
                    Dim m_res As New Resource(Config.Language)
                    Dim m_msgBox As New ExtendedMessageBox(m_res.StrResManager)
                    Dim res As DialogResult = m_msgBox.MsgBox(MessageType.Question, 4121, msgButton)
                    If res = Windows.Forms.DialogResult.Yes Then
                        ValidateData = AcadObj.Layout.Stempel.SaveAttribData()
                    End If
                End If
            End If

        Catch ex As System.Exception
            ValidateData = False
        End Try
    End Function
    ''' <summary>
    ''' Pushes the active viewport values into the blocks, saves the Stempel attributes, and stores
    ''' them in the attribute values file under the current options id so GetLastAttribValues can
    ''' restore them later. The form is closed only when closeForm is True.
    ''' </summary>
    Public Function SaveData(ByVal closeForm As Boolean) As Boolean
        Dim success As Boolean = False

        Try
            ' The success value from here is replaced by SaveAttribData's result whenever a
            ' Stempel exists.
            success = AcadObj.Layout.SetBlockValuesbyActiveViewport(True)
            If AcadObj.Layout.Stempel IsNot Nothing Then
                success = AcadObj.Layout.Stempel.SaveAttribData()
                Dim dct As Dictionary(Of String, String)
                dct = AcadObj.Layout.Stempel.GetAttributeDataTableDictionary()
                ' Lazily built from the configured values file and the attribute list from
                ' resources. It is shared with GetLastAttribValues.
                If m_attribValues Is Nothing Then
                    m_attribValues = New AttributeValues(m_dataApp.AttributeValuesFile, FillAttributeList(GetResObject), True)
                End If
                ' Values are keyed by Def.Optionen.OptionsId, so each options set keeps its own
                ' last saved attributes.
                m_attribValues.SetAttributeValues(Def.Optionen.OptionsId, dct)
                m_attribValues.WriteAttributeValues()
            End If

            If closeForm Then
                mfrmLayDetails.Close()
            End If

        Catch ex As System.Exception
            success = True
        End Try

        SaveData = success
    End Function
    Public Function ShowHLP() As Boolean
        ShowHelp(DocItem.layoutdetails)
    End Function
    ''' <summary>
    ''' Shows the active viewport text and, only while the attributes tab is selected, writes the
    ''' active viewport values into the blocks.
    ''' </summary>
    Public Function UpdateStempelValues() As Boolean
        UpdateStempelValues = False

        Try
            mfrmLayDetails.txtActivPV.Visible = True
            If mfrmLayDetails.tabDetails.SelectedTab.Name = "Attributes" Then
                UpdateStempelValues = AcadObj.Layout.SetBlockValuesbyActiveViewport(True)
            End If

        Catch ex As System.Exception
            UpdateStempelValues = True
        End Try
    End Function
    ''' <summary>
    ''' Reverse of SaveData. It loads the values stored under the current options id into a
    ''' dictionary taken from the Stempel, then writes that dictionary back into the Stempel
    ''' attribute table. The return value comes from GetAttributeValues.
    ''' </summary>
    Public Function GetLastAttribValues() As Boolean
        GetLastAttribValues = False

        Try
            If AcadObj.Layout.Stempel IsNot Nothing Then
                Dim dct As Dictionary(Of String, String)
                dct = AcadObj.Layout.Stempel.GetAttributeDataDictionary()
                If m_attribValues Is Nothing Then
                    m_attribValues = New AttributeValues(m_dataApp.AttributeValuesFile, FillAttributeList(GetResObject), True)
                End If
                ' dct is filled in place by GetAttributeValues and then handed to
                ' SetAttributeDataTableByDictionary. Both calls must run in this order.
                GetLastAttribValues = m_attribValues.GetAttributeValues(Def.Optionen.OptionsId, dct)
                AcadObj.Layout.Stempel.SetAttributeDataTableByDictionary(dct)
            End If

        Catch ex As System.Exception
            GetLastAttribValues = True
        End Try
    End Function
    ''' <summary>
    ''' Asks for X and Y overlap values in a modal dialog and, if it was confirmed, applies them to
    ''' the map name blocks of the active viewport. An info message follows a False result and a
    ''' warning follows True.
    ''' </summary>
    Public Function UpdateMapNameValues() As Boolean
        UpdateMapNameValues = False

        Try
            Dim mapLaps As New frmMapLaps
            Dim value1 As Double = 0
            Dim value2 As Double = 0

            mapLaps.ShowDialog()
            If mapLaps.ReturnValue Then
                value1 = mapLaps.LapValueX
                value2 = mapLaps.LapValueY
                UpdateMapNameValues = AcadObj.Layout.SetMapBlockValuesByActiveViewport(value1, value2)
                Dim m_res As New Resource(Config.Language)
                If Not UpdateMapNameValues Then
                    Dim m_msgBox As New ExtendedMessageBox(m_res.StrResManager)
                    m_msgBox.MsgBox(MessageType.Info, 5195)
                Else
                    Dim m_msgBox As New ExtendedMessageBox(m_res.StrResManager)
                    m_msgBox.MsgBox(MessageType.Warning, 5196)
                End If
            End If
            ' The dialog is disposed here only when no exception was raised before this point.
            mapLaps.Dispose()
            mapLaps = Nothing

        Catch ex As System.Exception
            UpdateMapNameValues = True
        End Try
    End Function
    ''' <summary>
    ''' Switches the list and the grid with the selected tab. The viewport buttons are visible only
    ''' on the "Viewports" tab. A tab with any other name leaves the list and grid visibility
    ''' unchanged and keeps the buttons visible.
    ''' </summary>
    Public Function ShowTabValues() As Boolean
        ShowTabValues = False

        Try
            Dim btnVisible As Boolean = True

            Select Case mfrmLayDetails.tabDetails.SelectedTab.Name
                Case "Viewports"
                    mfrmLayDetails.lstViewports.Visible = True
                    mfrmLayDetails.dgvAttrib.Visible = False
                    btnVisible = True
                Case "Attributes"
                    mfrmLayDetails.lstViewports.Visible = False
                    mfrmLayDetails.dgvAttrib.Visible = True
                    btnVisible = False
            End Select
            mfrmLayDetails.cmdMove.Visible = btnVisible
            mfrmLayDetails.cmdMultiple.Visible = btnVisible
            mfrmLayDetails.cmdAngle.Visible = btnVisible
            mfrmLayDetails.cmdMapLimits.Visible = btnVisible
            mfrmLayDetails.cmdLimits.Visible = btnVisible
            mfrmLayDetails.cmdArea.Visible = btnVisible
            mfrmLayDetails.tglBorder.Visible = btnVisible
            mfrmLayDetails.cmdActive.Visible = btnVisible
            mfrmLayDetails.cmdDelete.Visible = btnVisible
            mfrmLayDetails.cmdUpdate.Visible = btnVisible
            ' The context menu is attached only when the list has rows, so an empty list shows no
            ' menu.
            If mfrmLayDetails.lstViewports.Items.Count = 0 Then
                mfrmLayDetails.lstViewports.ContextMenuStrip = Nothing
            Else
                mfrmLayDetails.lstViewports.ContextMenuStrip = mfrmLayDetails.cmsLayouts
            End If

        Catch ex As System.Exception
            ShowTabValues = True
        End Try
    End Function

    ''' <summary>
    ''' Ändert das aktuelle Layout in CAD
    ''' </summary>
    ''' <remarks></remarks>
    Public Function ChangeLayoutByName() As Boolean
        ChangeLayoutByName = False

        Try
            ' Runs only when the combo text differs from the current layout name. ValidateData
            ' comes first so changed attributes of the old layout can be saved before switching,
            ' then the layout is activated in CAD, reloaded, and every view is refilled from it.
            If Not mfrmLayDetails.cboLayout.Text = AcadObj.Layout.Bezeichnung Then
                Dim changedLayout As Boolean = False
                Dim msgButton As Integer = MessageBoxButtons.YesNo
                ' The result of ValidateData is replaced by the later calls. changedLayout is
                ' passed but not read afterwards.
                ChangeLayoutByName = ValidateData(msgButton, changedLayout)
                AcadObj.Layout.SetActiveLayoutByName(mfrmLayDetails.cboLayout.Text)
                'Hole die Layout Infos 
                AcadObj.GetActiveLayout(mfrmLayDetails.cboLayout.Text)

                'Fülle die Controldaten entsprechend des gewählten Layouts
                ChangeLayoutByName = FillAttributeData(True)
                ChangeLayoutByName = FillData()
                ChangeLayoutByName = FillActiveViewport(True)
                ChangeLayoutByName = ShowTabValues()

                If Not (mfrmLayDetails.dgvAttrib.Rows.Count > 0) Then
                    mfrmLayDetails.cmdSelect.Enabled = False
                Else
                    mfrmLayDetails.cmdSelect.Enabled = True
                End If
            End If

        Catch ex As System.Exception
            ChangeLayoutByName = True
        End Try
    End Function
    ''' <summary>
    ''' Adds two placeholder rows named InitA and InitB, one per viewport type label, with "-" in
    ''' the other five columns. FillData later clears the list, so they are replaced by real
    ''' viewport rows.
    ''' </summary>
    Private Function FillInitListViewData() As Boolean
        Dim lvi As ListViewItem

        Try
            lvi = mfrmLayDetails.lstViewports.Items.Add("A")
            lvi.SubItems.Add(mfrmLayDetails.lblNameOV.Text)
            lvi.SubItems.Add("-")
            lvi.SubItems.Add("-")
            lvi.SubItems.Add("-")
            lvi.SubItems.Add("-")
            lvi.Name = "InitA"
            lvi.StateImageIndex = 0
            lvi = mfrmLayDetails.lstViewports.Items.Add("B")
            lvi.SubItems.Add(mfrmLayDetails.lblNamePV.Text)
            lvi.SubItems.Add("-")
            lvi.SubItems.Add("-")
            lvi.SubItems.Add("-")
            lvi.SubItems.Add("-")
            lvi.Name = "InitB"
            lvi.StateImageIndex = 0

            ' The list is grouped by column 1 (type label) in the order given by
            ' GetSortOrderbyTypes.
            mfrmLayDetails.lstViewports.SetGroups(1, GetSortOrderbyTypes)

        Catch ex As System.Exception
            FillInitListViewData = True
        End Try
    End Function
    ''' <summary>
    ''' Asks CAD for the active viewport in the blocks, stores its handle, shows its name, writes
    ''' its values into the blocks and marks its row. The grid is rebound to the Stempel attribute
    ''' table only when the block update returned False.
    ''' </summary>
    Private Function FillActiveViewport(ByVal updateValues As Boolean) As Boolean
        FillActiveViewport = False
        Dim activeVP As String

        Try
            mfrmLayDetails.txtActivPV.Text = String.Empty
            FillActiveViewport = AcadObj.Layout.GetActiveViewportByBlocks()

            activeVP = AcadObj.Layout.ActiveViewportObj.PViewportName
            m_activeVpRef = AcadObj.Layout.ActiveViewportObj.Handle
            mfrmLayDetails.txtActivPV.Text = mfrmLayDetails.lblActiveVP.Text & " " & activeVP
            FillActiveViewport = AcadObj.Layout.SetBlockValuesbyActiveViewport(updateValues)
            ' A missing Stempel here raises an exception, which is caught and returns True.
            If Not FillActiveViewport Then
                mfrmLayDetails.dgvAttrib.DataSourceVisualization(AcadObj.Layout.Stempel.AttribDt)
            End If

            RefreshStateIcons(activeVP)

        Catch ex As System.Exception
            FillActiveViewport = True
        End Try
    End Function
    ''' <summary>
    ''' Makes the first selected row the active viewport. With no selection, SelectedItems(0) throws
    ''' and True is returned.
    ''' </summary>
    Public Function SetActiveViewport(ByVal updateValues As Boolean) As Boolean
        SetActiveViewport = False

        Try
            m_activeVpRef = mfrmLayDetails.lstViewports.SelectedItems(0).Name
            SetActiveViewport = AcadObj.Layout.SetActiveViewportInBlocks(m_activeVpRef)
            mfrmLayDetails.txtActivPV.Text = mfrmLayDetails.lblActiveVP.Text & " " & mfrmLayDetails.lstViewports.SelectedItems(0).Text
            RefreshStateIcons(mfrmLayDetails.lstViewports.SelectedItems(0).Text)
            ' The selected row is now the active one, so activating it again is blocked, matching
            ' the rule in EnableControls.
            mfrmLayDetails.cmdActive.Enabled = False
            SetActiveViewport = AcadObj.Layout.SetBlockValuesbyActiveViewport(updateValues)
            If Not SetActiveViewport Then
                mfrmLayDetails.dgvAttrib.DataSourceVisualization(AcadObj.Layout.Stempel.AttribDt)
            End If

        Catch ex As System.Exception
            SetActiveViewport = True
        End Try
    End Function
    ''' <summary>
    ''' Gives state image 1 to every row whose text equals vpName and 0 to all others. Matching is
    ''' by display name, not handle, so two rows with the same name would both be marked.
    ''' </summary>
    Private Function RefreshStateIcons(ByVal vpName As String) As Boolean
        On Error Resume Next

        Dim lvi As ListViewItem
        For Each lvi In mfrmLayDetails.lstViewports.Items
            lvi.StateImageIndex = 0
            If lvi.Text = vpName Then
                lvi.StateImageIndex = 1
            End If
        Next
    End Function
    ''' <summary>
    ''' Rebuilds the viewport list from CAD. Sorting is removed first so rows are added in the order
    ''' of the sorted dictionary, and grouping is applied again at the end. Button states follow the
    ''' new selection.
    ''' </summary>
    Private Function FillData() As Boolean
        FillData = False

        Try
            mfrmLayDetails.lstViewports.DeleteSorting()
            mfrmLayDetails.lstViewports.Items.Clear()
            mfrmLayDetails.lstViewports.Sorting = SortOrder.None
            'Abfrage ob eine ViewportSammlung vorhanden ist!
            If AcadObj.Layout.ViewportExists() Then
                'Lese und Fülle die Daten
                Dim dctViewports As SortedDictionary(Of String, List(Of String))

                dctViewports = AcadObj.Layout.GetViewportSortedList()

                Dim vpValue As List(Of String)
                Dim lvi As ListViewItem, scLvi As ListViewItem = Nothing
                ' Each dictionary value is one viewport's column list in the layout
                ' FillViewportDataInListview expects.
                For Each vpValue In dctViewports.Values
                    lvi = FillViewportDataInListview(vpValue, Nothing)
                    ' The row whose handle matches the stored jig handle is remembered and
                    ' selected after the loop, so the user sees the viewport just edited.
                    If lvi IsNot Nothing AndAlso lvi.Name = m_jigVpRef Then
                        scLvi = lvi
                    End If
                Next
                If scLvi IsNot Nothing Then
                    scLvi.Selected = True
                End If
                ' Cleared even when no row matched, so a later refill does not select a stale
                ' viewport.
                m_jigVpRef = String.Empty
                mfrmLayDetails.lstViewports.SetGroups(1, GetSortOrderbyTypes)
            End If

            EnableControls()

        Catch ex As System.Exception
            FillData = True
        End Try
    End Function
    ''' <summary>
    ''' With lvItem Nothing a new row is created, otherwise the given row is updated. vpData uses
    ''' index 0 as name, 1 as type ("1" selects the lblNameOV label, anything else lblNamePV), 2 to
    ''' 5 as the scale and other columns, and 6 as the handle stored in Name. Any exception returns
    ''' Nothing.
    ''' </summary>
    Private Function FillViewportDataInListview(ByVal vpData As List(Of String), ByVal lvItem As ListViewItem) As ListViewItem
        Dim lvi As ListViewItem = Nothing

        Try
            If lvItem Is Nothing Then
                lvi = mfrmLayDetails.lstViewports.Items.Add(vpData(0))
                lvi.StateImageIndex = 0
            Else
                lvi = lvItem
            End If

            ' A row with only its own text is new and gets all five subitems. An existing row has
            ' its subitems overwritten and keeps the handle it already had.
            If lvi.SubItems.Count = 1 Then
                If vpData(1) = "1" Then
                    lvi.SubItems.Add(mfrmLayDetails.lblNameOV.Text)
                Else
                    lvi.SubItems.Add(mfrmLayDetails.lblNamePV.Text)
                End If
                lvi.SubItems.Add(vpData(2))
                lvi.SubItems.Add(vpData(3))
                lvi.SubItems.Add(vpData(4))
                lvi.SubItems.Add(vpData(5))
                GenerateLvItemTooltip(lvi, vpData(1))
                lvi.Name = vpData(6)
            Else
                If vpData(1) = "1" Then
                    lvi.SubItems(1).Text = mfrmLayDetails.lblNameOV.Text
                Else
                    lvi.SubItems(1).Text = mfrmLayDetails.lblNamePV.Text
                End If
                lvi.SubItems(2).Text = vpData(2)
                lvi.SubItems(3).Text = vpData(3)
                lvi.SubItems(4).Text = vpData(4)
                lvi.SubItems(5).Text = vpData(5)
                GenerateLvItemTooltip(lvi, vpData(1))
            End If

            ' Image key is O for type "1" and P otherwise, followed by 0 when column 4 is empty
            ' and 1 when it has text. For example, type "2" with a non-empty column 4 gives "P1".
            If vpData(1) = "1" Then
                If vpData(4) = "" Then
                    lvi.ImageKey = "O0"
                Else
                    lvi.ImageKey = "O1"
                End If
            Else
                If vpData(4) = "" Then
                    lvi.ImageKey = "P0"
                Else
                    lvi.ImageKey = "P1"
                End If
            End If

        Catch ex As System.Exception
            lvi = Nothing
        End Try

        FillViewportDataInListview = lvi
    End Function
    ''' <summary>
    ''' Decides whether the attributes tab exists. It is shown only when a Stempel with attributes
    ''' is present, and only then the table is read, if readAttrib is True. cmdMapNames is shown
    ''' only for blocks with map name attributes, and cmdDbConnection is enabled only when the
    ''' block's data connection file exists.
    ''' </summary>
    Private Function FillAttributeData(ByVal readAttrib As Boolean) As Boolean
        FillAttributeData = False

        Try
            Dim existAttrib As Boolean = False
            mfrmLayDetails.cmdMapNames.Visible = False
            If AcadObj.Layout.StempelExists Then
                If AcadObj.Layout.Stempel.AttributesExists Then
                    If AcadObj.Layout.Stempel.MapNamesAttributesExists Then
                        mfrmLayDetails.cmdMapNames.Visible = True
                    End If
                    existAttrib = True
                    If readAttrib Then
                        AcadObj.Layout.Stempel.ReadAttribDataTable(AcadObj.Layout)
                    End If
                Else
                    existAttrib = False
                End If
            Else
                existAttrib = False
            End If

            ' Index 0 is selected before removal so the tab control does not keep a removed page
            ' selected.
            If Not (existAttrib) Then
                mfrmLayDetails.tabDetails.SelectTab(0)
                mfrmLayDetails.tabDetails.TabPages.Remove(m_attTabPage)
            Else
                ' Adds the page back only when it is missing, so repeated calls do not add it
                ' twice.
                If mfrmLayDetails.tabDetails.TabPages.Count < 2 Then
                    mfrmLayDetails.tabDetails.TabPages.Add(m_attTabPage)
                End If
                mfrmLayDetails.cmdDbConnection.Enabled = False
                Dim typeBlock As String()
                Dim typeBlcDir As String
                If Not AcadObj.Layout.Stempel Is Nothing Then
                    ' The data file lives in a folder under Config.Daten named after the last
                    ' folder of the type entry's path, with the Stempel block name turned into a
                    ' .adc name by GetDbXmlFileName.
                    typeBlock = Def.GetTypenDictionary()(2)
                    typeBlcDir = Path.Combine(Config.Daten, Utils.GetLastFolderName(typeBlock(1)))
                    m_dbFile = GetDbXmlFileName(Path.Combine(typeBlcDir, AcadObj.Layout.Stempel.Blockname))
                    If File.Exists(m_dbFile) Then
                        mfrmLayDetails.cmdDbConnection.Enabled = True
                    End If
                End If
            End If
        Catch ex As System.Exception
            FillAttributeData = True
        End Try
    End Function
    ''' <summary>
    ''' Disables every viewport button when no row is selected, and enables them all otherwise. It
    ''' then applies the exceptions: no angle for object-type rows, no activating the already active
    ''' viewport. The border toggle is synchronised with the CAD visibility of the row's plan
    ''' polylines.
    ''' </summary>
    Public Function EnableControls() As Boolean
        Dim actvVP As Boolean = True
        Dim withBorder As Boolean = False

        EnableControls = False

        Try
            If mfrmLayDetails.lstViewports.SelectedItems.Count = 0 Then
                mfrmLayDetails.cmdMove.Enabled = False
                mfrmLayDetails.cmdMultiple.Enabled = False
                mfrmLayDetails.cmdAngle.Enabled = False
                mfrmLayDetails.cmdMapLimits.Enabled = False
                mfrmLayDetails.cmdLimits.Enabled = False
                mfrmLayDetails.cmdArea.Enabled = False
                mfrmLayDetails.tglBorder.Enabled = False
                mfrmLayDetails.cmdActive.Enabled = False
                mfrmLayDetails.cmdDelete.Enabled = False
                mfrmLayDetails.cmdUpdate.Enabled = False
            Else
                mfrmLayDetails.cmdMove.Enabled = True
                mfrmLayDetails.cmdMultiple.Enabled = True
                mfrmLayDetails.cmdAngle.Enabled = True
                mfrmLayDetails.cmdMapLimits.Enabled = True
                mfrmLayDetails.cmdLimits.Enabled = True
                mfrmLayDetails.cmdArea.Enabled = True
                mfrmLayDetails.tglBorder.Enabled = True
                mfrmLayDetails.cmdActive.Enabled = True
                mfrmLayDetails.cmdDelete.Enabled = True
                mfrmLayDetails.cmdUpdate.Enabled = True
                ' A row counts as an object-type viewport when column 1 shows the lblNameOV label,
                ' the same test UpdateMultipleLayouts uses.
                If mfrmLayDetails.lstViewports.SelectedItems.Item(0).SubItems.Item(1).Text = mfrmLayDetails.lblNameOV.Text Then
                    mfrmLayDetails.cmdAngle.Enabled = False
                End If
                ' withBorder is filled by the CAD call. When it is True the toggle is set to 0,
                ' otherwise to 1, matching VisibleViewportPolylines, where 0 means visible.
                EnableControls = AcadObj.Layout.VisibleStateViewportPlanPolylines(mfrmLayDetails.lstViewports.SelectedItems(0).Name, withBorder)
                If withBorder Then
                    If withBorder = actvVP Then mfrmLayDetails.tglBorder.ToggleValue = 0
                Else
                    mfrmLayDetails.tglBorder.ToggleValue = 1
                End If
                ' Selected row equals the active viewport handle, so the activate button stays
                ' off.
                If mfrmLayDetails.lstViewports.SelectedItems(0).Name = m_activeVpRef Then
                    mfrmLayDetails.cmdActive.Enabled = False
                End If
            End If

        Catch ex As System.Exception
            EnableControls = True
        End Try
    End Function
    ''' <summary>
    ''' Copies the enabled state, the visibility and the border toggle text of each toolbar button
    ''' to its context menu twin, so the menu shows the same choices as the buttons. Call it after
    ''' EnableControls and ShowTabValues so it copies their current results.
    ''' </summary>
    Public Function EnableContextControls() As Boolean
        EnableContextControls = False

        Try
            mfrmLayDetails.cmdMoveC.Enabled = mfrmLayDetails.cmdMove.Enabled
            mfrmLayDetails.cmdMultipleC.Enabled = mfrmLayDetails.cmdMultiple.Enabled
            mfrmLayDetails.cmdAngleC.Enabled = mfrmLayDetails.cmdAngle.Enabled
            mfrmLayDetails.cmdMapLimitsC.Enabled = mfrmLayDetails.cmdMapLimits.Enabled
            mfrmLayDetails.cmdLimitsC.Enabled = mfrmLayDetails.cmdLimits.Enabled
            mfrmLayDetails.cmdAreaC.Enabled = mfrmLayDetails.cmdArea.Enabled
            mfrmLayDetails.tglBorderC.Enabled = mfrmLayDetails.tglBorder.Enabled
            mfrmLayDetails.cmdActiveC.Enabled = mfrmLayDetails.cmdActive.Enabled
            mfrmLayDetails.cmdDeleteC.Enabled = mfrmLayDetails.cmdDelete.Enabled
            mfrmLayDetails.cmdUpdateC.Enabled = mfrmLayDetails.cmdUpdate.Enabled

            mfrmLayDetails.cmdMoveC.Visible = mfrmLayDetails.cmdMove.Visible
            mfrmLayDetails.cmdMultipleC.Visible = mfrmLayDetails.cmdMultiple.Visible
            ' The separator next to the multiple-layout item is shown and hidden with that item.
            mfrmLayDetails.tssMultiple.Visible = mfrmLayDetails.cmdMultiple.Visible
            mfrmLayDetails.cmdAngleC.Visible = mfrmLayDetails.cmdAngle.Visible
            mfrmLayDetails.cmdMapLimitsC.Visible = mfrmLayDetails.cmdMapLimits.Visible
            mfrmLayDetails.cmdLimitsC.Visible = mfrmLayDetails.cmdLimits.Visible
            mfrmLayDetails.cmdAreaC.Visible = mfrmLayDetails.cmdArea.Visible
            mfrmLayDetails.tglBorderC.Visible = mfrmLayDetails.tglBorder.Visible
            mfrmLayDetails.cmdActiveC.Visible = mfrmLayDetails.cmdActive.Visible
            mfrmLayDetails.cmdDeleteC.Visible = mfrmLayDetails.cmdDelete.Visible
            mfrmLayDetails.cmdUpdateC.Visible = mfrmLayDetails.cmdUpdate.Visible

            mfrmLayDetails.tglBorderC.Text = mfrmLayDetails.tglBorder.Text
        Catch ex As System.Exception
            EnableContextControls = True
        End Try
    End Function
    ''' <summary>
    ''' Groups must follow the alphabetical order of the two type labels. When the plan label
    ''' compares greater than the object label, for example "Plan" against "Object", the order is
    ''' Descending.
    ''' </summary>
    Private Function GetSortOrderbyTypes() As SortOrder
        Dim order As SortOrder = SortOrder.Ascending

        If String.Compare(mfrmLayDetails.lblNamePV.Text, mfrmLayDetails.lblNameOV.Text) = 1 Then 'B before A
            order = SortOrder.Descending
        End If

        GetSortOrderbyTypes = order
    End Function
    ''' <summary>
    ''' Tooltip is the type label followed by the row name, for example "Object: VP1" for type "1".
    ''' </summary>
    Private Function GenerateLvItemTooltip(ByVal lv As ListViewItem, ByVal subItmTxt As String) As Boolean
        GenerateLvItemTooltip = False

        Try

            If subItmTxt = "1" Then 'Object data
                lv.ToolTipText = mfrmLayDetails.lblNameOV.Text + ": " + lv.Text
            Else
                lv.ToolTipText = mfrmLayDetails.lblNamePV.Text + ": " + lv.Text
            End If

        Catch ex As System.Exception
            GenerateLvItemTooltip = True
        End Try
    End Function
#Region "ListViewFunctions"
    ''' <summary>
    ''' Hides the editor, shows its text in the edited cell, sets the viewport scale in CAD from the
    ''' combo's numeric value, and then applies the border toggle again, because the scale change
    ''' can affect the plan polylines.
    ''' </summary>
    Public Function CboMStabValidated() As Boolean
        CboMStabValidated = False
        Try
            mfrmLayDetails.cboMStab.Visible = False
            ' The cell shows the new text before CAD is updated, so it keeps that text even if the
            ' CAD update fails.
            mfrmLayDetails.lstViewports.CurrentSubitem.Text = mfrmLayDetails.cboMStab.Text
            CboMStabValidated = AcadObj.Layout.UpdateByScale(mfrmLayDetails.lstViewports.SelectedItems(0).Name, mfrmLayDetails.cboMStab.GetDoubleValue)
            CboMStabValidated = VisibleViewportPolylines()

        Catch ex As System.Exception
            CboMStabValidated = True
        End Try
    End Function
    Public Function TxtAngleValidated() As Boolean
        TxtAngleValidated = False
        Try
            mfrmLayDetails.txtAngle.Visible = False
            mfrmLayDetails.lstViewports.CurrentSubitem.Text = mfrmLayDetails.txtAngle.Text
            TxtAngleValidated = AcadObj.Layout.UpdateByAngle(mfrmLayDetails.lstViewports.SelectedItems(0).Name, Convert.ToDouble(mfrmLayDetails.txtAngle.Text))

        Catch ex As System.Exception
            TxtAngleValidated = True
        End Try
    End Function
    ''' <summary>
    ''' Asks for confirmation with the selected row's name filled into the message, and removes the
    ''' row only when the CAD delete returned False. Button states are refreshed whether or not
    ''' anything was deleted.
    ''' </summary>
    Public Function DeleteViewport() As Boolean
        DeleteViewport = False

        Try
            If mfrmLayDetails.lstViewports.SelectedItems.Count > 0 Then
                Dim doDelete As Boolean = False
                Dim msgres As New Resource(Config.Language)
                Dim msgBx As New ExtendedMessageBox(msgres.StrResManager)
                msgBx.ReplaceValue = mfrmLayDetails.lstViewports.SelectedItems(0).Text
                If msgBx.MsgBox(MessageType.Question, 4120) = Windows.Forms.DialogResult.Yes Then
                    doDelete = True
                End If

                msgres = Nothing
                If (doDelete) Then
                    DeleteViewport = AcadObj.Layout.DeleteViewport(mfrmLayDetails.lstViewports.SelectedItems(0).Name)
                    If Not DeleteViewport Then mfrmLayDetails.lstViewports.Items.Remove(mfrmLayDetails.lstViewports.SelectedItems(0))
                End If
            End If
            EnableControls()

        Catch ex As System.Exception
            DeleteViewport = True
        End Try
    End Function
    ''' <summary>
    ''' Renames the selected viewport unless the name already belongs to another viewport in the
    ''' drawing. In that case an error naming the viewport and its layout is shown and True is
    ''' returned. Renaming a viewport to its own current name is allowed.
    ''' </summary>
    Public Function RenameViewport(ByVal vpName As String) As Boolean
        RenameViewport = False

        Try
            AcadObj.Layout.Parent.GetViewportNames()
            Dim vpRef As String = String.Empty
            ' GetViewportNames refreshes the name-to-handle map first, so the check sees viewports
            ' added or renamed since the last lookup.
            If AcadObj.Layout.Parent.ViewportNames.ContainsKey(vpName) Then
                vpRef = AcadObj.Layout.Parent.ViewportNames.Item(vpName)
                Dim selRef As String = mfrmLayDetails.lstViewports.SelectedItems(0).Name
                Dim foundRef As String = vpRef
                If Not selRef = foundRef Then
                    Dim layRef As String = String.Empty
                    layRef = AcadObj.Layout.Parent.GetViewportObjectByHandle(vpRef).ParentRef
                    Dim layName As String = String.Empty

                    ' An empty parent reference leaves the layout name empty in the message.
                    If Not layRef = String.Empty Then layName = AcadObj.Layout.Parent.GetLayoutObjectByHandle(layRef).Bezeichnung
                    Dim msgres As New Resource(Config.Language)
                    Dim msgBx As New ExtendedMessageBox(msgres.StrResManager)

                    Dim vpType As New List(Of String)
                    vpType.Add(vpName)
                    vpType.Add(layName)
                    msgBx.ReplaceList = vpType

                    msgBx.MsgBox(MessageType.Error, 1509)
                    RenameViewport = True
                End If
            End If
            If Not RenameViewport Then AcadObj.Layout.UpdateByName(mfrmLayDetails.lstViewports.SelectedItems(0).Name, vpName)

        Catch ex As System.Exception
            RenameViewport = True
        End Try
    End Function
    Private Function SetViewportScaleText() As Boolean
        SetViewportScaleText = False
        Try
            ' The "0." format prints the scale rounded with no decimals, for example 1250.6 gives
            ' "1251".
            mfrmLayDetails.lstViewports.SelectedItems(0).SubItems(2).Text = AcadObj.Layout.Viewports(mfrmLayDetails.lstViewports.SelectedItems(0).Name).Scale.ToString("0.")

        Catch ex As System.Exception
            SetViewportScaleText = True
        End Try
    End Function
    ''' <summary>
    ''' Sets the plan polylines of the selected viewport visible when the border toggle is 0 and
    ''' hidden when it is 1. Nothing happens without a selection.
    ''' </summary>
    Public Function VisibleViewportPolylines() As Boolean
        VisibleViewportPolylines = False
        Try
            If mfrmLayDetails.lstViewports.SelectedItems.Count > 0 Then
                Dim setVisible As Boolean = False
                If mfrmLayDetails.tglBorder.ToggleValue = 0 Then
                    setVisible = True
                Else
                    setVisible = False
                End If
                VisibleViewportPolylines = AcadObj.Layout.VisibleViewportPlanPolylines(mfrmLayDetails.lstViewports.SelectedItems(0).Name, setVisible)
            End If

        Catch ex As System.Exception
            VisibleViewportPolylines = True
        End Try
    End Function
    ''' <summary>
    ''' The toggle value is assigned straight to the CAD active space. OpenForm sets the toggle from
    ''' that same property.
    ''' </summary>
    Public Function ChangeActiveSpace() As Boolean
        ChangeActiveSpace = False
        Try
            AcadObj.ActiveSpace = mfrmLayDetails.tglSpace.ToggleValue
        Catch ex As System.Exception
            ChangeActiveSpace = True
        End Try
    End Function
    ''' <summary>
    ''' Starts a move jig for the selected viewport's model area.
    ''' </summary>
    Public Function MapArea() As Boolean
        MapArea = MapJigAction(CLayout.ObjectAction.ObjAreaArea)
    End Function
    ''' <summary>
    ''' Starts a rotation jig for the selected viewport's model area.
    ''' </summary>
    Public Function MapRotation() As Boolean
        MapRotation = MapJigAction(CLayout.ObjectAction.ObjRotation)
    End Function
    ''' <summary>
    ''' Needs a selected viewport. Without one, the exception is caught, True is returned and
    ''' the dialog stays open.
    ''' </summary>
    Private Function MapJigAction(ByVal actionType As CLayout.ObjectAction) As Boolean
        Dim prompt As String = String.Empty

        MapJigAction = False

        Try
            'Viewportreferenze merken
            m_jigVpRef = mfrmLayDetails.lstViewports.SelectedItems(0).Name
            'Model Polyline automatisch anlegen
            AcadObj.Layout.SetModelPolyline(m_jigVpRef)

            ' SetModelPolyline runs first so the model objects for this viewport exist before
            ' their handles are read. If no handles come back, nothing is stored and the dialog
            ' stays open with False returned.
            Dim modelObjects As New List(Of String)
            modelObjects = AcadObj.Layout.GetViewportModelObjectRefs(m_jigVpRef)

            If Not modelObjects Is Nothing Then
                'Aktions Prompt bestimmen
                Select Case actionType
                    ' For a move all model objects are made visible. For a rotation only the first
                    ' handle is shown.
                    Case CLayout.ObjectAction.ObjAreaArea  ' Verschieben
                        AcadObj.VisibleObjectByHandles(modelObjects, True)
                        prompt = mfrmLayDetails.lblMove.Text
                    Case CLayout.ObjectAction.ObjRotation  ' Drehen
                        AcadObj.VisibleObjectByHandle(modelObjects(0), True)
                        prompt = mfrmLayDetails.lblRotate.Text
                End Select

                ' These values are read back by the next OpenForm call, which updates the viewport
                ' from the moved or rotated polyline.
                AcadObj.Layout.JigObjectHandles = modelObjects  'Liste der Objektreferenzen
                AcadObj.Layout.JigViewportRef = m_jigVpRef    'Merke die viewportreferenze
                AcadObj.Layout.JigAction = actionType ' Setze Anweisung für Jig
                AcadObj.Layout.JigPrompt = prompt
                AcadObj.SetActiveSpace(True)    'Modelspace aktivieren
                AcadObj.Layout.ZoomSizeByModelPolylines(m_jigVpRef)
                ' Closing the modal form hands control back to the caller of ShowDialog so the
                ' user can work in model space.
                mfrmLayDetails.Close()
            End If
        Catch ex As System.Exception
            MapJigAction = True
            AcadObj.Layout.ClearJigData()
        End Try
    End Function
    ''' <summary>
    ''' UpdateViewportData refreshes only the selected row's columns.
    ''' </summary>
    Public Function MapExtensions() As Boolean
        MapExtensions = False

        Try
            If mfrmLayDetails.lstViewports.SelectedItems.Count > 0 Then
                ' Order: set the area, refresh the list row, then redraw the plan polylines. Each
                ' result replaces the one before. True is returned when nothing is selected, and
                ' exceptions give True.
                MapExtensions = AcadObj.Layout.SetViewportMapExtentsArea(mfrmLayDetails.lstViewports.SelectedItems(0).Name)
                MapExtensions = UpdateViewportData()
                MapExtensions = AcadObj.Layout.SetViewportPlanPolylines(mfrmLayDetails.lstViewports.SelectedItems(0).Name)
            Else
                MapExtensions = True
            End If

        Catch ex As System.Exception
            MapExtensions = True
        End Try
    End Function
    Public Function DocExtensions() As Boolean
        DocExtensions = False

        Try
            If mfrmLayDetails.lstViewports.SelectedItems.Count > 0 Then
                ' Same sequence as MapExtensions, but sets the area from the document extents
                ' instead of the map extents.
                DocExtensions = AcadObj.Layout.SetViewportExtentsArea(mfrmLayDetails.lstViewports.SelectedItems(0).Name)
                DocExtensions = UpdateViewportData()
                DocExtensions = AcadObj.Layout.SetViewportPlanPolylines(mfrmLayDetails.lstViewports.SelectedItems(0).Name)
            Else
                DocExtensions = True
            End If

        Catch ex As System.Exception
            DocExtensions = True
        End Try
    End Function
    ''' <summary>
    ''' Startet den Bereichseckenvorgang
    ''' </summary>
    ''' <returns></returns>
    Public Function CornerArea() As Boolean
        Dim prompt1 As String
        Dim prompt2 As String


        CornerArea = False

        Try
            If mfrmLayDetails.lstViewports.SelectedItems.Count > 0 Then

                'Viewportreferenze merken
                m_jigVpRef = mfrmLayDetails.lstViewports.SelectedItems(0).Name

                'Lese Promptlabels aus
                prompt1 = mfrmLayDetails.lblFirstPrompt.Text
                prompt2 = mfrmLayDetails.lblSecondPrompt.Text

                'Setze den Jig Modus und übergib die Parameter
                AcadObj.Layout.JigViewportRef = m_jigVpRef    'Merke die viewportreferenze
                ' Only the prompts and target are stored here. The two corners are asked for
                ' later, and OpenForm applies them through SetViewportArea.
                AcadObj.Layout.JigAction = CLayout.ObjectAction.ObjCorners ' Setze Anweisung für Jig
                AcadObj.Layout.JigPrompt = prompt1
                AcadObj.Layout.JigPromptSecond = prompt2
                AcadObj.SetActiveSpace(True)    'Modelspace aktivieren
                mfrmLayDetails.Close()

            Else
                CornerArea = True
            End If

        Catch ex As System.Exception
            CornerArea = True
            AcadObj.Layout.ClearJigData()
        End Try
    End Function
    ''' <summary>
    ''' Writes the CAD model polyline info for the selected viewport into column 4, the column that
    ''' decides the O1/P1 image keys.
    ''' </summary>
    Private Function UpdateModelPolylineInfo() As Boolean
        UpdateModelPolylineInfo = False

        Try
            If mfrmLayDetails.lstViewports.SelectedItems.Count > 0 Then
                Dim vpName As String = mfrmLayDetails.lstViewports.SelectedItems(0).Name
                mfrmLayDetails.lstViewports.SelectedItems(0).SubItems(4).Text = AcadObj.Layout.GetModelPolylineInfoByViewportRef(vpName)
            End If

        Catch ex As System.Exception
            UpdateModelPolylineInfo = True
        End Try
    End Function
    ''' <summary>
    ''' Rereads the selected viewport from CAD and updates its row in place, keeping the row's
    ''' handle. A Nothing result leaves the row as it is.
    ''' </summary>
    Private Function UpdateViewportData() As Boolean
        'Fülle die Viewportdaten an die richtige Position
        UpdateViewportData = False
        Try
            If mfrmLayDetails.lstViewports.SelectedItems.Count > 0 Then
                Dim vpName As String = mfrmLayDetails.lstViewports.SelectedItems(0).Name
                Dim vpValue As List(Of String)
                'liest übergebene Viewportdaten
                vpValue = AcadObj.Layout.GetViewportData(vpName)
                If Not vpValue Is Nothing Then
                    'Schreibe Viewportdaten in den entsprechende Listview
                    FillViewportDataInListview(vpValue, mfrmLayDetails.lstViewports.SelectedItems(0))
                End If
            End If

        Catch ex As System.Exception
            UpdateViewportData = True
        End Try
    End Function
    ''' <summary>
    ''' Copies the selected viewport's model area to viewports of the same name and type in other
    ''' layouts chosen by the user. It needs a model polyline, and it shows an error when the
    ''' polyline is missing or no matching viewports exist.
    ''' </summary>
    Public Function UpdateMultipleLayouts() As Boolean
        UpdateMultipleLayouts = False

        Try
            If mfrmLayDetails.lstViewports.SelectedItems.Count > 0 Then
                Dim msgres As New Resource(Config.Language)
                Dim msgBx As New ExtendedMessageBox(msgres.StrResManager)
                Dim vpVpType As New List(Of String)
                Dim vpRef As String = mfrmLayDetails.lstViewports.SelectedItems(0).Name
                AcadObj.Layout.ExistsModelPolylineByViewportRef(vpRef)
                If AcadObj.Layout.ExistsModelPolylineByViewportRef(vpRef) Then
                    ' "1" is the object type code and "0" the plan code, matching index 1 of the
                    ' list data.
                    Dim vType As String = "0"
                    If mfrmLayDetails.lstViewports.SelectedItems(0).SubItems(1).Text = mfrmLayDetails.lblNameOV.Text Then
                        vType = "1"
                    End If
                    Dim vpName As String = mfrmLayDetails.lstViewports.SelectedItems(0).SubItems(0).Text

                    ' Values of this dictionary are the candidate viewport references, and they
                    ' are what the selection dialog returns. Keys are used only to remove unchosen
                    ' entries.
                    Dim lrefVpRefs As Dictionary(Of String, String) = AcadObj.Layout.GetViewportsByName(vpRef, vpName, vType)
                    Dim vpRefList = DataTools.ConvertStringDictionary(lrefVpRefs)
                    If UpdateMultipleLayouts = False And vpRefList.Count > 0 Then

                        Dim dctVpRefValues As Dictionary(Of String, List(Of String)) = AcadObj.LayoutDetailList(vpRefList)
                        Dim lslselection As New frmLayoutSelection
                        lslselection.AddLayoutListItems(dctVpRefValues)
                        lslselection.ShowDialog()
                        ' Nothing is applied unless the dialog was confirmed and at least one
                        ' layout is checked. Otherwise the dictionary is replaced by an empty one.
                        If lslselection.lvLayouts.CheckedItems.Count > 0 And lslselection.SelectMode Then
                            Dim kList As New List(Of String)
                            Dim fnd As Boolean = False
                            Dim selectedVpRefs As List(Of String) = lslselection.GetSelectedLayoutRefs()
                            ' Unchosen keys are collected first and removed in a second loop,
                            ' because removing keys while enumerating Keys would throw. For
                            ' example, with {k1→r1, k2→r2, k3→r3} and only r2 chosen, k1 and k3
                            ' are removed.
                            For Each lref In lrefVpRefs.Keys
                                fnd = False
                                If selectedVpRefs.Contains(lrefVpRefs(lref)) Then
                                    fnd = True
                                End If
                                If Not fnd Then kList.Add(lref)
                            Next
                            If kList.Count > 0 Then
                                For Each lref In kList
                                    lrefVpRefs.Remove(lref)
                                Next
                            End If

                        Else
                            lrefVpRefs = New Dictionary(Of String, String)
                        End If
                        lslselection.Dispose()
                        lslselection = Nothing
                        If lrefVpRefs.Count > 0 Then
                            ' The result is the number of viewports updated. A positive count is
                            ' shown in the info message, and zero or less gives the error message.
                            Dim result As Integer = AcadObj.Layout.SetModelAreaByPViewport(vpRef, lrefVpRefs)
                            If result > 0 Then
                                vpVpType = New List(Of String)
                                vpVpType.Add(result.ToString())
                                msgBx.ReplaceList = vpVpType
                                msgBx.MsgBox(MessageType.Info, 1517)
                            Else
                                msgBx.ReplaceList = Nothing
                                msgBx.MsgBox(MessageType.Error, 1518)
                            End If
                        End If
                    Else
                        vpVpType.Add(mfrmLayDetails.lstViewports.SelectedItems(0).Text)
                        msgBx.ReplaceList = vpVpType
                        msgBx.MsgBox(MessageType.Error, 1516)
                    End If


                Else
                    vpVpType.Add(mfrmLayDetails.lstViewports.SelectedItems(0).Text)
                    msgBx.ReplaceList = vpVpType
                    msgBx.MsgBox(MessageType.Error, 1515)


                End If
                msgBx = Nothing
            End If

        Catch ex As System.Exception
            UpdateMultipleLayouts = True
        End Try
    End Function

    ''' <summary>
    ''' Update des Viewports mit Hilfe seiner Model Polyline
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function UpdateByModelPolyline() As Boolean
        ' Needs a model polyline for the selected viewport. The viewport is updated from it, its
        ' row is refreshed and its plan polylines are redrawn. Without a polyline an error names
        ' the viewport.
        UpdateByModelPolyline = False

        Try
            If mfrmLayDetails.lstViewports.SelectedItems.Count > 0 Then
                Dim vpRef As String = mfrmLayDetails.lstViewports.SelectedItems(0).Name
                AcadObj.Layout.ExistsModelPolylineByViewportRef(vpRef)
                If AcadObj.Layout.ExistsModelPolylineByViewportRef(vpRef) Then
                    AcadObj.Layout.UpdateByPolyline(vpRef, True)
                    UpdateByModelPolyline = UpdateViewportData()
                    UpdateByModelPolyline = AcadObj.Layout.SetViewportPlanPolylines(vpRef)
                Else
                    Dim msgres As New Resource(Config.Language)
                    Dim msgBx As New ExtendedMessageBox(msgres.StrResManager)
                    Dim vpType As New List(Of String)
                    vpType.Add(mfrmLayDetails.lstViewports.SelectedItems(0).Text)
                    msgBx.ReplaceList = vpType
                    msgBx.MsgBox(MessageType.Error, 1515)
                End If
            End If

        Catch ex As System.Exception
            UpdateByModelPolyline = True
        End Try
    End Function
#End Region
    ''' <summary>
    ''' Übernimmt den AttribWert aus einem Texteckel automatisch in den Attributswert
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>Startet Ein Jig Aktion</remarks>
    Public Function GetAttribValueByText() As Boolean
        GetAttribValueByText = False

        Try
            ' The current grid row and the attribute text action are stored for the next OpenForm
            ' call, which returns to that row and fills in the picked text. With no current row
            ' the first line throws, nothing is stored and the form stays open.
            AcadObj.Layout.JigWizadPage = mfrmLayDetails.dgvAttrib.CurrentRow.Index
            AcadObj.Layout.JigAction = CLayout.ObjectAction.ObjAttributText

            If mfrmLayDetails.lstViewports.SelectedItems.Count > 0 Then
                ' The selected viewport is stored as well so FillData reselects it after the pick.
                m_jigVpRef = mfrmLayDetails.lstViewports.SelectedItems(0).Name
                AcadObj.Layout.JigViewportRef = m_jigVpRef    'Merke die viewportreferenze
            End If
            mfrmLayDetails.Close()

        Catch ex As System.Exception
        End Try
    End Function
    ''' <summary>
    ''' Turns a block file name into its .adc name. For "C:\Blocks\title.dwg" the extension part is
    ''' 4 characters long, so it is cut off and "C:\Blocks\title.adc" is returned. When the text
    ''' after the last dot is longer than five characters, or there is no dot in a name of five or
    ''' more characters, ".adc" is appended to the whole name.
    ''' </summary>
    Private Function GetDbXmlFileName(ByVal dwgfileName As String) As String
        GetDbXmlFileName = String.Empty

        Try
            Dim posExt As Integer = dwgfileName.LastIndexOf(".")
            ' posExt is -1 without a dot, so the difference is the length plus one. For example,
            ' "blocks" gives 7 and ".adc" is appended. For a name shorter than five characters
            ' without a dot, Substring throws and an empty string is returned.
            If dwgfileName.Length - posExt > 5 Then
                GetDbXmlFileName = dwgfileName & ".adc"
            Else
                GetDbXmlFileName = dwgfileName.Substring(0, posExt) & ".adc"
            End If

        Catch ex As System.Exception
            GetDbXmlFileName = String.Empty
        End Try
    End Function
    ''' <summary>
    ''' Importiert ein mit Data Config erzeugtes XMS File
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function StartDataQuery() As Boolean
        ' Reads the data connection file of the Stempel block, fills the query inputs from the
        ' attribute table, runs the query and writes the output values back into the table. If any
        ' input attribute has no value, the missing ones are listed in a dialog instead and no
        ' query runs.
        StartDataQuery = False

        Try
            Dim m_iApp As New Data.IApplication
            Dim m_dataConni As New DataConnection(m_iApp.GetConnectionUserPath, Config.Language)
            Dim m_res As New Resource(Config.Language)
            ' Without the file nothing is done and False is returned.
            If File.Exists(m_dbFile) Then
                StartDataQuery = m_dataConni.ReadDataConnection(m_dbFile, False)

                'Lies die notwendigen Attributswerte aus der Attributsliste und halte auf leer -> verfügt dann der Blockt nicht über die Werte, so werden diese übernommen.
                Dim dtRow As DataRow
                Dim value As String
                Dim inputAttributs As Dictionary(Of String, String)
                Dim inputNoValues As New List(Of String)
                inputAttributs = m_dataConni.GetInputAttribs
                Dim isComplete As Boolean = True
                ' Table columns are used as 0 = attribute key, 1 = display text, 2 = value. An
                ' input key with an empty value is listed as "Number [NR]" for display text
                ' "Number" and key "NR". Input keys missing from the table keep the values the
                ' connection supplied.
                For Each dtRow In AcadObj.Layout.Stempel.AttribDt.Rows
                    If inputAttributs.ContainsKey(dtRow.Item(0).ToString) Then
                        If dtRow.Item(2).ToString = String.Empty Then
                            isComplete = False
                            inputNoValues.Add(dtRow.Item(1).ToString & " [" & dtRow.Item(0).ToString & "]")
                        Else
                            value = dtRow.Item(2).ToString
                            inputAttributs.Item(dtRow.Item(0).ToString) = value
                        End If
                    End If
                Next
                ' The message starts with a resource text, and each missing attribute follows on
                ' its own indented line.
                If Not isComplete Then
                    Dim m_dlg As New ExtendedDialog()
                    m_dlg.SetDialogTags(5291, 5290, 1402)
                    m_dlg.SetResValues(m_res.StrResManager)
                    Dim valueMsg As String = m_res.GetResStringValue(5292)
                    For Each value In inputNoValues
                        valueMsg = valueMsg & vbCrLf & " " & value
                    Next
                    m_dlg.RichtextBoxDescription.Text = valueMsg
                    m_dlg.ShowDialogForm(DialogType.Info, ButtonsType.OK, False, Nothing)
                    m_dlg = Nothing
                Else
                    'Lösche alle Daten aus der Sitzung
                    StartDataQuery = m_dataConni.DeleteFieldValues
                    'Set all Data Fields in the connection
                    StartDataQuery = m_dataConni.SetFieldValues(inputAttributs)
                    ' Each step runs only if the one before returned False, so the first failure
                    ' stops the query chain. The DeleteFieldValues result is replaced by the
                    ' SetFieldValues result.
                    If Not StartDataQuery Then StartDataQuery = m_dataConni.FillSqlFilterString
                    If Not StartDataQuery Then StartDataQuery = m_dataConni.StartQueryData()

                    Dim outputAttributs As New Dictionary(Of String, String)
                    outputAttributs = m_dataConni.GetOutputAttribs()

                    ' A Nothing output list marks the query as failed, which skips GetFieldValues
                    ' and leads to the warning message.
                    If outputAttributs Is Nothing Then
                        StartDataQuery = True
                    End If
                    'Get Data Field Values
                    If Not StartDataQuery Then StartDataQuery = m_dataConni.GetFieldValues(outputAttributs, True)

                    If Not StartDataQuery Then
                        'Setze die Daten in die vorhandene Datentabelle um.
                        For Each dtRow In AcadObj.Layout.Stempel.AttribDt.Rows
                            If outputAttributs.ContainsKey(dtRow.Item(0).ToString) Then
                                dtRow.Item(2) = outputAttributs(dtRow.Item(0).ToString)
                            End If
                        Next
                        Dim msg As New ExtendedMessageBox(m_res.StrResManager)
                        msg.MsgBox(MessageType.Info, 5192)
                    Else
                        Dim msg As New ExtendedMessageBox(m_res.StrResManager)
                        msg.MsgBox(MessageType.Warning, 5191)
                    End If
                End If
            End If
            m_res = Nothing
            m_iApp = Nothing
            m_dataConni = Nothing

        Catch ex As System.Exception
            StartDataQuery = True
        End Try
    End Function
    Public Function Createbackup() As Boolean
    End Function
    Public Function Restorebackup() As Boolean
    End Function
End Class
