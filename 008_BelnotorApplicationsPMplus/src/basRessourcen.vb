Imports Belnotor.Applications.Controls

Module basRessourcen

#Region "Variable"

    ''' <summary>
    ''' Built once, when the module is first used, from the language in basMain.Config at that
    ''' moment. Every lookup in this module and every SetResValues call uses it.
    ''' </summary>
    Private m_res As New Common.Resource(basMain.Config.Language)
#End Region

#Region "Methods"

    ''' <summary>Gibt das Resourceobjekt zurück.</summary>
    Public Function GetResObject() As Common.Resource
        Return m_res
    End Function

    ''' <summary>Steuert die Übersetzung aller Steuerelemente auf einer Form.</summary>
    ''' <remarks>Bei Aufruf vorhanden Ressourcen übernehmen.</remarks>
    Public Function GetFormResStrings(ByVal frmObj As Form) As Boolean
        ' Passes 0, so the form title, control texts and tooltips are all applied.
        Return GetFormResStrings(frmObj, 0)
    End Function

    ''' <summary>Gibt den ResxManager zurück.</summary>
    Public Function GetResManager() As System.Resources.ResourceManager
        ' Guards callers that only need the ResourceManager, returning Nothing instead of failing
        ' on the property access.
        If m_res Is Nothing Then
            Return Nothing
        Else
            Return m_res.StrResManager
        End If
    End Function

    ''' <summary>Steuert die Übersetzung aller Steuerelemente auf einer Form. resOption: 0 = beide, 1 = Nur Text, 2 = Nur Tooltip</summary>
    ''' <remarks>Bei Aufruf vorhanden Ressourcen übernehmen.</remarks>
    Public Function GetFormResStrings(ByVal frmObj As Form, ByVal resOption As Short) As Boolean
        ' Any error jumps to Err_ and returns True, and the remaining controls are left untouched.
        ' On normal completion Exit Function returns the Boolean default False, so True means
        ' failure.
        On Error GoTo Err_

        Dim ctl As Control
        Dim strValue1 As String
        Dim strValue2 As String

        'Tooltip-Steuerelement erzeugen
        Dim ttip As New ToolTip

        'Position und Größe der Form in den Einstellungen suchen
        basMain.CtlSetting.SelectFormulareByName(frmObj.Name)

        'Wenn die Form in den Einstellungen gefunden, Position und Größe setzen
        If Not basMain.CtlSetting.Formular Is Nothing Then
            'Nur wenn die Größe der Form sizable
            If frmObj.FormBorderStyle = FormBorderStyle.Sizable Or frmObj.FormBorderStyle = FormBorderStyle.SizableToolWindow Then
                'Größe aus Einstellung setzen
                frmObj.Width = basMain.CtlSetting.Formular.Breite
                ' After the saved size is applied, the saved rectangle is checked against all
                ' monitors laid side by side, but against one monitor's height. Example: two
                ' 1920x1080 monitors, Links 3500 and Breite 800 give 4300 > 3840, so the form is
                ' centred on the first monitor at X = 960 - 400 = 560.
                frmObj.Height = basMain.CtlSetting.Formular.Hoehe

                'Wenn die Form aus dem nutzbaren Bereich rausgelaufen ist
                If basMain.CtlSetting.Formular.Links + basMain.CtlSetting.Formular.Breite > basMain.CtlSetting.MonitorWidth * basMain.CtlSetting.MonitorCount _
                    Or basMain.CtlSetting.Formular.Oben + basMain.CtlSetting.Formular.Hoehe > basMain.CtlSetting.MonitorHeight Then
                    'Position auf 50% der Monitorgröße setzen
                    frmObj.Location = New Point(Convert.ToInt32(basMain.CtlSetting.MonitorWidth * 0.5 - basMain.CtlSetting.Formular.Breite * 0.5), Convert.ToInt32(basMain.CtlSetting.MonitorHeight * 0.5 - basMain.CtlSetting.Formular.Hoehe * 0.5))
                Else
                    'Position aus Einstellungen lesen
                    frmObj.Location = New Point(basMain.CtlSetting.Formular.Links, basMain.CtlSetting.Formular.Oben)
                End If
            Else
                'Position aus Einstellungen lesen
                frmObj.Location = New Point(basMain.CtlSetting.Formular.Links, basMain.CtlSetting.Formular.Oben)
            End If

            'Wenn die Form aus dem nutzbaren Bereich rausgelaufen ist
            If frmObj.Location.X > basMain.CtlSetting.MonitorWidth * basMain.CtlSetting.MonitorCount Or frmObj.Location.Y > basMain.CtlSetting.MonitorHeight Then
                'Position auf 50% der Monitorgröße setzen
                Dim intTop As Double = basMain.CtlSetting.MonitorWidth * 0.5 - frmObj.Width * 0.5
                ' This second check looks only at the location actually applied and uses the
                ' form's real size. It also catches non-sizable forms, whose saved position was
                ' never checked above.
                Dim intLeft As Double = basMain.CtlSetting.MonitorHeight * 0.5 - frmObj.Height * 0.5
                ' intTop holds the X value and intLeft the Y value. For a 1920x1080 monitor and a
                ' 600x400 form the new location is (660, 340).
                frmObj.Location = New Point(CInt(intTop), CInt(intLeft))
            End If
        Else
            ' No saved entry exists, so the form is centred on the first monitor. A form larger
            ' than the monitor gets a negative coordinate.
            Dim intTop As Double = basMain.CtlSetting.MonitorWidth * 0.5 - frmObj.Width * 0.5
            Dim intLeft As Double = basMain.CtlSetting.MonitorHeight * 0.5 - frmObj.Height * 0.5
            frmObj.Location = New Point(CInt(intTop), CInt(intLeft))
        End If

        'Wenn handelt es beim Steuerelement TAG um Zahl
        If frmObj.Tag <> "" Then
            'TAG-Eigenschaft aufrufen, Form-Text auslesen
            strValue1 = ""
            strValue2 = ""
            ' GetResValueById returns False on success, so this branch runs only when a resource
            ' text was found. A Tag of Nothing compares equal to "" and is skipped. A non-numeric
            ' Tag makes CInt throw, which jumps to Err_ before any control is handled.
            If GetResValueById(CInt(frmObj.Tag), strValue1, strValue2) = False Then
                ' The form title is set only with resOption 0: the wizard pages pass 1 and keep
                ' the caption that WizardBase.SetResValues gave them. Below, resOption decides
                ' whether the control texts and tooltips are applied.
                If strValue1 <> "" And resOption = 0 Then
                    frmObj.Text = strValue1
                End If
            End If
        End If
        'Alle Controls nach Tags durchsuchen, die sich befinden
        For Each ctl In CollectedControls(frmObj)
            'Spaltenbreiten aus XML auslesen
            Dim ctlBaseName As String = String.Empty
            ' The type is matched by its exact runtime name, so a class derived from
            ' ExtendedListView or ExtendedDataGridView gets no layout restore.
            ctlBaseName = ctl.GetType.Name

            Select Case ctlBaseName
                ' This select sets CtlSetting.Steuerelement and SpaltenList for this control. For
                ' other control types no select happens, and any earlier entry is left in place,
                ' but the inner Select Case below matches neither name, so nothing is applied.
                Case "ExtendedListView", "ExtendedDataGridView"
                    'SteuerelementCollection aus XML auslesen
                    basMain.CtlSetting.SelectSteuerelementByName(ctl.Name)
            End Select

            'Wenn die Control in den Einstellungen gefunden, Attribute setzen
            If Not basMain.CtlSetting.Steuerelement Is Nothing Then

                Select Case ctl.GetType.Name
                    Case "ExtendedListView"
                        Dim ctlListView As ExtendedListView = CType(ctl, ExtendedListView)

                        'Ansicht aus Einstellungen lesen
                        If basMain.CtlSetting.Steuerelement.IsAnsichtNull = False Then
                            ' Only values 0 to 4 are cast to System.Windows.Forms.View, the range
                            ' of that enum, so a corrupt stored value cannot produce an undefined
                            ' view.
                            If basMain.CtlSetting.Steuerelement.Ansicht >= 0 And basMain.CtlSetting.Steuerelement.Ansicht < 5 Then
                                ctlListView.View = CType(basMain.CtlSetting.Steuerelement.Ansicht, System.Windows.Forms.View)
                            End If
                        End If

                        'Sortierung aus Einstellungen lesen
                        If basMain.CtlSetting.Steuerelement.IsSortierungsfolgeNull = False And basMain.CtlSetting.Steuerelement.IsSortierungsspalteNull = False Then
                            If basMain.CtlSetting.Steuerelement.Sortierungsspalte >= 0 And basMain.CtlSetting.Steuerelement.Sortierungsspalte < ctlListView.Columns.Count Then
                                ' The stored order code is 1 for ascending and 2 for descending.
                                ' Any other value, such as the 0 saved for an unsorted control,
                                ' leaves the control unsorted. The column range check above also
                                ' rejects the -1 that SaveFormsettings stores when nothing is
                                ' sorted.
                                Select Case basMain.CtlSetting.Steuerelement.Sortierungsfolge
                                    Case 1
                                        ctlListView.SortByColumnIndex(basMain.CtlSetting.Steuerelement.Sortierungsspalte, System.Windows.Forms.SortOrder.Ascending)
                                        ' Grouping is rebuilt on the same column and in the same
                                        ' direction as the sort, and only when the saved flag is
                                        ' set.
                                        If basMain.CtlSetting.Steuerelement.Gruppierung Then ctlListView.SetGroups(basMain.CtlSetting.Steuerelement.Sortierungsspalte, System.Windows.Forms.SortOrder.Ascending)
                                    Case 2
                                        ctlListView.SortByColumnIndex(basMain.CtlSetting.Steuerelement.Sortierungsspalte, System.Windows.Forms.SortOrder.Descending)
                                        If basMain.CtlSetting.Steuerelement.Gruppierung Then ctlListView.SetGroups(basMain.CtlSetting.Steuerelement.Sortierungsspalte, System.Windows.Forms.SortOrder.Descending)
                                End Select
                            End If
                        End If

                        'Spaltenbreiten aus XML auslesen
                        If basMain.CtlSetting.SpaltenList IsNot Nothing Then
                            ' SpaltenList holds one row per column. Rows whose Spaltenindex lies
                            ' outside the current column count are ignored, so settings for
                            ' columns that no longer exist do no harm.
                            Dim spaltenRows As Dictionary(Of Integer, Data.PMplusControlSettingsDs.SpaltenRow).ValueCollection.Enumerator = basMain.CtlSetting.SpaltenList.Values.GetEnumerator
                            Dim spaltenRow As Data.PMplusControlSettingsDs.SpaltenRow

                            'Spaltenbreiten setzen
                            While spaltenRows.MoveNext
                                spaltenRow = spaltenRows.Current

                                If spaltenRow.Spaltenindex >= 0 And spaltenRow.Spaltenindex < ctlListView.Columns.Count Then
                                    'Reihenfolge aus Einstellungen lesen
                                    If spaltenRow.IsReihenfolgeNull = False Then
                                        ctlListView.Columns(spaltenRow.Spaltenindex).DisplayIndex = spaltenRow.Reihenfolge
                                    End If
                                    'Spaltenbreite setzen
                                    If spaltenRow.IsSpaltenbreiteNull = False Then
                                        ctlListView.Columns(spaltenRow.Spaltenindex).Width = spaltenRow.Spaltenbreite
                                    End If
                                End If
                            End While
                            ' The value-collection enumerator is disposed explicitly because it is
                            ' used outside a For Each.
                            spaltenRows.Dispose()
                        End If

                    Case "ExtendedDataGridView"
                        Dim ctlDataGridView As ExtendedDataGridView = CType(ctl, ExtendedDataGridView)

                        'Sortierung aus Einstellungen lesen
                        If basMain.CtlSetting.Steuerelement.IsSortierungsfolgeNull = False And basMain.CtlSetting.Steuerelement.IsSortierungsspalteNull = False Then
                            ' DataGridView stores no view setting, so only sorting and columns are
                            ' restored. The same 1/2 order codes apply as for the list view.
                            If basMain.CtlSetting.Steuerelement.Sortierungsspalte >= 0 And basMain.CtlSetting.Steuerelement.Sortierungsspalte < ctlDataGridView.ColumnCount Then
                                Select Case basMain.CtlSetting.Steuerelement.Sortierungsfolge
                                    Case 1
                                        ' An exception from Sort jumps to Err_, so the controls
                                        ' after this one are neither laid out nor translated.
                                        ctlDataGridView.Sort(ctlDataGridView.Columns.Item(basMain.CtlSetting.Steuerelement.Sortierungsspalte), System.ComponentModel.ListSortDirection.Ascending)
                                    Case 2
                                        ctlDataGridView.Sort(ctlDataGridView.Columns.Item(basMain.CtlSetting.Steuerelement.Sortierungsspalte), System.ComponentModel.ListSortDirection.Descending)
                                End Select
                            End If
                        End If

                        'Spaltenbreiten aus XML auslesen
                        If basMain.CtlSetting.SpaltenList IsNot Nothing Then
                            Dim spaltenRows As Dictionary(Of Integer, Data.PMplusControlSettingsDs.SpaltenRow).ValueCollection.Enumerator = basMain.CtlSetting.SpaltenList.Values.GetEnumerator
                            Dim spaltenRow As Data.PMplusControlSettingsDs.SpaltenRow
                            'Spaltenbreiten setzen
                            While spaltenRows.MoveNext
                                spaltenRow = spaltenRows.Current

                                If spaltenRow.Spaltenindex >= 0 And spaltenRow.Spaltenindex < ctlDataGridView.Columns.Count Then
                                    'Reihenfolge aus Einstellungen lesen
                                    If spaltenRow.IsReihenfolgeNull = False Then
                                        ctlDataGridView.Columns.Item(spaltenRow.Spaltenindex).DisplayIndex = spaltenRow.Reihenfolge
                                    End If
                                    'Spaltenbreite setzen
                                    If spaltenRow.IsSpaltenbreiteNull = False Then
                                        ctlDataGridView.Columns.Item(spaltenRow.Spaltenindex).Width = spaltenRow.Spaltenbreite
                                    End If
                                End If
                            End While
                            spaltenRows.Dispose()
                        End If
                End Select
            End If

            'TAG-Eigenschaft aufrufen, Text auslesen
            strValue1 = ""
            ' Both strings are cleared for each control, so a failed lookup cannot reuse the
            ' previous control's texts.
            strValue2 = ""
            'Extended Steuerelemente werden im weiteren Verlauf der Funktion lokalisiert
            If ctl.Tag <> "" And Left(ctl.GetType.Name, 8) <> "Extended" Then
                ' A tooltip is set for any tagged control, while text is replaced only for the
                ' non-input types listed below. A text box therefore keeps its content but still
                ' gets a tooltip.
                If GetResValueById(CInt(ctl.Tag), strValue1, strValue2) = False Then
                    ' resOption 1 suppresses tooltips and resOption 2 suppresses texts, as
                    ' described in the summary.
                    If strValue2 <> "" And resOption <> 1 Then ttip.SetToolTip(ctl, strValue2)
                    'Testen um welche Art von Steuerelement es sich handelt (test auf nicht Eingabeelement)
                    If TypeOf ctl Is Label Or TypeOf ctl Is GroupBox Or TypeOf ctl Is Button Or TypeOf ctl Is CheckBox Or _
                       TypeOf ctl Is RadioButton Or TypeOf ctl Is TabPage Then
                        If strValue1 <> "" And resOption <> 2 Then ctl.Text = strValue1
                    End If
                End If
            End If

            'Neues übergeben der Übersetzungen an neu hinzugefügte Controls
            If Left(ctl.GetType.Name, 8) = "Extended" Then
                Select Case ctl.GetType.Name
                    Case "ExtendedTextBox", "ExtendedComboBox", "ExtendedListView", _
                         "ExtendedDataGridView", "ExtendedButton", "ExtendedToggleButton", _
                         "ExtendedToggleImageButton", "ExtendedFilterButton", "ExtendedFilterControl", _
                         "ExtendedPictureBoxControl", "ExtendedNavigatorListView", "ExtendedContextMenuStrip", _
                         "ExtendedFormatComboBox", "ExtendedToolStrip", "ExtendedDataGridContextMenu"
                        ' Only the exact type names listed are handed the ResourceManager. An
                        ' Extended type missing from this list is not translated at all.
                        CType(ctl, Controls.IExtendedControl).SetResValues(m_res.StrResManager)
                End Select
            End If

            ' A ContextMenuStrip is not part of Controls, so CollectedControls never returns it.
            ' It has to be reached through its owning control.
            If Not ctl.ContextMenuStrip Is Nothing Then
                If ctl.ContextMenuStrip.GetType.Name = "ExtendedContextMenuStrip" Then
                    CType(ctl.ContextMenuStrip, Controls.IExtendedControl).SetResValues(m_res.StrResManager)
                End If
            End If

            ' Tab pages are already collected as children and get their text through the general
            ' path above. This loop additionally sets ToolTipText, which the general path cannot
            ' do for tab pages.
            If ctl.GetType.Name = "TabControl" Then
                Dim tabPage As TabPage
                For Each tabPage In CType(ctl, TabControl).TabPages
                    'Wenn handelt es beim Steuerelement TAG um Zahl
                    If tabPage.Tag <> "" Then
                        'TAG-Eigenschaft aufrufen, Text auslesen
                        If GetResValueById(CInt(tabPage.Tag), strValue1, strValue2) = False Then
                            ' Unlike the general path, an empty text part still overwrites the
                            ' caption, so a resource holding only a tooltip blanks the tab's
                            ' title.
                            If resOption <> 2 Then tabPage.Text = strValue1
                            If resOption <> 1 Then tabPage.ToolTipText = strValue2
                        End If

                    End If
                Next
            End If

        Next
        Exit Function

