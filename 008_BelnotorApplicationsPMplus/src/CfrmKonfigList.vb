' Runs the configuration list dialog. The constructor creates a frmKonfigList, gives it a
' reference back to this object, fills its list from Def.OptionenList and wires the context-menu
' items to the add, edit and delete handlers. Each row is keyed by OptionsId and holds four
' columns, Option, Beschreibung, Datum and Aktualisierung, which FillListViewData, EditKonfig and
' AfterRenameKonfig all address by the same positions. Edits go through the shared Def.Optionen
' row: Def.SelectOptionen loads it, the code changes it and WriteDefData persists it. Choosing a
' configuration stores its id in Config and writes the user data. Many methods catch errors with
' On Error and report them in a message box instead of raising them.
Imports System.IO
Imports Belnotor.Applications.PMplus.Data
Public Class CfrmKonfigList

    Dim mfrmKonfig As frmKonfigList
    Public Sub New()
        ' If any step fails, a message is shown and the constructor returns, so the form may exist
        ' with its list or menu only partly set up.
        On Error GoTo Init_Error
        mfrmKonfig = New frmKonfigList
        ' The back-reference lets the form call into this object, for example SelectKonfig or
        ' AfterRenameKonfig.
        mfrmKonfig.m_cfrmKonfig = Me
        FillListViewData(String.Empty)
        mfrmKonfig.ctxMenuStripKonfig.InitializeMenuItems(True, True, True, True)
        mfrmKonfig.ctxMenuStripKonfig.VisibleEditMenuItems(True, True, False, False, True)
        ' The built-in events of the edit items are switched off, so the three items below act
        ' only through the handlers this class attaches.
        mfrmKonfig.ctxMenuStripKonfig.EnabledEditMenuItemEvents(False, False, False, False, False)
        mfrmKonfig.ctxMenuStripKonfig.ToolStripMenuItemRename.Tag = "8205"
        ' The rename entry is relabelled so that it opens the properties dialog through
        ' RenameKonfig rather than starting an inline rename.
        mfrmKonfig.ctxMenuStripKonfig.ToolStripMenuItemRename.Text = "&Eigenschaften"
        AddHandler mfrmKonfig.ctxMenuStripKonfig.ToolStripMenuItemRename.Click, AddressOf Rename_Click
        AddHandler mfrmKonfig.ctxMenuStripKonfig.ToolStripMenuItemAdd.Click, AddressOf Add_Click
        AddHandler mfrmKonfig.ctxMenuStripKonfig.ToolStripMenuItemDelete.Click, AddressOf Delete_Click


        Exit Sub
Init_Error:
        MsgBox("Formular konnte nicht initialisiert werden!", MsgBoxStyle.Critical, AppTitle)
    End Sub
    ''' <summary>
    ''' OpenForm kompatibilität zu PMPlusO
    ''' </summary>
    Public Function OpenForm(ByVal cfrmOpt As CfrmOptionen) As Boolean
        ' The options form is cancelled before this dialog opens modally in its place.
        cfrmOpt.CancelForm()
        cfrmOpt = Nothing
        OpenForm()
    End Function
    ''' <summary>
    ''' Formular Anzeigen
    ''' </summary>
    Public Function OpenForm() As Boolean
        On Error GoTo OpenForm_Error

        ' ShowDialog blocks until the dialog closes, which SelectKonfig and ImportKonfig do
        ' through CloseForm.
        mfrmKonfig.ShowDialog()
        Exit Function
