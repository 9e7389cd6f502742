' Controller between the legend table dialog and the PropertyData store. It loads the table
' definitions from the legend settings file and shows the selected designation's table row and
' column rows in the dialog. On each validation event it writes the edited values back into those
' data rows, keeps the computed table height and width in step, and can insert the current table
' into the drawing through basMain.AcadObj. The shared state is m_tableData for the shown table,
' m_tableItemsData for its rows keyed by list position, and m_selColInx for the column in the
' editor. Calls are expected in the order New, FillData, OpenForm, then SaveTablePropertiesIntoDb
' or CreateTable.
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.Data
Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Common

''' <summary>
''' Nearly every method catches its own exceptions, shows the message in a critical message box
''' titled basMain.AppTitle and returns True for an error and False for success. The PropertyData
''' and dialog calls used here follow the same convention, which is why their results are tested
''' with Not to detect success.
''' </summary>
Public Class CfrmLegendenTable

#Region " local declarations "

    Private m_returnValue As Integer = 0              ' Rückgabewert des Formulars
    Private m_resMan As Resource                      ' Resourcenmanger
    Private m_frmLegTable As frmLegendenTable         ' Dialogfenster für Tabelleneigenschaften
    Private m_prpData As New PropertyData             ' PropertyData
    ''' <summary>
    ''' Maps each designation in cboDesignation to its table ID. After every load, copy, rename or
    ''' delete it is rebuilt from GetTableIdentifier and the combo items are refilled from its keys,
    ''' so the combo and this map hold the same names.
    ''' </summary>
    Private m_tableIdents As Dictionary(Of String, Integer) = Nothing ' IDs der Tabellenbezeichnungen
    ''' <summary>
    ''' Table row currently shown in the dialog. ShowFormTableData replaces it only when the
    ''' selected designation resolves to a different TableId, and all table-level edits (flags, row
    ''' heights, row count, layer, color) are written straight into this row.
    ''' </summary>
    Private m_tableData As PMplusPropertiesDs.PropertyTablesRow = Nothing ' Daten der gerade angezeigten Tabelle
    ''' <summary>
    ''' Item rows of m_tableData. Key -1 is the title row and keys 0..n-1 are the data columns in
    ''' the same order as the lsbColumns entries, so a listbox index can be used directly as a key.
    ''' GetTableDataItems rebuilds it after each add, delete or move.
    ''' </summary>
    Private m_tableItemsData As Dictionary(Of Integer, PMplusPropertiesDs.PropertyTableItemsRow) = Nothing ' Daten der TabellenItems
    ''' <summary>
    ''' Key of the column currently loaded into the single-selection editor, or -1.
    ''' ShowFormTableDataBySelectedColumn skips reloading when the index equals this value, so
    ''' callers reset it to -1 to force a refresh after the rows have changed.
    ''' </summary>
    Private m_selColInx As Integer = -1
    ''' <summary>
    ''' Stays Nothing until GetLocationPoints or CreateTable supplies corners or a point. While it
    ''' is Nothing, CreateTable asks the user for an insertion point; once set, CreateTable derives
    ''' the upper-left corner from its two coordinates.
    ''' </summary>
    Private m_insPoint As CKoordinaten = Nothing      ' Einfügepunkt (links oben)
    ''' <summary>
    ''' Filled only by CreateTable with the string returned by AcadObj.AddTable and exposed through
    ''' TableRef; it stays empty until a table has been inserted.
    ''' </summary>
    Private m_tableRef As String = String.Empty       ' Referenzzeichenfolge

    ' Flag wird gesetzt, wenn Daten durch das Initialisierungen schon in die 
    ' Dialogbox übergeben wurden. Der erste Aufruf der Validierungsfunktionen soll
    ' nichts tun und erst beim zweiten Aufruf, der durch den User ausgelöst wird,
    ' soll Code ausgeführt werden.
    Private m_initData As Boolean = True

#End Region

#Region " constructor "

    ''' <summary>
    ''' Parameterloser Konstruktor, die Klasse kann nur instanziiert werden, wenn
    ''' der Benutzer über eine gültige Lizenz verfügt.
    ''' </summary>
    Public Sub New()
        Try
            If m_resMan Is Nothing Then
                ' Resource texts for all messages, list entries and placeholder names in this
                ' class come from this manager, built for the configured language.
                m_resMan = New Resource(basMain.Config.Language)
            End If

            ' One dialog instance is created here and reused by OpenForm. The back reference in
            ' m_cfrmLegendenTable gives the form access to this instance.
            m_frmLegTable = New frmLegendenTable
            m_frmLegTable.m_cfrmLegendenTable = Me

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
    End Sub

#End Region

#Region " public property "

    Public Property ReturnValue() As Integer
        Set(ByVal Value As Integer)
            m_returnValue = Value
        End Set
        Get
            Return m_returnValue
        End Get
    End Property

    ''' <summary>
    ''' Setting this before CreateTable makes it skip the point prompt. GetLocationPoints overwrites
    ''' the value whenever the user picks two corners.
    ''' </summary>
    Public Property InsertPoints() As CKoordinaten
        Set(ByVal Value As CKoordinaten)
            m_insPoint = Value
        End Set
        Get
            Return m_insPoint
        End Get
    End Property

    Public ReadOnly Property TableRef() As String
        Get
            Return m_tableRef
        End Get
    End Property

#End Region

#Region " private function "

    ''' <summary>
    ''' Konvertiert den Übergabeparameter <i>dblValue</i> in einen String.
    ''' Angabe der Nachkommastellen: 5
    ''' </summary>
    Private Function DoubleToString(ByVal dblValue As Double) As String
        ' Rounds to five decimals before converting with the current culture's format. For
        ' example, 1.234567 becomes 1.23457 and 2.5 stays 2.5, so the text boxes never show long
        ' binary fractions.
        Return (Math.Round(dblValue, 5)).ToString
    End Function

#End Region

#Region " public function "

    ''' <summary>
    ''' Prepares every list control before any data is shown, then loads the settings and displays
    ''' the Standard table. The order matters because ShowFormTableData selects alignment values,
    ''' style texts and layer names that must already exist in the combos.
    ''' </summary>
    Public Function FillData() As Boolean
        Dim nError As Boolean = False
        Try
            ' Auto-Eintrag in Farblistboxen
            Dim autoItemText1 As String = m_resMan.GetResStringValue(2389)
            Dim autoItemText2 As String = m_resMan.GetResStringValue(2390)
            Dim autoItemText3 As String = m_resMan.GetResStringValue(2391)

            ' Combobox mit Layer füllen
            Dim layerListe As List(Of String)

            ' TextStyle Combobox füllen
            Dim textStyleListe As List(Of String)

            With m_frmLegTable
                ' Farblistboxen (TextColor, TitleColor, DataColor)
                .cboColor.ColorComboBox.Items.Add(autoItemText1)
                .cboColor.ColorComboBox.Items.Add(autoItemText2)
                .cboColor.ColorComboBox.Items.Add(autoItemText3)
                .cboColor.DistanceComboBoxLeft = -2
                .cboTitleColor.ColorComboBox.Items.Add(autoItemText1)
                .cboTitleColor.ColorComboBox.Items.Add(autoItemText2)
                .cboTitleColor.ColorComboBox.Items.Add(autoItemText3)
                .cboTitleColor.DistanceComboBoxLeft = -2
                .cboTextColor.ColorComboBox.Items.Add(autoItemText1)
                .cboTextColor.ColorComboBox.Items.Add(autoItemText2)
                .cboTextColor.ColorComboBox.Items.Add(autoItemText3)
                .cboTextColor.DistanceComboBoxLeft = -2
                .cboDataColor.ColorComboBox.Items.Add(autoItemText1)
                .cboDataColor.ColorComboBox.Items.Add(autoItemText2)
                .cboDataColor.ColorComboBox.Items.Add(autoItemText3)
                .cboDataColor.DistanceComboBoxLeft = -2

                ' Layer Combobox entspricht der Funktion cboLayer_DropDown im Hauptformular
                If .cboLayer.Items.Count = 0 Then
                    layerListe = basMain.AcadObj.LayerList()
                    .cboLayer.Items.AddRange(layerListe.ToArray)
                End If

                ' Textstyle Combobox entspricht der Funktion cboZStyle_DropDown im Hauptformular
                ' muss wegen der Druckauswertung extra geregelt werden
                textStyleListe = basMain.AcadObj.TextStyleListe()
                If .cboTitleStyle.Items.Count = 0 Then
                    .cboTitleStyle.Items.AddRange(textStyleListe.ToArray)
                End If
                If .cboTextStyle.Items.Count = 0 Then
                    .cboTextStyle.Items.AddRange(textStyleListe.ToArray)
                End If
                If .cboDataStyle.Items.Count = 0 Then
                    .cboDataStyle.Items.AddRange(textStyleListe.ToArray)
                End If

                ' ListboxControls mit Werten füllen
                ' Anordnung:
                '  -1 - Default-Eigenschaft, nicht anzeigen
                '   0 - links oben
                '   1 - mitte oben
                '   2 - rechts oben
                '   3 - links mitte
                '   4 - mitte mitte
                '   5 - rechts mitte
                '   6 - links unten
                '   7 - mitte unten
                '   8 - rechts unten      
                nError = DataTools.FillSortedListControlByResValues(m_resMan, 206, 214, "pos", .cboTitleAlig)
                nError = DataTools.FillSortedListControlByResValues(m_resMan, 206, 214, "pos", .cboTextAlig)
                nError = DataTools.FillSortedListControlByResValues(m_resMan, 206, 214, "pos", .cboDataAlig)
                nError = DataTools.FillSortedListControlByResValues(m_resMan, 100, 108, "dtp", .cboDataType)
            End With

            ' ReadPropertiesFromDb also clears m_initData, so from here on ShowFormTableData
            ' really reloads the form instead of returning early.
            ReadPropertiesFromDb()
            ShowFormTableDataByTabPage()

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Ändert im übergebenen TreeNode <paramref name="nd"/> die Texteigenschaft
    ''' <i>Text</i> in den in der Resourcendatei hinterlegten Text.
    ''' Die Eigenschaft <i>ToolTipText</i> des Nodes wird mit einem in der Resource
    ''' hinterlegten Text belegt, sofern ein solcher dort zu finden ist.
    ''' Im Ressourcentext muss neben dem Text, der als <i>Text</i> übergeben wird
    ''' der ToolTip-Text durch das "|"-Zeichen von dem Standardtext getrennt werden.
    ''' </summary>
    Private Function SetNodeResValues(ByVal nd As TreeNode, ByVal tagVal As Integer) As Boolean
        ' The resource text is split at the first and any further "|" characters. For example,
        ' "Columns|Edit columns" sets Text to "Columns" and ToolTipText to "Edit columns". Text
        ' after a second "|" is ignored. An empty resource text leaves the node unchanged, and the
        ' function always returns False.
        Dim resValue As String = m_resMan.GetResStringValue(tagVal)
        If resValue <> String.Empty Then
            Dim vals() As String = resValue.Split("|"c)
            nd.Text = vals(0)
            If vals.Length > 1 Then
                nd.ToolTipText = vals(1)
            End If
        End If
        Return False
    End Function

#End Region

#Region " public function "

    ''' <summary>
    ''' ShowDialog blocks until the dialog closes. Edits made in the meantime stay in m_prpData's
    ''' rows and reach the settings file only through SaveTablePropertiesIntoDb.
    ''' </summary>
    Public Function OpenForm() As Boolean
        Dim nError As Boolean = False
        Try
            m_frmLegTable.ShowDialog()

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Appends a new data column that copies the values of the selected column. The listbox is then
    ''' extended by hand instead of being refilled, so existing entries and their texts stay as they
    ''' are.
    ''' </summary>
    Public Function AddDataColumn() As Boolean
        Dim nError As Boolean = False
        Try
            Dim nInx As Integer

            ' The new row gets the current column count as its column number, which places it
            ' after the last column. For example, with 4 columns and column 1 selected, a copy of
            ' column 1 is created as column 4 with empty text. A False result means the copy
            ' succeeded.
            If Not m_prpData.CopyTableItem(String.Empty, _
                                           m_frmLegTable.lsbColumns.Items.Count, _
                                           m_tableItemsData(m_frmLegTable.lsbColumns.SelectedIndex)) Then
                ' Passing False rebuilds m_tableItemsData with the new row but leaves lsbColumns
                ' alone, so the matching entry is added on the next line under a unique
                ' placeholder name.
                GetTableDataItems(False)
                nInx = m_frmLegTable.lsbColumns.Items.Add(GetEmptyColumnName)
                ' Switching to single selection for a moment makes setting SelectedIndex leave
                ' only the new entry selected, even if several columns were selected before.
                ' Multi-selection is restored right after.
                m_frmLegTable.lsbColumns.SelectionMode = SelectionMode.One
                m_frmLegTable.lsbColumns.SelectedIndex = nInx
                m_frmLegTable.lsbColumns.SelectionMode = SelectionMode.MultiExtended

                Dim nHeight As Double = 0
                Dim nWidth As Double = 0
                GetTableSize(False, nHeight, nWidth)
            End If

            ' Recomputes the button states, because the column count has changed and Delete, Up
            ' and Down depend on it.
            EnabledControls()

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Removes the selected column's row from the data set and from the list, then selects the
    ''' neighbouring entry. With a multi-selection only the entry at SelectedIndex is removed.
    ''' </summary>
    Public Function DeleteDataColumn() As Boolean
        Dim nError As Boolean = False
        Try
            Dim nInx As Integer
            If m_frmLegTable.lsbColumns.SelectedItems.Count > 0 Then
                nInx = m_frmLegTable.lsbColumns.SelectedIndex
                ' Deleting through m_tableItemsData works because its keys equal listbox
                ' positions. GetTableDataItems then renumbers the remaining columns so keys and
                ' list positions match again.
                m_tableItemsData(nInx).Delete()
                GetTableDataItems(False)
                ' Forces the editor to reload, since the column at the old index is now a
                ' different row.
                m_selColInx = -1
                m_frmLegTable.lsbColumns.Items.RemoveAt(m_frmLegTable.lsbColumns.SelectedIndex)

                ' Keeps the selection in range after removing the last entry. For example, with
                ' three entries, deleting index 2 leaves two, so index 1 is selected. Deleting
                ' index 0 keeps index 0, which is now the former second column.
                If (nInx >= m_frmLegTable.lsbColumns.Items.Count) Then
                    nInx -= 1
                End If

                m_frmLegTable.lsbColumns.SelectedIndex = nInx
            End If

            Dim nHeight As Double = 0
            Dim nWidth As Double = 0
            ' Recomputed only for consistency; the results are not shown because updateCtl is
            ' False.
            GetTableSize(False, nHeight, nWidth)

            EnabledControls()

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Löscht die Details für die im Button-Click gewählte Bezeichnung aus der Datenbank.
    ''' Nach dem Löschen der Daten in der Benutzeroberfläche ist als Bezeichnung
    ''' 'Standard' ausgewählt.
    ''' </summary>
    Public Function DeleteTableProperties() As Boolean
        ' The current table row is captured before the view switches to Standard, because
        ' ShowFormTableData then replaces m_tableData. The captured row is deleted only after
        ' that, so the form never shows a deleted row. Standard itself cannot be chosen here
        ' because EnabledDesignationControls disables the delete button for it.
        Dim nError As Boolean = False
        Try
            Dim mbox As ExtendedMessageBox = New ExtendedMessageBox(m_resMan.StrResManager)
            Dim msgRes As DialogResult = mbox.MsgBox(ExtendedMessageBox.MessageType.Question, 6066)
            If msgRes = DialogResult.Yes Then
                Dim tableDataRow As PMplusPropertiesDs.PropertyTablesRow = m_tableData
                m_frmLegTable.cboDesignation.SelectedItem = "Standard"
                ' Alle Tabellendaten müssen als erstes aktualisiert werden!!!!
                ShowFormTableData()
                ' Jetzt kann mit dem Löschvorgang begonnen werden
                tableDataRow.Delete()
                ' Reloads the identifiers so the deleted designation disappears from the map and
                ' from the combo.
                m_tableIdents = m_prpData.GetTableIdentifier

                m_frmLegTable.cboDesignation.Items.Clear()
                m_frmLegTable.cboDesignation.Items.AddRange(m_tableIdents.Keys.ToArray)
                m_frmLegTable.cboDesignation.SelectedItem = "Standard"

                ' Standard is selected now, so this disables delete and rename again.
                EnabledDesignationControls()
                EnabledControls()
            End If

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Benenent die aktuelle Bezeichnung um, die koppelnde Tabellen-ID bleibt
    ''' erhalten.
    ''' </summary>
    Public Function RenameTableDesignation() As Boolean
        ' Renames a designation through a separate dialog. Standard is excluded twice: it is
        ' dropped from the name list and also passed as a protected value.
        Dim nError As Boolean = False
        Try
            Dim frmRenDesignation As New frmRenameDesignation
            ' Der Standardwert kann nicht umbenannt werden und wird auch nicht verändert
            ' Deshalb muss er bei der Übergabe der vorhandenen Bezeichnungen herausgeschnitten werden.
            ' Zur Sicherheit wird das Herausschneiden auch an das Formular weitergegeben.
            Dim protectedList As New List(Of String)
            protectedList.Add("Standard")
            frmRenDesignation.ProtectedValues = protectedList

            ' Collects the current combo texts as plain strings so the rename dialog can check
            ' them.
            Dim lstNames As List(Of String) = m_frmLegTable.cboDesignation.Items.Cast(Of Object)().Select(Function(item) CStr(item)).Select(Function(item) item).ToList()
            lstNames.Remove("Standard") ' Schutz Standardwert

            Dim resValue As String = m_resMan.GetResStringValue(2221)
            ' InitFormData returns False on success. Only then is the dialog shown, and a
            ' ReturnValue of 1 is taken as the user confirming the rename.
            If Not frmRenDesignation.InitFormData(resValue, lstNames, m_frmLegTable.cboDesignation.Text) Then
                frmRenDesignation.ShowDialog()
                If frmRenDesignation.ReturnValue = 1 Then
                    Dim actName As String = m_frmLegTable.cboDesignation.Text
                    ' ChangeTableDesignation also returns False on success. The combo is rebuilt
                    ' only in that case.
                    If Not m_prpData.ChangeTableDesignation(frmRenDesignation.NewDesignation, frmRenDesignation.CurrentDesignation) Then
                        ' If the renamed designation is the one on display, the new name is
                        ' selected afterwards. For example, renaming the shown "A" to "B" selects
                        ' "B", while renaming some other designation keeps "A" selected.
                        If actName = frmRenDesignation.CurrentDesignation Then
                            actName = frmRenDesignation.NewDesignation
                        End If

                        m_tableIdents = m_prpData.GetTableIdentifier
                        m_frmLegTable.cboDesignation.Items.Clear()
                        m_frmLegTable.cboDesignation.Items.AddRange(m_tableIdents.Keys.ToArray)
                        m_frmLegTable.cboDesignation.SelectedItem = actName
                    End If
                End If
            End If
            ' The rename dialog is disposed on every path that does not throw.
            frmRenDesignation.Dispose()

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    Public Function EnabledControls() As Boolean
        ' VB evaluates And before Or, so the column list and its Add and Delete buttons are
        ' disabled when both the header-text and data-line rows are unchecked, or when the first
        ' tab page is active.
        If Not m_frmLegTable.chkDatalines.Checked And _
               Not m_frmLegTable.chkHeadertexts.Checked Or _
               m_frmLegTable.tabRows.SelectedIndex = 0 Then
            m_frmLegTable.lsbColumns.Enabled = False
            m_frmLegTable.cmdAddDataCol.Enabled = False
            m_frmLegTable.cmdDelDataCol.Enabled = False
        Else
            m_frmLegTable.lsbColumns.Enabled = True
            m_frmLegTable.cmdAddDataCol.Enabled = True
            ' Delete needs at least two columns and a selection, so the table can never lose its
            ' last column through this button.
            If m_frmLegTable.lsbColumns.Items.Count > 1 And _
                       m_frmLegTable.lsbColumns.SelectedItems.Count > 0 Then
                m_frmLegTable.cmdDelDataCol.Enabled = True
            Else
                m_frmLegTable.cmdDelDataCol.Enabled = False
            End If
        End If

        m_frmLegTable.cmdUp.Enabled = False
        m_frmLegTable.cmdDown.Enabled = False
        ' Up and Down are enabled only for an enabled list with at least two entries and a
        ' selection. Up is enabled when the selection is not first, and Down when it is not last.
        ' For example, with four columns and index 3 selected, only Up is enabled.
        If m_frmLegTable.lsbColumns.Items.Count > 1 And _
           m_frmLegTable.lsbColumns.Enabled AndAlso _
           m_frmLegTable.lsbColumns.SelectedItems.Count > 0 Then
            If m_frmLegTable.lsbColumns.SelectedIndex > 0 Then
                m_frmLegTable.cmdUp.Enabled = True
            End If
            If m_frmLegTable.lsbColumns.SelectedIndex < m_frmLegTable.lsbColumns.Items.Count - 1 Then
                m_frmLegTable.cmdDown.Enabled = True
            End If
        End If

        Return False
    End Function

    Public Function EnabledColumnControls() As Boolean
        ' Each row section (title, header texts, data lines) follows its checkbox: its group box,
        ' its row height box and that box's label. The row count also follows the data-lines
        ' checkbox.
        With m_frmLegTable
            .grpTitle.Enabled = .chkHeadline.Checked
            .txtRowHeightHl.Enabled = .chkHeadline.Checked
            .lblRowHeightHl.Enabled = .chkHeadline.Checked
            .grpHeader.Enabled = .chkHeadertexts.Checked
            .txtRowHeightHt.Enabled = .chkHeadertexts.Checked
            .lblRowHeightHt.Enabled = .chkHeadertexts.Checked
            .grpDatalines.Enabled = .chkDatalines.Checked
            .txtRowHeightDl.Enabled = .chkDatalines.Checked
            .lblRowHeightDl.Enabled = .chkDatalines.Checked
            .txtRowCount.Enabled = .chkDatalines.Checked
            .lblRowCount.Enabled = .chkDatalines.Checked
        End With
        Return False
    End Function

    Public Function EnabledDesignationControls() As Boolean
        ' Delete and rename are enabled only for a non-empty designation that exists in
        ' m_tableIdents and is not "standard" in any letter case. A newly typed, unsaved name
        ' therefore keeps both buttons disabled.
        Dim designation As String = m_frmLegTable.cboDesignation.Text
        m_frmLegTable.cmdDelContext.Enabled = False
        m_frmLegTable.cmdRename.Enabled = False

        If designation <> String.Empty AndAlso m_tableIdents.ContainsKey(designation) AndAlso designation.ToLower <> "standard" Then
            m_frmLegTable.cmdDelContext.Enabled = True
            m_frmLegTable.cmdRename.Enabled = True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Zeigt Controls abhängig von ihrem Typ (Geometrie, Datenspalten oder Eigenschaften) an.
    ''' </summary>
    Public Function VisibleControlsByRowType() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Moves the selected column one place up (back = False) or down (back = True) in the list and
    ''' swaps the column numbers of the two affected rows accordingly. A move past either end does
    ''' nothing.
    ''' </summary>
    Public Function MoveListboxItem(ByVal back As Boolean) As Boolean
        Dim nError As Boolean = False
        Try
            If m_frmLegTable.lsbColumns.SelectedItems.Count > 0 Then
                ' vorhandene Eigenschaft verschieben
                Dim oldInx As Integer = m_frmLegTable.lsbColumns.SelectedIndex
                Dim newInx As Integer = oldInx - 1
                If back Then
                    newInx = oldInx + 1
                End If

                ' Uses the VB non-short-circuit And. Both bounds are checked because newInx can be
                ' -1 when moving the first entry up or equal to Count when moving the last entry
                ' down.
                If newInx >= 0 And newInx < m_frmLegTable.lsbColumns.Items.Count Then
                    ' The item object is kept before removal and inserted again, so its displayed
                    ' text survives the move.
                    Dim selItem As Object = m_frmLegTable.lsbColumns.SelectedItem
                    ' Item aus der ListBox löschen
                    m_frmLegTable.lsbColumns.Items.RemoveAt(oldInx)

                    ' Item wieder einfügen
                    m_frmLegTable.lsbColumns.Items.Insert(newInx, selItem)

                    ' Item auswählen
                    ' SelectedIndexChanged-Routine wird ausgelöst, da sich der Wert ändert
                    ' und die ItemText-Prüfung abgeschaltet ist
                    m_frmLegTable.lsbColumns.SelectedIndex = newInx

                    ' Neuen Item-ColNo festlegen und Daten tauschen
                    ' Der Tausch muss in einem Dateneditiervorgang ablaufen, da sonst
                    ' die eindeutige Where-Bedingung verloren geht.

                    Dim maxColNo As Integer = m_prpData.GetMaxColumnIndexByTableRow(m_tableData)
                    maxColNo += 1
                    m_tableItemsData(oldInx).ItemColNo = maxColNo
                    m_tableItemsData(newInx).ItemColNo = oldInx
                    m_tableItemsData(oldInx).ItemColNo = newInx

                    ' Daten neu füllen
                    GetTableDataItems(False)
                    m_selColInx = -1
                    ' The target index is passed explicitly so the editor shows the moved column
                    ' at its new position.
                    ShowFormTableDataBySelectedColumn(newInx)
                    ' Enabled-Eigenschaften neu setzen
                    EnabledControls()
                End If
            End If

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Builds the Standard definition from resource texts when none can be loaded. It has a title
    ''' entry with index -1 and four data columns with indices 0 to 3.
    ''' </summary>
    Private Function InitLegTableData() As Boolean
        Dim nError As Boolean = False
        Try
            Dim tableItems As New List(Of PropertyData.TableItemDef)

            tableItems.Add(New PropertyData.TableItemDef(-1, m_resMan.GetResStringValue(2890), -1))
            tableItems.Add(New PropertyData.TableItemDef(0, m_resMan.GetResStringValue(2891), 5))
            tableItems.Add(New PropertyData.TableItemDef(1, m_resMan.GetResStringValue(2892), 5))
            tableItems.Add(New PropertyData.TableItemDef(2, m_resMan.GetResStringValue(2893), 5))
            tableItems.Add(New PropertyData.TableItemDef(3, m_resMan.GetResStringValue(2894), 5))

            m_prpData.InitTableItems("Standard", m_resMan.GetResStringValue(2895), tableItems)
        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Reads the settings file into m_prpData and fills the designation combo. The return value is
    ''' True when the file could not be read, even if the Standard fallback below succeeded.
    ''' </summary>
    Private Function ReadPropertiesFromDb() As Boolean
        Dim ret As Boolean = False
        Try
            ' ReadDefXml returns False on success. Only then is m_tableIdents taken from the
            ' loaded data.
            ret = m_prpData.ReadDefXml(basMain.Config.LegendSettingsFile)
            If Not ret Then
                m_tableIdents = m_prpData.GetTableIdentifier
            End If

            ' Covers both a failed read (map still Nothing) and a file without a Standard table.
            ' In either case Standard is created and the identifiers are read again, so the code
            ' below can always select "Standard".
            If IsNothing(m_tableIdents) OrElse Not m_tableIdents.ContainsKey("Standard") Then
                ' Wenn die Identifier-Liste keinen Eintrag "Standard" beinhaltet,
                ' wurde die Datenbank nicht richtig angelegt. Sie muss also aufgebaut werden.
                InitLegTableData()
                m_tableIdents = m_prpData.GetTableIdentifier
            End If

            m_frmLegTable.cboDesignation.Items.Clear()
            m_frmLegTable.cboDesignation.Items.AddRange(m_tableIdents.Keys.ToArray)
            ' Standard is selected while m_initData is still True, so any refresh triggered by
            ' this selection returns early. The flag is cleared right after so the explicit
            ' ShowFormTableData call below does the single full load.
            m_frmLegTable.cboDesignation.SelectedItem = "Standard"
            m_initData = False
            ' Daten in das Formular einsetzen
            ShowFormTableData()

        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return ret
    End Function

    Private Function ShowFormTableData() As Boolean
        Dim nError As Boolean = False
        ' Skips all work during initial filling; see m_initData.
        If m_initData Then
            Return nError
        End If

        Try
            ' The combo text must be a known designation, otherwise the lookup throws and the
            ' catch shows the message. DesignationTextChanged checks the key before calling this.
            Dim tableId As Integer = m_tableIdents(m_frmLegTable.cboDesignation.Text)
            Dim oldTableId As Integer = -1
            If Not IsNothing(m_tableData) Then
                oldTableId = m_tableData.TableId
            End If

            ' Reloads only when another table is selected. Re-selecting the same designation keeps
            ' the form as it is and only refreshes the button states.
            If oldTableId <> tableId Then
                m_tableData = m_prpData.GetTableItemsById(tableId)

                With m_frmLegTable
                    ' The flags are set before EnabledColumnControls so the group and row height
                    ' boxes follow the loaded table.
                    .chkHeadline.Checked = m_tableData.Headline
                    .chkHeadertexts.Checked = m_tableData.Headertexts
                    .chkDatalines.Checked = m_tableData.Datalines
                    EnabledColumnControls()
                    .txtRowHeightHl.Text = DoubleToString(m_tableData.HeadlineHeight)
                    .txtRowHeightHt.Text = DoubleToString(m_tableData.HeadertextsHeight)
                    .txtRowHeightDl.Text = DoubleToString(m_tableData.DatalinesHeight)
                    ' A table without a layer shows a resource text in the layer combo instead of
                    ' an empty box.
                    If Not m_tableData.IsLayerNull Then
                        .cboLayer.Text = m_tableData.Layer
                    Else
                        .cboLayer.Text = m_resMan.GetResStringValue(2215)
                    End If

                    .txtRowCount.Text = m_tableData.NumberData.ToString

                    ' Color strings are "ByLayer", "ByBlock" or an RGB string for SetRgbColor. A
                    ' null color falls back to index 0, which is the ByLayer entry.
                    If Not m_tableData.IsColorNull Then
                        Select Case m_tableData.Color
                            Case "ByLayer"
                                .cboColor.SelectedIndex = 0
                            Case "ByBlock"
                                .cboColor.SelectedIndex = 1
                            Case Else
                                .cboColor.SetRgbColor(m_tableData.Color)
                        End Select
                    Else
                        .cboColor.SelectedIndex = 0
                    End If

                    ' Daten der Spalten holen
                    GetTableDataItems()
                    ShowFormTableDataTitle()
                    ' Daten in Textfelder für Tabellenhöhe schreiben
                    Dim nHeight As Double = 0
                    Dim nWidth As Double = 0
                    ' Writes the computed height and width into txtHeight and txtWidth.
                    GetTableSize(True, nHeight, nWidth)
                    ' Reset so the editor loads the column at the list selection of the new table
                    ' even when the index is the same as before.
                    m_selColInx = -1
                    ShowFormTableDataBySelectedColumn()
                End With
            End If

            EnabledControls()

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Shows the title entry, which is always stored under key -1 in m_tableItemsData. A null title
    ''' text is shown as an empty box.
    ''' </summary>
    Public Function ShowFormTableDataTitle() As Boolean
        Dim nError As Boolean = False
        Try
            Dim tableItemTitle As PMplusPropertiesDs.PropertyTableItemsRow = m_tableItemsData(-1)
            With m_frmLegTable
                If tableItemTitle.IsTextNull Then
                    .txtTitle.Text = String.Empty
                Else
                    .txtTitle.Text = tableItemTitle.Text
                End If
                .txtTitleHeight.Text = DoubleToString(tableItemTitle.HeaderHeight)
                ' Same color mapping as for the table color. Only "ByLayer" and "ByBlock" map to
                ' fixed combo indices, and anything else is handed to SetRgbColor.
                Select Case tableItemTitle.HeaderColor
                    Case "ByLayer"
                        .cboTitleColor.SelectedIndex = 0
                    Case "ByBlock"
                        .cboTitleColor.SelectedIndex = 1
                    Case Else
                        .cboTitleColor.SetRgbColor(tableItemTitle.HeaderColor)
                End Select
                .cboTitleAlig.SelectedValue = tableItemTitle.HeaderAlignment.ToString
                .cboTitleStyle.Text = tableItemTitle.HeaderStyle
            End With

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Zeigt Datenspaltenparameter an.
    ''' Der Parameter ist optional und wird für die Verschiebefunktion verwendet, die
    ''' in einer For-Schleife auf eigentlich noch nicht vorhandene Parameter zugreift.
    ''' </summary>
    Public Function ShowFormTableDataBySelectedColumn() As Boolean
        ' Passes -1 so the current list selection decides which column is shown.
        Return ShowFormTableDataBySelectedColumn(-1)
    End Function

    ''' <summary>
    ''' Zeigt Datenspaltenparameter an.
    ''' </summary>
    ''' <param name="nSelInx">Parameter für Verschiebefunktion.
    ''' Sonst muss -1 mitgegeben werden.
    ''' </param>
    Public Function ShowFormTableDataBySelectedColumn(ByVal nSelInx As Integer) As Boolean
        ' With several selected columns, the editor shows a value only where all selected rows
        ' agree and blanks the others. With a single selection, it loads that column's values
        ' unless it is already loaded.
        Dim nError As Boolean = False

        Try
            Dim selItems As List(Of Integer)
            ' Multi-selection: the controls must accept blanks, since differing values are shown
            ' empty. The per-column text box is disabled by ControlsAllowBlank.
            If m_frmLegTable.lsbColumns.SelectedItems.Count > 1 Then
                ' Datenkopieren für Mehrfachselektion
                m_selColInx = -1

                ControlsAllowBlank(True)

                selItems = New List(Of Integer)
                ' Listbox indices can be compared with the dictionary keys directly because keys
                ' 0..n-1 follow the list order. The title key -1 can never match.
                For Each colInx As Integer In m_frmLegTable.lsbColumns.SelectedIndices
                    selItems.Add(colInx)
                Next

                ' Variable für Zugriff auf die gefundenen Werte
                Dim tableItemsCtl As PMplusPropertiesDs.PropertyTableItemsRow = Nothing
                Dim foundWidth As Boolean = False
                Dim foundHeaderHeight As Boolean = False
                Dim foundHeaderColor As Boolean = False
                Dim foundHeaderAlig As Boolean = False
                Dim foundHeaderStyle As Boolean = False
                Dim foundDataHeight As Boolean = False
                Dim foundDataColor As Boolean = False
                Dim foundDataAlig As Boolean = False
                Dim foundDataStyle As Boolean = False
                Dim foundDataDataType As Boolean = False
                ' The first selected row becomes the reference, and each later row only sets flags
                ' for fields that differ from it. Once a flag is set, that field is not compared
                ' again.
                For Each kvpTableItems As KeyValuePair(Of Integer, PMplusPropertiesDs.PropertyTableItemsRow) In m_tableItemsData
                    If selItems.Contains(kvpTableItems.Key) Then
                        Dim tableItemRow As PMplusPropertiesDs.PropertyTableItemsRow = kvpTableItems.Value

                        If IsNothing(tableItemsCtl) Then
                            ' Wenn das ControlItem "Nothing" ist, wird die Suchabfrage mit dem ersten zu
                            ' findenen Wert begonnen
                            tableItemsCtl = tableItemRow
                        Else
                            ' Suchen, ob in der Liste gleiche Werte vorhanden sind
                            ' Wenn Werte ungleich sind, Suchparameter für die Wertzuweisung setzen
                            If Not foundWidth Then
                                If tableItemsCtl.Width <> tableItemRow.Width Then
                                    foundWidth = True
                                End If
                            End If
                            If Not foundHeaderHeight Then
                                If tableItemsCtl.HeaderHeight <> tableItemRow.HeaderHeight Then
                                    foundHeaderHeight = True
                                End If
                            End If
                            If Not foundHeaderColor Then
                                If tableItemsCtl.HeaderColor <> tableItemRow.HeaderColor Then
                                    foundHeaderColor = True
                                End If
                            End If
                            If Not foundHeaderAlig Then
                                If tableItemsCtl.HeaderAlignment <> tableItemRow.HeaderAlignment Then
                                    foundHeaderAlig = True
                                End If
                            End If
                            If Not foundHeaderStyle Then
                                If tableItemsCtl.HeaderStyle <> tableItemRow.HeaderStyle Then
                                    foundHeaderStyle = True
                                End If
                            End If
                            If Not foundDataHeight Then
                                If tableItemsCtl.DataHeight <> tableItemRow.DataHeight Then
                                    foundDataHeight = True
                                End If
                            End If
                            If Not foundDataColor Then
                                If tableItemsCtl.DataColor <> tableItemRow.DataColor Then
                                    foundDataColor = True
                                End If
                            End If
                            If Not foundDataAlig Then
                                If tableItemsCtl.DataAlignment <> tableItemRow.DataAlignment Then
                                    foundDataAlig = True
                                End If
                            End If
                            If Not foundDataStyle Then
                                If tableItemsCtl.DataStyle <> tableItemRow.DataStyle Then
                                    foundDataStyle = True
                                End If
                            End If
                            If Not foundDataDataType Then
                                If tableItemsCtl.DataDataType <> tableItemRow.DataDataType Then
                                    foundDataDataType = True
                                End If
                            End If
                        End If
                    End If
                Next

                ' Shows the shared value or blanks the field. For example, with widths 5, 5 and 8
                ' and header heights 2.5 for all three, the width box is emptied and the text
                ' height box shows 2.5.
                If Not foundWidth Then
                    m_frmLegTable.txtColWidth.Text = DoubleToString(tableItemsCtl.Width)
                Else
                    m_frmLegTable.txtColWidth.Text = String.Empty
                End If

                If Not foundHeaderHeight Then
                    m_frmLegTable.txtTextHeight.Text = DoubleToString(tableItemsCtl.HeaderHeight)
                Else
                    m_frmLegTable.txtTextHeight.Text = String.Empty
                End If
                If Not foundHeaderColor Then
                    Select Case tableItemsCtl.HeaderColor
                        Case "ByLayer"
                            m_frmLegTable.cboTextColor.SelectedIndex = 0
                        Case "ByBlock"
                            m_frmLegTable.cboTextColor.SelectedIndex = 1
                        Case Else
                            m_frmLegTable.cboTextColor.SetRgbColor(tableItemsCtl.HeaderColor)
                    End Select
                Else
                    ' A differing color is shown by clearing both the selection and the inner
                    ' combo text, so no entry looks chosen.
                    m_frmLegTable.cboTextColor.SelectedIndex = -1
                    m_frmLegTable.cboTextColor.ColorComboBox.Text = String.Empty
                End If
                If Not foundHeaderAlig Then
                    m_frmLegTable.cboTextAlig.SelectedValue = tableItemsCtl.HeaderAlignment.ToString
                Else
                    m_frmLegTable.cboTextAlig.SelectedIndex = -1
                End If
                If Not foundHeaderStyle Then
                    m_frmLegTable.cboTextStyle.Text = tableItemsCtl.HeaderStyle
                Else
                    m_frmLegTable.cboTextStyle.Text = String.Empty
                End If

                If Not foundDataHeight Then
                    m_frmLegTable.txtDataHeight.Text = DoubleToString(tableItemsCtl.DataHeight)
                Else
                    m_frmLegTable.txtDataHeight.Text = String.Empty
                End If
                If Not foundDataColor Then
                    Select Case tableItemsCtl.DataColor
                        Case "ByLayer"
                            m_frmLegTable.cboDataColor.SelectedIndex = 0
                        Case "ByBlock"
                            m_frmLegTable.cboDataColor.SelectedIndex = 1
                        Case Else
                            m_frmLegTable.cboDataColor.SetRgbColor(tableItemsCtl.DataColor)
                    End Select
                Else
                    m_frmLegTable.cboDataColor.SelectedIndex = -1
                    m_frmLegTable.cboDataColor.ColorComboBox.Text = String.Empty
                End If
                If Not foundDataAlig Then
                    m_frmLegTable.cboDataAlig.SelectedValue = tableItemsCtl.DataAlignment.ToString
                Else
                    m_frmLegTable.cboDataAlig.SelectedIndex = -1
                End If
                If Not foundDataStyle Then
                    m_frmLegTable.cboDataStyle.Text = tableItemsCtl.DataStyle
                Else
                    m_frmLegTable.cboDataStyle.Text = String.Empty
                End If
                If Not foundDataDataType Then
                    m_frmLegTable.cboDataType.SelectedValue = tableItemsCtl.DataDataType.ToString
                Else
                    m_frmLegTable.cboDataType.SelectedIndex = -1
                End If

            Else
                ' Daten aus einer einzigen Auswahl kopieren
                ControlsAllowBlank(False)

                Dim nSelectInx As Integer = -2

                ' An explicit index from MoveListboxItem takes precedence over SelectedIndex.
                If nSelInx > -1 Then
                    nSelectInx = nSelInx
                Else
                    nSelectInx = m_frmLegTable.lsbColumns.SelectedIndex
                End If

                ' Prüfung der Listboxauswahl nur ausführen, wenn der Wert sich ändert
                ' dadurch wird das ganze Neu-Belegen vermieden
                If m_selColInx <> nSelectInx AndAlso m_tableItemsData.ContainsKey(nSelectInx) Then
                    Dim tableItem As PMplusPropertiesDs.PropertyTableItemsRow = m_tableItemsData(nSelectInx)
                    m_selColInx = nSelectInx

                    With m_frmLegTable
                        If tableItem.IsTextNull Then
                            .txtText.Text = String.Empty
                        Else
                            .txtText.Text = tableItem.Text
                        End If
                        .txtColWidth.Text = DoubleToString(tableItem.Width)
                        .txtTextHeight.Text = DoubleToString(tableItem.HeaderHeight)
                        .txtDataHeight.Text = DoubleToString(tableItem.DataHeight)
                        Select Case tableItem.HeaderColor
                            Case "ByLayer"
                                .cboTextColor.SelectedIndex = 0
                            Case "ByBlock"
                                .cboTextColor.SelectedIndex = 1
                            Case Else
                                .cboTextColor.SetRgbColor(tableItem.HeaderColor)
                        End Select

                        Select Case tableItem.DataColor
                            Case "ByLayer"
                                .cboDataColor.SelectedIndex = 0
                            Case "ByBlock"
                                .cboDataColor.SelectedIndex = 1
                            Case Else
                                .cboDataColor.SetRgbColor(tableItem.DataColor)
                        End Select

                        .cboTextAlig.SelectedValue = tableItem.HeaderAlignment.ToString
                        .cboDataAlig.SelectedValue = tableItem.DataAlignment.ToString
                        .cboDataType.SelectedValue = tableItem.DataDataType.ToString
                        .cboTextStyle.Text = tableItem.HeaderStyle
                        .cboDataStyle.Text = tableItem.DataStyle
                    End With
                End If
            End If

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Zeigt Formularinhalte abhängig vom gewählten Pagereiter an.
    ''' </summary>
    Public Function ShowFormTableDataByTabPage() As Boolean
        ' Refreshes the tab-dependent controls. EnabledControls disables the column list on the
        ' first tab page.
        Dim nError As Boolean = False
        Try
            VisibleControlsByRowType()
            EnabledControls()

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Returns the resource base name for unnamed columns, made unique against the current list
    ''' entries. The comparison ignores letter case.
    ''' </summary>
    Public Function GetEmptyColumnName() As String
        ' Standarddatenspaltenname abholen
        ' Den gleichen Namen gibt es nur einmal
        Dim emptyColumn As String = "DataColumn"
        Try
            Dim columnName As String = m_resMan.GetResStringValue(2896)
            emptyColumn = columnName

            Dim doSearch As Boolean = True
            Dim counter As Integer = 0

            ' Each pass scans the whole list and tries the next suffix on a hit. For example, with
            ' entries base and base(1), the first pass finds base, the second finds base(1), and
            ' base(2) is returned. If reading the resource fails, the fixed name is returned
            ' without the check.
            While doSearch
                doSearch = False

                For Each itemValue As String In m_frmLegTable.lsbColumns.Items
                    If itemValue.ToUpper = emptyColumn.ToUpper Then
                        doSearch = True
                    End If
                Next

                If doSearch Then
                    counter += 1
                    emptyColumn = columnName & "(" & counter.ToString & ")"
                End If
            End While

        Catch ex As Exception
            emptyColumn = "DataColumn"
        End Try
        Return emptyColumn
    End Function

    ''' <summary>
    ''' Liest die Datensätze der Spalteneigenschaften aus der Datenbank
    ''' Diese Variable wird durch ein eigenständiges Routine abgearbeitet,
    ''' um die sonst zu häufige Lese-Aktivität auf die Datenbank zu minimieren.
    ''' </summary>
    Private Function GetTableDataItems() As Boolean
        ' The parameterless overload also clears and refills lsbColumns.
        Return GetTableDataItems(True)
    End Function

    ''' <summary>
    ''' Liest die Datensätze der Spalteneigenschaften aus der Datenbank.
    ''' Diese Variable wird durch ein eigenständiges Routine abgearbeitet,
    ''' um die sonst zu häufige Lese-Aktivität auf die Datenbank zu minimieren.
    ''' </summary>
    ''' <param name="addItems">Ist der Wert <i>False</i>, so wird nur die Collection
    ''' <i>tableItemsData</i> berücksichtigt. In der ListBox <i>lsbColumns</i>
    ''' wird nur ggf. der Inhalt von Spaltentexten ersetzt. Der Aufruf mit Parameter
    ''' <i>False</i> kann aus Funktionen heraus geschehen, die selbstständig die 
    ''' ListBox füllen möchten.</param>
    Private Function GetTableDataItems(ByVal addItems As Boolean) As Boolean
        Dim nError As Boolean = False

        Try
            ' A fresh dictionary on each call leaves no stale keys after a deletion or a move.
            m_tableItemsData = New Dictionary(Of Integer, PMplusPropertiesDs.PropertyTableItemsRow)

            ' The selection is remembered before the listbox may be cleared, so it can be restored
            ' below.
            Dim selectColumn As Integer = m_frmLegTable.lsbColumns.SelectedIndex
            If addItems Then
                m_frmLegTable.lsbColumns.Items.Clear()
            End If

            ' SortedDictionary zum sortierten Einfügen und zum späteren Durchlaufen
            Dim sortTableItemsData As New SortedDictionary(Of Integer, PMplusPropertiesDs.PropertyTableItemsRow)

            Dim newColInx = 0
            Dim newEmptyInx = 0
            ' Rows with a column number of -1 or less go directly into the map under that number
            ' (the title uses -1). Data columns are sorted first. Duplicate column numbers among
            ' the data columns make SortedDictionary.Add throw, which the catch reports.
            For Each tableItem As PMplusPropertiesDs.PropertyTableItemsRow In m_tableData.GetPropertyTableItemsRows
                If tableItem.ItemColNo > -1 Then
                    sortTableItemsData.Add(tableItem.ItemColNo, tableItem)
                Else
                    m_tableItemsData.Add(tableItem.ItemColNo, tableItem)
                End If
            Next

            ' Sortierten Dictionary-Wert lesen und in die "richtige" Dictionary und Listbox einfügen
            Dim actCol As PMplusPropertiesDs.PropertyTableItemsRow
            For Each actCol In sortTableItemsData.Values

                ' Column numbers are made consecutive and written back to the rows. For example,
                ' numbers 0, 2 and 5 become 0, 1 and 2, which marks the changed rows as modified
                ' in the data set.
                If actCol.ItemColNo <> newColInx Then
                    actCol.ItemColNo = newColInx
                End If
                m_tableItemsData.Add(newColInx, actCol)

                If addItems Then
                    ' Columns without text are listed as the resource base name, then base(1),
                    ' base(2) and so on, in column order.
                    If actCol.IsTextNull Then
                        If newEmptyInx = 0 Then
                            m_frmLegTable.lsbColumns.Items.Add(m_resMan.GetResStringValue(2896))
                        Else
                            m_frmLegTable.lsbColumns.Items.Add(m_resMan.GetResStringValue(2896) & "(" & newEmptyInx.ToString & ")")
                        End If
                        newEmptyInx += 1
                    Else
                        m_frmLegTable.lsbColumns.Items.Add(actCol.Text)
                    End If
                End If

                newColInx += 1
            Next

            ' Alten Selektionsstatus wiederherstellen
            If m_frmLegTable.lsbColumns.Items.Count > 0 And addItems Then
                If selectColumn > -1 Then
                    If selectColumn < m_frmLegTable.lsbColumns.Items.Count Then
                        m_frmLegTable.lsbColumns.SelectedIndex = selectColumn
                    Else
                        m_frmLegTable.lsbColumns.SelectedIndex = 0
                    End If
                Else
                    m_frmLegTable.lsbColumns.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Sets selId to the table ID of the typed or selected designation and shows that table. It
    ''' sets -1 when the text is not a known designation, which DesignationValidating takes as a new
    ''' name.
    ''' </summary>
    Public Function DesignationTextChanged(ByRef selId As Integer) As Boolean
        Dim nError As Boolean = False
        Try
            If m_tableIdents.ContainsKey(m_frmLegTable.cboDesignation.Text) Then
                selId = m_tableIdents(m_frmLegTable.cboDesignation.Text)
                ShowFormTableData()
            Else
                selId = -1
            End If

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Prüfung der Bezeichnung.
    ''' Im Vergleich zu den anderen Validating-Funktionen ändert diese in der
    ''' <i>reason-propterty</i> der <i>e</i>-Variablen (Prüfung von Objekt-Instanzen
    ''' nicht selbst, sondern übergibt die Prüfung an eigene Unterfunktionen
    ''' """" (else-Zweig)):
    ''' </summary>
    Public Function DesignationValidating() As Boolean
        ' Asks for confirmation before creating a new designation.
        Return DesignationValidating(True)
    End Function

    ''' <summary>
    ''' Prüfung der Bezeichnung.
    ''' Im Vergleich zu den anderen Validating-Funktionen ändert diese in der
    ''' <i>reason-propterty</i> der <i>e</i>-Variablen (Prüfung von Objekt-Instanzen
    ''' nicht selbst, sondern übergibt die Prüfung an eigene Unterfunktionen
    ''' """" (else-Zweig)):
    ''' </summary>
    Public Function DesignationValidating(ByVal showQuery As Boolean) As Boolean
        ' For an unknown designation, either creates it as a copy of the table on display or
        ' restores the previous name. Afterwards the column editor and the designation buttons are
        ' refreshed.
        Dim nError As Boolean = False
        Try
            Dim selId As Integer = -1
            DesignationTextChanged(selId)

            If selId = -1 Then
                ' Es wurde eine neue Bezeichnung eingegeben oder die alte gelöscht.
                Dim msgRes As DialogResult = DialogResult.Yes
                ' With showQuery False, creation is treated as confirmed without asking.
                If showQuery Then
                    Dim mbox As ExtendedMessageBox = New ExtendedMessageBox(m_resMan.StrResManager)
                    msgRes = mbox.MsgBox(ExtendedMessageBox.MessageType.Question, 6064)
                End If

                If msgRes = DialogResult.Yes Then
                    Dim designation As String = m_frmLegTable.cboDesignation.Text
                    ' CopyTableItems copies the current table under the new name and returns False
                    ' on success. The identifiers and combo are then reloaded, and the new
                    ' designation is selected and shown through DesignationTextChanged.
                    If Not m_prpData.CopyTableItems(designation, m_tableData.TableId) Then
                        m_tableIdents = m_prpData.GetTableIdentifier
                        m_frmLegTable.cboDesignation.Items.Clear()
                        m_frmLegTable.cboDesignation.Items.AddRange(m_tableIdents.Keys.ToArray)

                        m_frmLegTable.cboDesignation.SelectedItem = designation
                        DesignationTextChanged(selId)
                    End If
                Else
                    ' Declining puts the combo back to the designation of the table still on
                    ' display, so combo and m_tableData agree again.
                    m_frmLegTable.cboDesignation.SelectedItem = m_tableData.Designation
                End If
            End If

            ShowFormTableDataBySelectedColumn()
            EnabledDesignationControls()

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Writes the column text box into the column shown in the editor. An empty box stores a null
    ''' text, which later shows the placeholder name in the list.
    ''' </summary>
    Public Function DesignationItemsValidating() As Boolean
        Dim nError As Boolean = False
        Try
            If m_tableItemsData.ContainsKey(m_selColInx) Then
                Dim nItem As PMplusPropertiesDs.PropertyTableItemsRow = m_tableItemsData(m_selColInx)
                If m_frmLegTable.txtText.Text <> String.Empty Then
                    nItem.Text = m_frmLegTable.txtText.Text
                Else
                    nItem.SetTextNull()
                End If
                ' Text nur ändern, wenn TabPage "Spaltendaten" aktiv ist
                If m_frmLegTable.tabRows.SelectedIndex = 1 Then
                    If Not nItem.IsTextNull Then
                        m_frmLegTable.lsbColumns.Items.Item(m_frmLegTable.lsbColumns.SelectedIndex) = nItem.Text
                    Else
                        ' A null text gets a new placeholder only if the current entry does not
                        ' already start with the resource base name. For example, clearing the
                        ' text "Length" replaces it with a unique placeholder, while an entry that
                        ' is already base(2) is kept.
                        Dim dgResTxt As String = m_resMan.GetResStringValue(2896)
                        Dim lsbText As String = CStr(m_frmLegTable.lsbColumns.Items.Item(m_frmLegTable.lsbColumns.SelectedIndex))
                        If lsbText.Length > dgResTxt.Length Then
                            lsbText = lsbText.Substring(0, dgResTxt.Length)
                        End If
                        If lsbText <> dgResTxt Then
                            m_frmLegTable.lsbColumns.Items.Item(m_frmLegTable.lsbColumns.SelectedIndex) = GetEmptyColumnName()
                        End If

                    End If
                End If
            End If

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Pushes the table changes through PropertyData and then writes the whole definition to the
    ''' same settings file that ReadPropertiesFromDb loads. The return values of both calls are not
    ''' checked; only exceptions set the error flag.
    ''' </summary>
    Public Function SaveTablePropertiesIntoDb() As Boolean
        Dim nError As Boolean = False
        Try
            m_prpData.UpdatePropertyDataTables(PropertyData.PropertyTable.Table)
            m_prpData.WriteDefXml(basMain.Config.LegendSettingsFile)

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function


    ''' <summary>
    ''' Speichert den Wert der CheckBox in dem ComboBox-Item des Datatables
    ''' </summary>
    Public Function TableComboBoxItemsValidating(ByVal chkCtl As CheckBox) As Boolean
        ' Copies a row section checkbox into the matching flag of m_tableData by the control name.
        ' Other names change nothing, but the size is still recomputed.
        Dim nError As Boolean = False

        Try
            Select Case chkCtl.Name
                Case "chkHeadline"
                    m_tableData.Headline = chkCtl.Checked
                Case "chkHeadertexts"
                    m_tableData.Headertexts = chkCtl.Checked
                Case "chkDatalines"
                    m_tableData.Datalines = chkCtl.Checked
            End Select

            Dim tHeight As Double = 0.0
            Dim tWidth As Double = 0.0
            ' A section flag changes which rows count toward the height, so the height box is
            ' refreshed.
            GetTableSize(True, tHeight, tWidth)

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Speichert den geänderten Inhalt der Steuerelemente in die Datenbank.
    ''' <para>
    ''' Zurückgegebener Fehlercode:<br/>
    ''' 0: kein Fehler bzw. ohne Rechenauswirkung<br/>
    ''' 1: setzt eine Neuberechnung der Tabelle voraus<br/>
    ''' 2: setzt Neuberechnung der Höhe voraus<br/>
    ''' 3: setzt Neuberechnung der Breite voraus<br/>
    ''' </para>
    ''' </summary>
    Public Function TableItemsValidating(ByVal ctl As Control, _
                                         ByVal tableItem As Boolean) As Boolean
        ' Passes titleCtl False, so the value goes to the selected column or columns.
        Return TableItemsValidating(ctl, tableItem, False)
    End Function

    ''' <summary>
    ''' Speichert den geänderten Inhalt der Steuerelemente in die Datenbank.
    ''' </summary>
    ''' <param name="ctl">Control, dessen Wert gespeichert werden soll.</param>
    ''' <param name="tableItem">Flag, das anzeigt, ob ein Wert der Tabelle (<i>True</i>)
    ''' oder der Datenspalte (<i>False</i>) gelesen werden soll. Der Text der Kopfzeile
    ''' einer Spalte ist ein Tabellenwert, da er aufgrund der Texteinheitlichkeit der
    ''' Mulitselection übergeordnet stehen muss.</param>
    ''' <param name="titleCtl">Flag, welches anzeigt, ob ein Eintrag einer Spalte
    ''' oder aber dem Tabellentitel zuzuordnen ist. Bis auf die Werte Text (Titel oder
    ''' Spalte), VerticalData (Bereich der 1. Spalte) HorizontaleData (Mehrfachspalten)
    ''' sind alle anderen Eigenschaft ihrem Wert nach identisch und werden deshalb über
    ''' diesen Parameter gesteuert.</param>
    ''' <returns>Zurückgegebener Fehlercode:<br/>
    ''' 0: kein Fehler bzw. ohne Rechenauswirkung<br/>
    ''' 1: setzt eine Neuberechnung der Tabelle voraus<br/>
    ''' 2: setzt Neuberechnung der Höhe voraus<br/>
    ''' 3: setzt Neuberechnung der Breite voraus<br/>
    ''' </returns>
    Public Function TableItemsValidating(ByVal ctl As Control, _
                                         ByVal tableItem As Boolean, _
                                         ByVal titleCtl As Boolean) As Boolean
        ' nReturn is local and only selects the follow-up step: 1 recomputes and shows the size, 2
        ' scales row heights to txtHeight, 3 scales column widths to txtWidth, and -1 does
        ' nothing. The Boolean result is only the error flag.
        Dim nError As Boolean = False
        Dim nReturn As Integer = -1
        Try
            Dim ctlName As String = ctl.Name
            Dim txtCtl As ExtendedTextBox = Nothing

            If tableItem Then
                ' Title values go to the title row (-1) when titleCtl is set. Otherwise, with
                ' multi-selection, the value goes to every selected column, else to the column
                ' in m_selColInx.
                If m_tableItemsData.ContainsKey(m_selColInx) Or m_frmLegTable.lsbColumns.SelectedItems.Count > 1 Then

                    Dim itemCol As Integer = m_selColInx
                    If titleCtl Then
                        itemCol = -1
                    End If

                    Dim actColInx As New List(Of Integer)
                    ' Title controls always write to the title row. Column controls write to every
                    ' selected index with a multi-selection, and otherwise only to m_selColInx.
                    If Not titleCtl AndAlso m_frmLegTable.lsbColumns.SelectedItems.Count > 1 Then
                        For Each colInx As Integer In m_frmLegTable.lsbColumns.SelectedIndices
                            actColInx.Add(colInx)
                        Next
                    Else
                        actColInx.Add(itemCol)
                    End If

                    For Each actCol As Integer In actColInx
                        Dim nItem As PMplusPropertiesDs.PropertyTableItemsRow = m_tableItemsData(actCol)

                        Select Case ctlName
                            Case "txtColWidth"
                                ' Spaltentext ist immer ungleich
                                nItem.Width = m_frmLegTable.txtColWidth.DoubleValue
                                ' A width change alters the table width, so the total size is
                                ' recomputed. For example, setting width 4 on three selected
                                ' columns writes 4 to each, and txtWidth shows the new sum.
                                nReturn = 1
                            Case "txtTextHeight"
                                nItem.HeaderHeight = m_frmLegTable.txtTextHeight.DoubleValue
                            Case "cboTextColor"
                                If m_frmLegTable.cboTextColor.SelectedIndex = 0 Then
                                    nItem.HeaderColor = "ByLayer"
                                ElseIf m_frmLegTable.cboTextColor.SelectedIndex = 1 Then
                                    nItem.HeaderColor = "ByBlock"
                                Else
                                    nItem.HeaderColor = m_frmLegTable.cboTextColor.RgbColorString
                                End If
                            Case "cboTitleColor"
                                If m_frmLegTable.cboTitleColor.SelectedIndex = 0 Then
                                    nItem.HeaderColor = "ByLayer"
                                ElseIf m_frmLegTable.cboTitleColor.SelectedIndex = 1 Then
                                    nItem.HeaderColor = "ByBlock"
                                Else
                                    nItem.HeaderColor = m_frmLegTable.cboTitleColor.RgbColorString
                                End If
                            Case "txtTitle"
                                nItem.Text = ctl.Text
                            Case "cboTextStyle", "cboTitleStyle" ' Datentyp Zeichenfolge
                                nItem.HeaderStyle = ctl.Text
                            Case "cboTextAlig"
                                nItem.HeaderAlignment = Convert.ToInt32(m_frmLegTable.cboTextAlig.SelectedValue)
                            Case "cboTitleAlig"
                                nItem.HeaderAlignment = Convert.ToInt32(m_frmLegTable.cboTitleAlig.SelectedValue)
                            Case "txtDataHeight"
                                nItem.DataHeight = m_frmLegTable.txtDataHeight.DoubleValue
                            Case "txtTitleHeight"
                                nItem.HeaderHeight = m_frmLegTable.txtTitleHeight.DoubleValue
                            Case "cboDataColor"
                                If m_frmLegTable.cboDataColor.SelectedIndex = 0 Then
                                    nItem.DataColor = "ByLayer"
                                ElseIf m_frmLegTable.cboDataColor.SelectedIndex = 1 Then
                                    nItem.DataColor = "ByBlock"
                                Else
                                    nItem.DataColor = m_frmLegTable.cboDataColor.RgbColorString
                                End If
                            Case "cboDataStyle"
                                nItem.DataStyle = ctl.Text
                            Case "cboDataAlig"
                                nItem.DataAlignment = Convert.ToInt32(m_frmLegTable.cboDataAlig.SelectedValue)
                            Case "cboDataType"
                                nItem.DataDataType = Convert.ToInt32(m_frmLegTable.cboDataType.SelectedValue)
                        End Select
                    Next
                End If
            Else
                ' Eingaben bzw. Auswahllisten, welche die Tabelle selbst betreffen
                Select Case ctlName
                    ' Width and height boxes store nothing themselves. Their value is the target
                    ' for scaling in SetTableSize.
                    Case "txtWidth"
                        nReturn = 3
                    Case "txtHeight"
                        nReturn = 2
                    Case "txtRowCount"
                        txtCtl = DirectCast(ctl, ExtendedTextBox)
                        ' The row count and the section heights feed into the height sum, so they
                        ' ask for a full size recalculation.
                        m_tableData.NumberData = txtCtl.IntValue
                        nReturn = 1
                    Case "txtRowHeightHl"
                        txtCtl = DirectCast(ctl, ExtendedTextBox)
                        m_tableData.HeadlineHeight = txtCtl.DoubleValue
                        nReturn = 1
                    Case "txtRowHeightHt"
                        txtCtl = DirectCast(ctl, ExtendedTextBox)
                        m_tableData.HeadertextsHeight = txtCtl.DoubleValue
                        nReturn = 1
                    Case "txtRowHeightDl"
                        txtCtl = DirectCast(ctl, ExtendedTextBox)
                        m_tableData.DatalinesHeight = txtCtl.DoubleValue
                        nReturn = 1
                    Case "cboLayer"
                        m_tableData.Layer = ctl.Text
                    Case "cboColor"
                        ' Same index mapping as the column colors: 0 is stored as "ByLayer", 1 as
                        ' "ByBlock", anything else as the RGB string of the combo.
                        If m_frmLegTable.cboColor.SelectedIndex = 0 Then
                            m_tableData.Color = "ByLayer"
                        ElseIf m_frmLegTable.cboColor.SelectedIndex = 1 Then
                            m_tableData.Color = "ByBlock"
                        Else
                            m_tableData.Color = m_frmLegTable.cboColor.RgbColorString
                        End If
                End Select
            End If

            ' The follow-up steps run after the value has been stored, so GetTableSize and
            ' SetTableSize see the new data.
            If nReturn = 1 Then
                ' Die Tabellengröße muss neu berechnet werden
                Dim heightValue As Double = 0
                Dim widthValue As Double = 0
                GetTableSize(True, heightValue, widthValue)

            ElseIf nReturn = 2 Then
                ' Die Tabelle muss in der Höhe skaliert werden
                Me.SetTableSize(True, False)

            ElseIf nReturn = 3 Then
                ' Die Tabelle muss in der Breite skaliert werden
                Me.SetTableSize(False, True)
            End If

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return nError
    End Function

    ''' <summary>
    ''' Setzt in den Datenspalteneingabefeldern den Parameter <i>AllowedBlank</i>
    ''' auf den Wert der Variable <i>allow</i>.
    ''' </summary>
    Private Function ControlsAllowBlank(ByVal allow As Boolean) As Boolean
        ' Blank input is allowed only in multi-selection, where fields whose values differ are
        ' shown empty and must not be rejected.
        m_frmLegTable.txtColWidth.AllowedBlank = allow
        m_frmLegTable.txtTextHeight.AllowedBlank = allow
        m_frmLegTable.cboTextColor.AllowedBlank = allow
        ' Die Textausrichtung kann eigentlich nicht leer sein
        m_frmLegTable.cboTextAlig.AllowedBlank = allow
        ' Der Textstyle darf leer sein
        m_frmLegTable.cboTextStyle.AllowedBlank = allow
        m_frmLegTable.txtDataHeight.AllowedBlank = allow
        m_frmLegTable.cboDataColor.AllowedBlank = allow
        ' Die Datenausrichtung kann eigentlich nicht leer sein
        m_frmLegTable.cboDataAlig.AllowedBlank = allow
        ' Der Datastyle darf leer sein
        m_frmLegTable.cboDataStyle.AllowedBlank = allow
        ' Der Datatyp kann nicht leer sein
        m_frmLegTable.cboDataType.AllowedBlank = allow
        ' The per-column text is edited one column at a time, so its box and label are disabled
        ' while several columns are selected.
        If allow Then
            ' Das Label entspricht dem Styledropdown des Steuerfeldinhalts und muss deshalb weg
            m_frmLegTable.lblText.Enabled = False
            m_frmLegTable.txtText.Enabled = False
        Else
            ' Das Label entspricht dem Styledropdown des Steuerfeldinhalts und muss wieder hin
            m_frmLegTable.lblText.Enabled = True
            m_frmLegTable.txtText.Enabled = True
        End If
        Return False
    End Function


#End Region

#Region " public event function "


    ''' <summary>
    ''' Es erfolgt keine Modifizierung der Datenbank.
    ''' Es wird nur erkannt, ob eine Auswahl getroffen wurde
    ''' und welche es gegebenenfalls sind
    ''' </summary>
    Public Function RowSelectionValidating() As Boolean
        ' Makes sure at least one row section stays checked. When exactly one of the three
        ' checkboxes is checked, its AutoCheck is turned off so a click cannot uncheck it. All
        ' other combinations leave all three free.
        Dim nError As Boolean = False
        Try
            With m_frmLegTable
                .tabRows.Enabled = True
                ' Alle Auswahlkästchen sind aktiviert
                .chkHeadline.AutoCheck = True
                .chkHeadertexts.AutoCheck = True
                .chkDatalines.AutoCheck = True

                ' Die Höhe darf aber nur die bearbeitete Zeile enthalten
                .txtRowHeightHl.Enabled = .chkHeadline.Checked
                .txtRowHeightHt.Enabled = .chkHeadertexts.Checked
                .txtRowHeightDl.Enabled = .chkDatalines.Checked

                ' Wenn nur eine Checkbox aktiviert ist, darf die aktivierte nicht mehr
                ' deaktiviert werden.
                If .chkHeadline.Checked And _
                   Not .chkHeadertexts.Checked And _
                   Not .chkDatalines.Checked Then
                    .chkHeadline.AutoCheck = False
                ElseIf Not .chkHeadline.Checked And _
                   .chkHeadertexts.Checked And _
                   Not .chkDatalines.Checked Then
                    .chkHeadertexts.AutoCheck = False
                ElseIf Not .chkHeadline.Checked And _
                   Not .chkHeadertexts.Checked And _
                   .chkDatalines.Checked Then
                    .chkDatalines.AutoCheck = False
                End If
            End With

            EnabledControls()

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Stellt fest, ob eine Checkbox verändert werden darf.
    ''' Wenn das so ist, wird sie bei der Bearbeitung selektiert
    ''' </summary>
    Public Function RowSelectionValidating(ByVal rowInx As Integer) As Boolean
        ' rowInx 0, 1 and 2 stand for the headline, header-text and data-line checkboxes. If the
        ' chosen one is locked by the method above, an info message is shown; other values show
        ' nothing. The result is always False.
        Dim nError As Boolean = False
        Select Case rowInx
            Case 0
                If Not m_frmLegTable.chkHeadline.AutoCheck Then
                    nError = True
                End If
            Case 1
                If Not m_frmLegTable.chkHeadertexts.AutoCheck Then
                    nError = True
                End If
            Case 2
                If Not m_frmLegTable.chkDatalines.AutoCheck Then
                    nError = True
                End If
        End Select

        ' Selektion sperren
        If nError Then
            Dim mbox As ExtendedMessageBox = New ExtendedMessageBox(m_resMan.StrResManager)
            mbox.MsgBox(ExtendedMessageBox.MessageType.Info, 6065)
        End If

        Return False
    End Function

    ''' <summary>
    ''' Berechnet die Tabellenhöhe und zeigt sie an wenn die Funktion 
    ''' als Eingabewert <i>True</i> übergekommen ist
    ''' </summary>
    Private Function GetTableSize(ByVal updateCtl As Boolean, _
                                    ByRef tHeight As Double, _
                                    ByRef tWidth As Double) As Boolean
        ' Computes height and width from the current table row. The height is the headline height,
        ' plus the header-text height, plus data-line height times row count, each only if its
        ' section is checked. The width is the sum of the widths of all data columns, without the
        ' title row. For example, 5 + 4 + 3 × 10 gives 39.
        Dim nError As Boolean = False
        Try
            ' Höhe bestimmen
            tHeight = 0
            If m_tableData.Headline Then
                tHeight += m_tableData.HeadlineHeight
            End If
            If m_tableData.Headertexts Then
                tHeight += m_tableData.HeadertextsHeight
            End If
            If m_tableData.Datalines Then
                tHeight += m_tableData.DatalinesHeight * m_tableData.NumberData
            End If
            ' With updateCtl False, only the ByRef results are set and the dialog is left
            ' untouched.
            If updateCtl Then
                m_frmLegTable.txtHeight.Text = DoubleToString(tHeight)
            End If

            ' Breite bestimmen
            tWidth = 0
            For Each tableItem As PMplusPropertiesDs.PropertyTableItemsRow In m_tableData.GetPropertyTableItemsRows
                If tableItem.ItemColNo > -1 Then
                    tWidth += tableItem.Width
                End If
            Next
            If updateCtl Then
                m_frmLegTable.txtWidth.Text = DoubleToString(tWidth)
            End If

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Skaliert die Tabelle auf die Größe, die im "Breite"- bzw.
    ''' "Höhetextfeld" der Dialoges angezeigt wird. Durch Übergabe
    ''' der Parameters Nothing wird die Anpassung für die Höhe bzw.
    ''' die Breite ignoriert.
    ''' </summary>
    Private Function SetTableSize(ByVal setHeight As Boolean, ByVal setWidth As Boolean) As Boolean
        ' Scales the checked sections or all data columns by the ratio of the requested size in
        ' the dialog to the current size.
        Dim nError As Boolean = False
        Try
            ' Aktuelle Tabellengröße feststellen
            Dim nHeight As Double = 0
            Dim nWidth As Double = 0
            GetTableSize(False, nHeight, nWidth)

            ' A current size of 0 is skipped to avoid dividing by zero. For example, a current
            ' height of 39 (5, 4 and 3 × 10) with 78 entered gives ratio 2, so the row heights
            ' become 10, 8 and 6, which again sum to 78. Unchecked sections keep their height,
            ' since they are not part of the sum.
            If setHeight AndAlso nHeight <> 0 Then
                ' neue Höhe
                Dim rHeight As Double = m_frmLegTable.txtHeight.DoubleValue / nHeight

                If m_tableData.Headline Then
                    m_tableData.HeadlineHeight *= rHeight
                    m_frmLegTable.txtRowHeightHl.Text = DoubleToString(m_tableData.HeadlineHeight)
                End If
                If m_tableData.Headertexts Then
                    m_tableData.HeadertextsHeight *= rHeight
                    m_frmLegTable.txtRowHeightHt.Text = DoubleToString(m_tableData.HeadertextsHeight)
                End If
                If m_tableData.Datalines Then
                    m_tableData.DatalinesHeight *= rHeight
                    m_frmLegTable.txtRowHeightDl.Text = DoubleToString(m_tableData.DatalinesHeight)
                End If
            End If

            If setWidth AndAlso nWidth <> 0 Then
                ' neue Breite
                Dim rWidth As Double = m_frmLegTable.txtWidth.DoubleValue / nWidth

                For Each tableItem As PMplusPropertiesDs.PropertyTableItemsRow In m_tableData.GetPropertyTableItemsRows
                    If tableItem.ItemColNo > -1 Then
                        tableItem.Width *= rWidth
                        If m_selColInx = tableItem.ItemColNo Then
                            m_frmLegTable.txtColWidth.Text = DoubleToString(tableItem.Width)
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Holt die Eckpunkte für die Einfügung der Tabelle.
    ''' Der Begriff "Titel" ist im CAD-Koontext der allgemeine Begriff,
    ''' der das ganze Dokument beschreibt. In der Tabelle ist deshalb der Dokumenttitel
    ''' als "Tabellenname" gekennzeichnet.
    ''' Wenn Eckpunkte gesetzt sind und der Tabellengröße abgefragt wird, so wird der
    ''' Platz in "Breite" als Gesamtbreite interpretiert, solange nichts anderes
    ''' ausgewählt wurde.
    ''' </summary>
    Public Function GetLocationPoints() As Boolean
        ' Lets the user pick two corners in the drawing with two resource prompts and keeps them
        ' as the insertion area. If the user then agrees, the corners' width and height are
        ' written into the size boxes and the table is scaled to fill that area in both
        ' directions. A cancelled pick (Nothing) keeps the previous corners.
        Dim nError As Boolean = False

        Try
            Dim p1 As String = m_resMan.GetResStringValue(2395)
            Dim p2 As String = m_resMan.GetResStringValue(2396)

            Dim tmpPoint As CKoordinaten = basMain.AcadObj.GetCorner(p1, p2)

            If Not IsNothing(tmpPoint) Then
                m_insPoint = tmpPoint

                Dim mbox As ExtendedMessageBox = New ExtendedMessageBox(m_resMan.StrResManager)
                Dim msgRes As DialogResult = mbox.MsgBox(ExtendedMessageBox.MessageType.Question, 6067)
                If msgRes = DialogResult.Yes Then
                    m_frmLegTable.txtWidth.Text = DoubleToString(m_insPoint.Width)
                    m_frmLegTable.txtHeight.Text = DoubleToString(m_insPoint.Height)
                    Me.SetTableSize(True, True)
                End If
            End If

        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

    ''' <summary>
    ''' Inserts the current table into the drawing and stores the reference string it returns in
    ''' m_tableRef. Without stored corners, the user is asked for a point; if that prompt returns
    ''' Nothing, no table is inserted.
    ''' </summary>
    Public Function CreateTable() As Boolean
        Dim nError As Boolean = False
        Try
            Dim dwgPoint As CKoordinate = Nothing
            If IsNothing(m_insPoint) Then
                Dim p1 As String = m_resMan.GetResStringValue(2397)
                dwgPoint = basMain.AcadObj.GetPoint(p1)
                If Not dwgPoint Is Nothing Then
                    ' Einfügepunkt definieren
                    m_insPoint = New CKoordinaten(dwgPoint, New CKoordinate(dwgPoint.X + 1, dwgPoint.Y + 1))
                End If
            Else
                dwgPoint = New CKoordinate
                ' The upper-left corner is the smaller X and the larger Y of the two corners. For
                ' example, A(10, 50) and B(40, 20) give (10, 50), whatever order the corners were
                ' picked in.
                If m_insPoint.KoordinateA.X < m_insPoint.KoordinateB.X Then
                    dwgPoint.X = m_insPoint.KoordinateA.X
                Else
                    dwgPoint.X = m_insPoint.KoordinateB.X
                End If
                If m_insPoint.KoordinateA.Y > m_insPoint.KoordinateB.Y Then
                    dwgPoint.Y = m_insPoint.KoordinateA.Y
                Else
                    dwgPoint.Y = m_insPoint.KoordinateB.Y
                End If
            End If
            If Not dwgPoint Is Nothing Then
                ' Tabelle einfügen
                m_tableRef = basMain.AcadObj.AddTable(dwgPoint, m_tableData)
            End If


        Catch ex As Exception
            nError = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return nError
    End Function

#End Region

End Class