Err_:
        ' Reached only through On Error, so True here always means an error stopped the
        ' translation partway.
        Return True
    End Function

    ''' <summary>Steuert die Übersetzung aller TreeViewNodes auf einer Form</summary>
    ''' <remarks>Bei Aufruf vorhanden Ressourcen übernehmen.</remarks>
    Public Function GetTreeViewResStrings(ByVal tvObj As TreeView) As Boolean
        Dim nO As TreeNode
        Dim errFlag As Boolean = False
        ' ScanNode catches its own exceptions and its result is discarded here. This flag becomes
        ' True only for errors outside it, such as a tvObj of Nothing.
        Try
            'Alle Knoten des TreeView holen.
            For Each nO In tvObj.Nodes
                'Alle Subknoten dieser Knoten holen
                ScanNode(nO)
            Next
        Catch e As System.Exception
            errFlag = True
        End Try
        Return errFlag
    End Function

    ''' <summary>Holt die Knoten und Kindknoten aus dem TreeView und weisst die Sprache zu.</summary>
    ''' <remarks>Ist auch als rekursive Funktion für das TreeView zuständig. Sie läuft mit Hilfe der Tiefe des Index jeder Nodeebene immer tiefer.</remarks>
    Private Function ScanNode(ByVal node As TreeNode) As Boolean
        ' A Static local, shared by every call. It rises by 5 for each nested level entered and
        ' falls by 5 on return, so it is back at its starting value after a full subtree.
        Static iDepth As Integer
        Dim strLabel As String = String.Empty
        Dim strToolTip As String = String.Empty
        Dim intId As Integer
        Dim nO As TreeNode
        Dim errFlag As Boolean = False
        Try
            'Resourcedate laden
            If node.Tag <> "" Then
                ' Implicit conversion of Tag; a non-numeric Tag throws. The Catch then skips this
                ' node's text and all of its child nodes.
                intId = node.Tag
                If GetResValueById(intId, strLabel, strToolTip) = False Then
                    If strLabel <> String.Empty Then
                        node.Text = strLabel
                    End If
                    ' The tooltip is assigned even when empty, so a resource without a tooltip
                    ' part clears any existing tooltip, while an empty text part keeps the node's
                    ' text.
                    node.ToolTipText = strToolTip
                End If
            End If

            ' Depth-first recursion: each child is fully processed, including its own children,
            ' before its next sibling.
            If node.Nodes.Count > 0 Then
                iDepth += 5
                For Each nO In node.Nodes
                    ScanNode(nO)
                Next
                iDepth -= 5
            End If
        Catch e As System.Exception
            errFlag = True
        End Try
        Return errFlag
    End Function

    ''' <summary>Gibt den Text für den Tag aus dem Ressource File zurück.</summary>
    Public Function GetResStringByTag(ByVal sTag As String) As String

        ' The key is "str" + the tag as given. Any lookup failure returns an empty string instead
        ' of raising.
        On Error GoTo Err_

        'Resourcedate laden
        Return m_res.GetResStringValue("str" & sTag)
Err_:
        Return String.Empty
    End Function

    ''' <summary>Holt alle Elemente auf dem Formular inklusive der Elemente, welch in den Objekten liegen und stellt diese in einer Arrayliste zusammen.</summary>
    Private Function CollectedControls(ByVal frmForm As Form) As System.Collections.ArrayList
        ' Containers come before their children in the list. The form itself is not included, and
        ' neither are ContextMenuStrips or menu items, because they are not in any Controls
        ' collection.
        Dim arlControls As New System.Collections.ArrayList
        AddContainedControls(frmForm, arlControls)
        Return arlControls
    End Function

    ''' <summary>Aufruf der untergeordneten Ebene mittels rekursiver Austausch "AddContainedControls"</summary>
    Private Sub AddContainedControls(ByVal Container As Control, ByVal CollControls As System.Collections.ArrayList)
        Dim objControls As Control
        For Each objControls In Container.Controls
            ' Each control is added before its children are visited, and the recursion goes
            ' through every nesting level.
            CollControls.Add(objControls)

            'Wenn das Steuerelement weitere Steuerelemente enthält, dann diese ebenfalls hinzufügen
            AddContainedControls(objControls, CollControls)
        Next
    End Sub

    ''' <summary>Gibt Resourcewert anhand der ID zurück.</summary>
    Public Function GetResValueById(ByRef resId As Integer, ByRef resStr1 As String, ByRef resStr2 As String) As Boolean
        ' Uses an inverted convention: False means a non-empty text was found, and True means the
        ' text was missing, empty or an error occurred.
        On Error GoTo Err_

        'Resourcedate laden
        resStr1 = ""
        ' The outputs are cleared first, so every True path leaves both strings empty.
        resStr2 = ""
        Dim strTemp As String = m_res.GetResStringValue("str" & resId)
        If strTemp <> "" Then
            Dim intPos As Short
            GetResValueById = False
            ' Only the first "|" splits the value. Examples: "Save|Saves the file" gives text
            ' "Save" and tooltip "Saves the file". "|Tip only" gives an empty text and tooltip
            ' "Tip only". "Label|" gives text "Label" and an empty tooltip. "A|B|C" gives tooltip
            ' "B|C".
            intPos = InStr(strTemp, "|")
            If intPos = 0 Then
                resStr1 = strTemp
            End If
            If intPos = 1 Then
                resStr2 = Right(strTemp, Len(strTemp) - 1)
            End If
            If intPos > 1 Then
                resStr1 = Left(strTemp, intPos - 1)
                resStr2 = Right(strTemp, Len(strTemp) - intPos)
            End If
        Else
            ' An empty resource string is treated the same as a missing one.
            GetResValueById = True
        End If
        Exit Function