OpenForm_Error:

        MsgBox("Fehler beim Öffnen des Formulars!", MsgBoxStyle.Critical, AppTitle)
        Exit Function
    End Function

    ''' <summary>
    ''' Formular Schließen
    ''' </summary>
    Public Function CloseForm() As Boolean
        On Error GoTo CloseForm_Error
        mfrmKonfig.Close()
        Exit Function
CloseForm_Error:

        MsgBox("Fehler beim Schießen des Formulars!", MsgBoxStyle.Critical, AppTitle)
        Exit Function
    End Function

    ''' <summary>
    ''' Anzeige Help
    ''' </summary>
    Public Function ShowHLP() As Boolean
        Call basHelp.ShowHelp(Common.frmPdfViewer.DocItem.configlist)
    End Function
    Private Function FillListViewData(ByVal filter As String) As Boolean
        Dim kItem As Data.PMplusDefDs.OptionenRow
        On Error GoTo FillListViewData_Error
        ' The list is rebuilt only when SelectOptionenList returns False. Def calls in this class
        ' follow the same pattern, with False leading to the success path.
        If Not Def.SelectOptionenList("") Then
            Dim values As List(Of String)
            Dim keyId As Integer
            Dim dict As New Dictionary(Of Integer, List(Of String))
            ' Each row becomes [Option, Beschreibung, Datum, Aktualisierung]; a null field becomes
            ' an empty string so the column positions stay fixed. For example, a row with no
            ' description and no update yields [name, "", date, ""].
            For Each kItem In Def.OptionenList
                keyId = kItem.OptionsId
                values = New List(Of String)
                values.Add(kItem.Option)
                If Not kItem.IsBeschreibungNull Then
                    values.Add(kItem.Beschreibung)
                Else
                    values.Add(String.Empty)
                End If
                If Not kItem.IsDatumNull Then
                    values.Add(kItem.Datum.ToString("dd.MM.yyyy"))
                Else
                    values.Add(String.Empty)
                End If
                If Not kItem.IsAktualisierungNull Then
                    values.Add(kItem.Aktualisierung.ToString("dd.MM.yyyy"))
                Else
                    values.Add(String.Empty)
                End If
                ' A repeated OptionsId makes Dictionary.Add throw, which jumps to the error
                ' message below.
                dict.Add(keyId, values)
            Next
            mfrmKonfig.lstKonfigView.DataSourceVisualization(dict, 0)
        End If
        ' This runs even when the list was not rebuilt. If the lookup yields Nothing, the label
        ' says that no configuration is chosen.
        Call ShowActiveKonfig(mfrmKonfig.lstKonfigView.GetItemById(Config.AktKonfig))
        Exit Function
FillListViewData_Error:
        MsgBox("Fehler beim Lesen der Konfigurationsdaten!", MsgBoxStyle.Critical, AppTitle)
        Exit Function
    End Function

    Public Function SelectKonfigByCloseForm() As Boolean
        If Not SelectKonfig() Then
            CloseForm()
        End If
    End Function
    Public Function SelectKonfig() As Boolean
        On Error GoTo SelectKonfig_Error
        ' With nothing selected the stored configuration stays unchanged and the dialog still
        ' closes.
        If mfrmKonfig.lstKonfigView.SelectedItems.Count > 0 Then
            Call ShowActiveKonfig(mfrmKonfig.lstKonfigView.SelectedItems(0))
            ' The id goes into Config first, so WriteConfigUserData persists the new choice.
            Config.AktKonfig = mfrmKonfig.lstKonfigView.GetIdBySelectedItem
            Call WriteConfigUserData()
        End If
        CloseForm()
        Exit Function
SelectKonfig_Error:
        MsgBox("Fehler Konfigurationsauswahl!", MsgBoxStyle.Critical, AppTitle)
        Exit Function
    End Function

    Public Function ImportKonfig() As Boolean
        Dim prcKonfig As String
        On Error GoTo ImportKonfig_Error

        ' The transfer program is expected in the same folder as the running assembly.
        prcKonfig = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) & "\PMplusConfigTransfer.exe"

        If File.Exists(prcKonfig) Then
            ' The process is started without waiting for it, and the list dialog closes at once.
            Process.Start(prcKonfig)
            CloseForm()
            Exit Function
        End If

        MsgBox("Datei: " & prcKonfig & " nicht vorhanden!", MsgBoxStyle.Critical, AppTitle)
        Exit Function
ImportKonfig_Error:
        MsgBox("Fehler Konfigurationsimport!", MsgBoxStyle.Critical, AppTitle)
        Exit Function
    End Function

    Private Function ShowActiveKonfig(ByVal itmX As ListViewItem) As Boolean
        If Not itmX Is Nothing Then
            ' The item's Name is the key the list view uses to mark the active row with image
            ' index 1.
            mfrmKonfig.lstKonfigView.SetActiveImageIndex(itmX.Name, 1)
            mfrmKonfig.lblKonfig.Text = "Aktuelle Konfiguration: " & itmX.Text
        Else
            mfrmKonfig.lblKonfig.Text = "Keine Aktuelle Konfiguration gewählt!"
        End If
    End Function
    ''' <summary>
    ''' Returns the FileName from the .mdb open dialog, or an empty string after an error message if
    ''' the dialog throws.
    ''' </summary>
    Private Function GetAlteDefMDB() As String

        On Error GoTo DefinitionMDB_Error
        mfrmKonfig.comFileboxOpen.Title = "Bibliothek wählen"
        mfrmKonfig.comFileboxOpen.Filter = "Datenbank (*.mdb)|*.mdb"
        mfrmKonfig.comFileboxOpen.InitialDirectory = My.Application.Info.DirectoryPath
        mfrmKonfig.comFileboxOpen.ShowDialog()
        GetAlteDefMDB = mfrmKonfig.comFileboxOpen.FileName
        If GetAlteDefMDB = "" Then GetAlteDefMDB = ""
        Exit Function
DefinitionMDB_Error:
        GetAlteDefMDB = ""
        MsgBox("Aktion wurde abgebrochen!", vbCritical, My.Application.Info.Title)

    End Function

    Public Function KillKonfig() As Boolean
        Dim intKonfigId As Integer
        Dim blnKonfigChanged As Boolean
        Dim blnIsUsedOptionId As Boolean
        On Error GoTo KonfigKill_Error

        ' Prüfen : Aktuelle Konfiguration löschen verhindern
        If ValidateCurrentOptionId() Then
            DialogInCorrectOptionId(False)
            Exit Function
        End If
        ' Def.DeleteOptionen refuses the row held in Def.Optionen; adding or editing in this list moves
        ' it there, so it is set back to the current configuration first.
        Def.SelectOptionen(Config.AktKonfigId)


        ' A single selection of the current configuration is rejected before the confirmation
        ' prompt appears.
        If mfrmKonfig.lstKonfigView.SelectedItems.Count = 1 Then
            intKonfigId = mfrmKonfig.lstKonfigView.GetIdBySelectedItem
            If intKonfigId = Config.AktKonfigId Then
                MsgBox("Löschen der aktuelle Konfiguration ncht möglich!", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Exit Function
            End If
        End If

        If MsgBox("Markierte Konfigurationen wirklich löschen?", vbQuestion + vbYesNo, My.Application.Info.Title) = vbNo Then
            Exit Function
        End If

        Dim lstKonfig As ListViewItem
        If mfrmKonfig.lstKonfigView.SelectedItems.Count > 0 Then
            ' With several rows selected, each one is checked again. The current configuration and
            ' any row Def.DeleteOptionen refuses stay in the list, and the others are removed from
            ' it.
            For Each lstKonfig In mfrmKonfig.lstKonfigView.SelectedItems
                intKonfigId = mfrmKonfig.lstKonfigView.GetIdByItemName(lstKonfig.Name)
                If intKonfigId = Config.AktKonfigId Then
                    MsgBox("Löschen der aktuelle Konfiguration nicht möglich!", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                ElseIf Not Def.DeleteOptionen(intKonfigId, blnIsUsedOptionId) Then
                    mfrmKonfig.lstKonfigView.DeleteItemsById(intKonfigId)
                    blnKonfigChanged = True
                Else
                    MsgBox("Löschen der aktuelle Konfiguration nicht möglich!", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                End If
            Next
        End If
        ' The data is written back only if at least one row was actually deleted.
        If Not blnKonfigChanged Then Exit Function
        WriteDefData()

        Exit Function
KonfigKill_Error:
        MsgBox("Fehler beim Löschen der Konfigurationen!", MsgBoxStyle.Critical, My.Application.Info.Title)
        Exit Function
    End Function
    Public Function NeueKonfig() As Boolean
        EditKonfig(True, String.Empty)
    End Function
    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        KillKonfig()
    End Sub

    Private Sub Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EditKonfig(True, String.Empty)
    End Sub

    Private Sub Rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RenameKonfig(String.Empty)
    End Sub
    ''' <summary>
    ''' Loads the selected row into Def.Optionen and opens the properties dialog for it. newName is
    ''' passed as a preset only when it differs from the stored Option.
    ''' </summary>
    Public Function RenameKonfig(newName As String) As Boolean
        Dim intKonfigId As Integer
        If mfrmKonfig.lstKonfigView.SelectedItems.Count > 0 Then
            intKonfigId = mfrmKonfig.lstKonfigView.GetIdBySelectedItem
            Def.SelectOptionen(intKonfigId)
            If Not Def.Optionen.Option = newName Then
                EditKonfig(False, newName)
            Else
                EditKonfig(False, String.Empty)
            End If
            ' EditKonfig updates only the list row, so the label for the current configuration is
            ' refreshed here from the edited Def.Optionen.
            If intKonfigId = Config.AktKonfigId Then mfrmKonfig.lblKonfig.Text = "Aktuelle Konfiguration: " & Def.Optionen.Option
        End If
    End Function
    ''' <summary>
    ''' Nach der Eingabe wird der Eintrag in der Datenbank aktualisiert
    ''' </summary>
    Public Function AfterRenameKonfig(eventArgs As LabelEditEventArgs) As Boolean
        Dim intKonfigId As Integer
        ' The change is applied only when ValidateAfterLabelEdit returns False. The typed label
        ' then becomes the new Option of the selected row.
        If Not mfrmKonfig.lstKonfigView.ValidateAfterLabelEdit(eventArgs) Then
            intKonfigId = mfrmKonfig.lstKonfigView.GetIdBySelectedItem
            Def.SelectOptionen(intKonfigId)
            Def.Optionen.Option = eventArgs.Label
            Def.Optionen.Aktualisierung = Date.Now
            ' The data is persisted before the list is updated. SubItems(3) is the Aktualisierung
            ' column built in FillListViewData.
            WriteDefData()
            mfrmKonfig.lstKonfigView.SelectedItems(0).SubItems.Item(3).Text = Def.Optionen.Aktualisierung.ToString("dd.MM.yyyy")
            If intKonfigId = Config.AktKonfigId Then mfrmKonfig.lblKonfig.Text = "Aktuelle Konfiguration: " & Def.Optionen.Option
        End If


    End Function
    ''' <summary>
    ''' addMode decides whether the dialog creates a new row, which is appended and selected, or
    ''' changes the selected one. In both cases the list is refreshed from Def.Optionen once the
    ''' dialog closes.
    ''' </summary>
    Public Function EditKonfig(addMode As Boolean, presetName As String) As Boolean
        Dim listelement As ListViewItem
        Dim frmKonfig As frmKonfigProperties
        On Error GoTo KonfigEdit_Error
        frmKonfig = New frmKonfigProperties
        If Not presetName = String.Empty Then frmKonfig.PresetName = presetName
        ' EditValues is reset, so only the dialog setting it to True counts as a saved change.
        ' Cancelling leaves the list untouched.
        frmKonfig.EditValues = False
        frmKonfig.InitDefData(addMode)
        frmKonfig.ShowDialog()
        If frmKonfig.EditValues Then

            If addMode Then
                Dim values As List(Of String)
                Dim keyId As Integer
                Dim dict As New Dictionary(Of Integer, List(Of String))

                ' After the dialog, Def.Optionen holds the row just added, so its id and fields
                ' feed a one-entry dictionary in the same column order as FillListViewData.
                keyId = Def.Optionen.OptionsId
                values = New List(Of String)
                values.Add(Def.Optionen.Option)
                If Not Def.Optionen.IsBeschreibungNull Then
                    values.Add(Def.Optionen.Beschreibung)
                Else
                    values.Add(String.Empty)
                End If
                If Not Def.Optionen.IsDatumNull Then
                    values.Add(Def.Optionen.Datum.ToString("dd.MM.yyyy"))
                Else
                    values.Add(String.Empty)
                End If
                If Not Def.Optionen.IsAktualisierungNull Then
                    values.Add(Def.Optionen.Aktualisierung.ToString("dd.MM.yyyy"))
                Else
                    values.Add(String.Empty)
                End If
                dict.Add(keyId, values)
                mfrmKonfig.lstKonfigView.DataSourceVisualization(dict, 0, True)
                mfrmKonfig.lstKonfigView.SelectItemsById(keyId)
            Else
                ' Edit mode needs a selected row. Without one this line throws and the error
                ' message appears.
                listelement = mfrmKonfig.lstKonfigView.SelectedItems(0)
                listelement.Text = Def.Optionen.Option
                If Not Def.Optionen.IsBeschreibungNull Then
                    listelement.SubItems(1).Text = Def.Optionen.Beschreibung
                Else
                    listelement.SubItems(1).Text = String.Empty
                End If
                If Not Def.Optionen.IsDatumNull Then
                    listelement.SubItems(2).Text = Def.Optionen.Datum.ToString("dd.MM.yyyy")
                Else
                    listelement.SubItems(2).Text = String.Empty
                End If
                If Not Def.Optionen.IsAktualisierungNull Then
                    listelement.SubItems(3).Text = Def.Optionen.Aktualisierung.ToString("dd.MM.yyyy")
                Else
                    listelement.SubItems(3).Text = String.Empty
                End If

            End If
        End If
        frmKonfig = Nothing
        Exit Function
KonfigEdit_Error:
        MsgBox("Fehler beim Listenaufbau!", MsgBoxStyle.Critical, My.Application.Info.Title)
        Exit Function
    End Function
    Public Function LabelEdit(ByRef NewString As String) As Boolean
    End Function

    Private Function AfterLabelEdit(ByRef NewString As String) As Boolean
    End Function
End Class