Err_:
        Err.Clear()
        Return True
    End Function

    ''' <summary>Weist Menüeinträge der aktuellen Sprache zu.</summary>
    Public Function GetMenuResStrings(ByVal menuObj As Object) As Boolean

        'Prüfen auf Steuerelementart
        Select Case menuObj.GetType.Name
            ' Dispatches on the exact type name; any other object is ignored and the result is
            ' still True.
            Case "MenuStrip"
                GetMenuItemsResStrings(CType(menuObj, System.Windows.Forms.MenuStrip).Items)
            Case "ExtendedContextMenuStrip"
                GetMenuItemsResStrings(CType(menuObj, Controls.ExtendedContextMenuStrip).Items)
        End Select

        GetMenuResStrings = True
    End Function

    ''' <summary>Weist übergebenem Menüeintrag Text zu</summary>
    Private Function SetResValuesByMenuItem(ByVal tsItem As System.Windows.Forms.ToolStripItem) As Boolean
        ' Because there is no Exit Function, the normal path also falls through into Err_. The
        ' function therefore returns True in every case, and its callers discard the result.
        On Error GoTo Err_
        Dim strText As String = ""
        Dim strTip As String = ""
        'Wert aus der Ressource auslesen

        If tsItem.Tag <> "" Then
            Dim i As Integer
            ' Tag "8101" is handled apart: the item's text is kept, and the tooltip becomes the
            ' resource tooltip, a space, and the current text. Example: tooltip "Open" and text
            ' "File1" give "Open File1".
            If tsItem.Tag <> "8101" Then
                ' Implicit conversion of Tag; a non-numeric Tag raises an error, and the item is
                ' left unchanged.
                i = tsItem.Tag
                If GetResValueById(i, strText, strTip) = False Then
                    If strTip <> "" Then tsItem.ToolTipText = strTip
                    ' Only ToolStripMenuItem gets its text replaced. Other item types, such as
                    ' toolbar buttons, receive just the tooltip.
                    If TypeOf tsItem Is System.Windows.Forms.ToolStripMenuItem Then
                        If strText <> "" Then tsItem.Text = strText
                    End If
                End If
            Else
                i = tsItem.Tag
                If GetResValueById(i, strText, strTip) = False Then
                    If strTip <> "" Then tsItem.ToolTipText = strTip & " " & tsItem.Text
                End If
            End If
        End If

Err_:
        Return True
    End Function

    ''' <summary>Weist Untermenüeinträge Text zu.</summary>
    Private Function GetMenuItemsResStrings(ByVal menuObjItems As System.Windows.Forms.ToolStripItemCollection) As Boolean
        Dim menuObjSubItem As System.Windows.Forms.ToolStripItem
        ' Handles the top level of a menu and hands every item that has drop-down entries to
        ' GetDropMenuResStrings, which then recurses through deeper levels.
        For Each menuObjSubItem In menuObjItems
            'Übersetzung des Eintrages selbst
            SetResValuesByMenuItem(menuObjSubItem)

            'Dazugehörige Untermenüeinträge der Untermenüeinträge suchen
            If menuObjSubItem.GetType.Name = "ToolStripMenuItem" Then
                Dim toolStripItem As System.Windows.Forms.ToolStripMenuItem = menuObjSubItem
                If toolStripItem.DropDownItems.Count > 0 Then GetDropMenuResStrings(toolStripItem)
            End If
        Next
        GetMenuItemsResStrings = True
    End Function

    ''' <summary>Weist Untermenüeinträge Text zu.</summary>
    ''' <remarks>GetMenuItemResStrings ist für eine Untermenüitemebene zuständig.</remarks>
    Private Function GetDropMenuResStrings(ByVal menuItemObj As System.Windows.Forms.ToolStripMenuItem) As Boolean
        ' Calls itself for every nested drop-down level, so the whole menu tree is translated
        ' depth-first.
        Dim itemSubMenu As System.Windows.Forms.ToolStripItem

        For Each itemSubMenu In menuItemObj.DropDownItems
            'Übersetzung des Eintrages selbst
            SetResValuesByMenuItem(itemSubMenu)

            'Dazugehörige Untermenüeinträge der Untermenüeinträge suchen
            'Testen ob es sich um einen ToolStrip handelt
            If itemSubMenu.GetType.Name = "ToolStripMenuItem" Then
                Dim toolStripItem As System.Windows.Forms.ToolStripMenuItem = itemSubMenu
                If toolStripItem.DropDownItems.Count > 0 Then GetDropMenuResStrings(toolStripItem)
            End If
        Next
        GetDropMenuResStrings = True

    End Function

    ''' <summary>Erstellt die Tabbeziehungen im Debug-Modus</summary>
    ''' <param name="fOs">Liste der Formualre, deren Steuerelemente bearbeitet werden sollen.</param>
    Public Function GenerateTabCtlValues(ByVal fOs As List(Of Form)) As Boolean
        Dim blnError As Boolean = False

        Try
            ' The file is created next to the executing assembly and overwritten on each call,
            ' because append is False.
            Dim StrFilePath As String = IO.Path.Combine(IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location), "TabInformation_FormControls.txt")
            Using swr As New System.IO.StreamWriter(StrFilePath, False)
                For Each frmObj As Form In fOs
                    ' Each form starts with "Name;-". Every control then gets
                    ' "form;type;name;text;TabIndex;TabStop", with TabStop written as 1 or 0.
                    swr.WriteLine(frmObj.Name + ";-")
                    For Each objControl As Control In CollectedControls(frmObj)
                        'Control tagres überspringen
                        If objControl.Name <> "tagres" Then
                            'Status raussuchen
                            Dim tabStop As String = "1"
                            If (objControl.TabStop = False) Then
                                tabStop = "0"
                            End If

                            swr.WriteLine(frmObj.Name + ";" + objControl.GetType.Name + ";" + objControl.Name + ";" + objControl.Text + ";" + objControl.TabIndex.ToString + ";" + tabStop)
                        End If
                    Next
                Next
            End Using
            MessageBox.Show(StrFilePath + " erstellt!")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' blnError is never set, so the result is always False. Failures are reported only through
        ' the message box.
        Return blnError
    End Function

    ''' <summary>Erstellt die Tabbezeichnungen im Debug-Modus anhand der tagres-Id's</summary>
    ''' <param name="fO">Form, deren Steuerelemente bearbeitet werden sollen.</param>
    ''' <param name="startTag">Tagwert, indem die Erstellung beginnen soll, sofern der Tagwert noch nicht vorhanden ist.</param>
    Public Function GenerateTagResvalues(ByVal fO As Form, ByVal startTag As Integer) As Boolean
        Dim blnError As Boolean = False

        Try
            ' One file per form, named "Res_" + form name + ".txt", overwritten on each call.
            Dim StrFilePath As String = IO.Path.Combine(IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location), "Res_" & fO.Name & ".txt")
            Dim swr As New System.IO.StreamWriter(StrFilePath, False)
            For Each objControl As Control In CollectedControls(fO)
                'Control tagres überspringen
                If objControl.Name <> "tagres" Then
                    Dim newTag As String
                    ' Nothing is checked before ToString is called. Both Nothing and "" draw the
                    ' next free number, and an existing tag is kept. Example: with startTag 5000,
                    ' two untagged controls get 5000 and 5001, and a control tagged "42" keeps 42.
                    If objControl.Tag Is Nothing Then
                        newTag = startTag.ToString
                        ' startTag is passed ByVal, so the caller's start value does not move.
                        startTag = startTag + 1
                    ElseIf objControl.Tag.ToString <> "" Then
                        newTag = objControl.Tag.ToString
                    Else
                        newTag = startTag.ToString
                        startTag = startTag + 1
                    End If

                    ' The trailing "|" gives each generated entry an empty tooltip part.
                    ' GetResValueById splits "Label|" into text "Label" and an empty tooltip.
                    swr.WriteLine("Me." + objControl.Name + ".Tag = """ + newTag + """;str" + newTag + ";" + GetTextValueByControl(objControl) + "|")
                End If
            Next
            swr.Close()
            MessageBox.Show(StrFilePath + " erstellt!")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return blnError
    End Function

    Private Function GetTextValueByControl(ByVal ctl As Control) As String
        Dim strText As String = String.Empty
        Try
            ' Any exception from the Text getter is swallowed, so one faulty control cannot stop
            ' the file from being written.
            strText = ctl.Text
        Catch ex As Exception
        End Try

        Return strText
    End Function

    ''' <summary>Speichert die Position einer Form und deren Controls.</summary>
    Public Function SaveFormsettings(ByVal frmObj As Form) As Boolean

        ' Any error jumps to Err_ and returns True. A normal run ends at Exit Function with the
        ' default False.
        On Error GoTo Err_

        Dim blnFormFound As Boolean = False
        Dim blnCtlFound As Boolean = False
        ' The Add* calls report through it whether the entry was already there; the lookups above decide that here.
        Dim exists As Boolean = False

        'Position und Größe der Form in den Einstellungen suchen
        basMain.CtlSetting.SelectFormulareByName(frmObj.Name)

        'Daten anlegen, falls nicht vorhanden
        If basMain.CtlSetting.Formular Is Nothing Then
            ' The assignments below rely on AddFormulare leaving the new entry in Formular. If it
            ' does not, they fail and the function returns through Err_.
            basMain.CtlSetting.AddFormulare(frmObj.Name, exists)
            ' True here means the form entry was just created. The loop then skips the lookup for
            ' its controls and creates fresh control and column entries.
            blnFormFound = True
        End If

        basMain.CtlSetting.Formular.Breite = frmObj.Width
        basMain.CtlSetting.Formular.Hoehe = frmObj.Height
        ' Negative positions are stored as positive values: a window at X = -1500 is saved with
        ' Links 1500.
        basMain.CtlSetting.Formular.Oben = Math.Abs(frmObj.Location.Y)
        basMain.CtlSetting.Formular.Links = Math.Abs(frmObj.Location.X)

        'Alle Controls nach Steuerelementen durchsuchen, deren Größe geändert werden können
        For Each objControl As Control In CollectedControls(frmObj)

            'Standardmäßig die Controls als neu ansehen
            blnCtlFound = False

            Dim ctlBaseName As String = String.Empty
            ctlBaseName = objControl.GetType.Name

            Select Case ctlBaseName
                Case "ExtendedListView", "ExtendedDataGridView"
                    'SteuerelementCollection aus XML auslesen
                    If blnFormFound = False Then
                        basMain.CtlSetting.SelectSteuerelementByName(objControl.Name)
                    Else
                        ' For a newly created form no control entry can exist yet, so the lookup
                        ' is skipped and an entry is always added.
                        basMain.CtlSetting.Steuerelement = Nothing
                    End If

                    If basMain.CtlSetting.Steuerelement Is Nothing Then
                        basMain.CtlSetting.AddSteuerelemente(objControl.Name, exists)
                        ' A new control entry has no column rows, so the column loops below add
                        ' rows instead of updating them.
                        blnCtlFound = True
                    End If
            End Select

            ' For control types other than list and grid, Steuerelement may still hold an earlier
            ' control's entry, but the inner Select Case matches neither name, so nothing is
            ' written.
            If Not basMain.CtlSetting.Steuerelement Is Nothing Then
                Select Case objControl.GetType.Name
                    Case "ExtendedListView"
                        Dim ctlListView As ExtendedListView = CType(objControl, ExtendedListView)

                        ' Stored as the View enum's integer value, which GetFormResStrings accepts
                        ' only in the range 0 to 4.
                        basMain.CtlSetting.Steuerelement.Ansicht = ctlListView.View

                        'Sortierung
                        If ctlListView.Sorting <> System.Windows.Forms.SortOrder.None Then
                            basMain.CtlSetting.Steuerelement.Sortierungsspalte = ctlListView.SortColumnIndex
                            basMain.CtlSetting.Steuerelement.Sortierungsfolge = ctlListView.SortColumnOrder
                        Else
                            ' An unsorted list is stored as order 0 and column -1, values the
                            ' restore step rejects, so no sort is applied later.
                            basMain.CtlSetting.Steuerelement.Sortierungsfolge = 0
                            basMain.CtlSetting.Steuerelement.Sortierungsspalte = -1
                        End If

                        'Gruppierung
                        If ctlListView.Groups.Count > 0 Then
                            ' Grouping is saved as on whenever the list view has any groups, and
                            ' restored with the sort column and direction.
                            basMain.CtlSetting.Steuerelement.Gruppierung = True
                        Else
                            basMain.CtlSetting.Steuerelement.Gruppierung = False
                        End If

                        'Spaltenbreiten in XML speichern
                        Dim objColumn As System.Windows.Forms.ColumnHeader

                        If blnCtlFound = True Then
                            'Spaltenbreiten speichern bei neuem Control
                            For Each objColumn In ctlListView.Columns
                                ' Only when NewSpalte returns False are the fields of Spalte
                                ' filled. AddSpalte is called in either case.
                                If basMain.CtlSetting.NewSpalte() = False Then
                                    basMain.CtlSetting.Spalte.SteuerelementId = basMain.CtlSetting.Steuerelement.SteuerelementId
                                    basMain.CtlSetting.Spalte.Spaltenindex = objColumn.Index
                                    basMain.CtlSetting.Spalte.Reihenfolge = objColumn.DisplayIndex
                                    basMain.CtlSetting.Spalte.Spaltenbreite = objColumn.Width
                                End If
                                basMain.CtlSetting.AddSpalte(exists)
                            Next
                        Else
                            'Spaltenbreiten speichern bei schon vorhandenem Control
                            For Each objColumn In ctlListView.Columns
                                ' SpaltenList is the one SelectSteuerelementByName loaded for this
                                ' control, keyed by column index. Existing rows are updated in
                                ' place, columns added since the last save get new rows, and rows
                                ' for removed columns are kept.
                                If basMain.CtlSetting.SpaltenList.ContainsKey(objColumn.Index) Then
                                    Dim ctlSpaltenSettings As Data.PMplusControlSettingsDs.SpaltenRow = basMain.CtlSetting.SpaltenList.Item(objColumn.Index)
                                    ctlSpaltenSettings.Spaltenindex = objColumn.Index
                                    ctlSpaltenSettings.Reihenfolge = objColumn.DisplayIndex
                                    ctlSpaltenSettings.Spaltenbreite = objColumn.Width
                                Else
                                    'Spaltenbreiten speichern bei neu hinzugefügter Control
                                    If basMain.CtlSetting.NewSpalte() = False Then
                                        basMain.CtlSetting.Spalte.SteuerelementId = basMain.CtlSetting.Steuerelement.SteuerelementId
                                        basMain.CtlSetting.Spalte.Spaltenindex = objColumn.Index
                                        basMain.CtlSetting.Spalte.Reihenfolge = objColumn.DisplayIndex
                                        basMain.CtlSetting.Spalte.Spaltenbreite = objColumn.Width
                                    End If
                                    basMain.CtlSetting.AddSpalte(exists)
                                End If

                            Next
                        End If

                    Case "ExtendedDataGridView"
                        Dim ctlDataGridView As ExtendedDataGridView = CType(objControl, ExtendedDataGridView)

                        'Sortierung
                        If (Not ctlDataGridView.SortedColumn Is Nothing) Then
                            basMain.CtlSetting.Steuerelement.Sortierungsspalte = ctlDataGridView.SortedColumn.Index
                            ' Maps the grid's SortOrder to the codes GetFormResStrings reads: 0
                            ' for none, 1 for ascending, 2 for descending.
                            Select Case ctlDataGridView.SortOrder
                                Case System.Windows.Forms.SortOrder.None
                                    basMain.CtlSetting.Steuerelement.Sortierungsfolge = 0
                                Case System.Windows.Forms.SortOrder.Ascending
                                    basMain.CtlSetting.Steuerelement.Sortierungsfolge = 1
                                Case System.Windows.Forms.SortOrder.Descending
                                    basMain.CtlSetting.Steuerelement.Sortierungsfolge = 2
                            End Select
                        Else
                            ' Stored as order 0 and column -1, the same "unsorted" values used for
                            ' the list view.
                            basMain.CtlSetting.Steuerelement.Sortierungsfolge = 0
                            basMain.CtlSetting.Steuerelement.Sortierungsspalte = -1
                        End If

                        'Spaltenbreiten in XML speichern
                        Dim objColumn As System.Windows.Forms.DataGridViewColumn

                        If blnCtlFound = True Then
                            'Spaltenbreiten speichern bei neuem Control
                            For Each objColumn In ctlDataGridView.Columns
                                If basMain.CtlSetting.NewSpalte() = False Then
                                    basMain.CtlSetting.Spalte.SteuerelementId = basMain.CtlSetting.Steuerelement.SteuerelementId
                                    basMain.CtlSetting.Spalte.Spaltenindex = objColumn.Index
                                    basMain.CtlSetting.Spalte.Reihenfolge = objColumn.DisplayIndex
                                    basMain.CtlSetting.Spalte.Spaltenbreite = objColumn.Width
                                End If
                                basMain.CtlSetting.AddSpalte(exists)
                            Next
                        Else
                            'Spaltenbreiten speichern bei schon vorhandenem Control
                            For Each objColumn In ctlDataGridView.Columns
                                If basMain.CtlSetting.SpaltenList.ContainsKey(objColumn.Index) Then
                                    Dim ctlSpaltenSettings As Data.PMplusControlSettingsDs.SpaltenRow = basMain.CtlSetting.SpaltenList.Item(objColumn.Index)
                                    ctlSpaltenSettings.Spaltenindex = objColumn.Index
                                    ctlSpaltenSettings.Reihenfolge = objColumn.DisplayIndex
                                    ctlSpaltenSettings.Spaltenbreite = objColumn.Width
                                Else
                                    'Spaltenbreiten speichern bei neu hinzugefügter Control
                                    If basMain.CtlSetting.NewSpalte() = False Then
                                        basMain.CtlSetting.Spalte.SteuerelementId = basMain.CtlSetting.Steuerelement.SteuerelementId
                                        basMain.CtlSetting.Spalte.Spaltenindex = objColumn.Index
                                        basMain.CtlSetting.Spalte.Reihenfolge = objColumn.DisplayIndex
                                        basMain.CtlSetting.Spalte.Spaltenbreite = objColumn.Width
                                    End If
                                    basMain.CtlSetting.AddSpalte(exists)
                                End If
                            Next
                        End If
                End Select
            End If
        Next
        'Einstellungen ordentlich in die Tabellen eintragen
        basMain.CtlSetting.UpdateAllSettingsTables()
        ' UpdateAllSettingsTables runs only after every control has been handled. An error earlier
        ' jumps to Err_, and this call is skipped.
        Exit Function

Err_:
        Return True
    End Function
#End Region

End Module
