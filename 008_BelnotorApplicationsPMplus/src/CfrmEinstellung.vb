' Controller for the settings dialog frmEinstellung. It creates the form, gives the form a
' reference back to itself and fills the controls from Config, the language resource list and the
' plotter definitions; OpenForm then shows the form modally. Button and tab events on the form
' call back into these methods, and OK runs SetWerte, which validates, copies control values into
' Config through SaveWerte and closes the form. FillPlotterListe merges the plotters AcadObj
' reports into the Def plotter table, marks which ones are active and writes the definition data
' when it changed. SaveWerte also backs up or fills the legend settings folder when its path
' changes, then writes both the user configuration and the definition data.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data
Imports System.Windows.Forms


Public Class CfrmEinstellung

    ''' <summary>
    ''' The one form instance this controller owns. It is created in the constructor, and every
    ''' other method reads or writes its controls, so none of them can work before New has run.
    ''' </summary>
    Private mfrmEinstellung As frmEinstellung
    Private mplotterEditList As New List(Of Integer)
    Private mtypenEditList As New List(Of Integer)

    Dim UpdatePlotterDef As Object


    '************************
    'Initialisieren der Form
    '************************
    Public Sub New()

        On Error GoTo TrapError
        ' The form is created first because every Fill method below writes into its controls. An
        ' error not handled inside a Fill method jumps to TrapError and skips the remaining Fill
        ' calls.
        mfrmEinstellung = New frmEinstellung
        mfrmEinstellung.m_cfrmEinstellung = Me

        FillVorlagenListe()
        FillPlotterListe()
        FillRegWerte()
        FillLanguageWerte()
        Exit Sub
TrapError:
        MsgBox(ErrorToString)

    End Sub


    '*******************
    'Öffnen der Großform
    '*******************
    Public Function OpenForm(tabPageNr As Integer) As Boolean
        On Error GoTo TrapError
        'gesamte Form öffnen
        If tabPageNr > -1 Then mfrmEinstellung.tabOpt.SelectedIndex = tabPageNr
        ' ShowDialog blocks until the dialog is closed. The function value is never assigned, so
        ' OpenForm returns False.
        mfrmEinstellung.ShowDialog()
        Exit Function
TrapError:
        MsgBox(ErrorToString)

    End Function


    '***********************************
    ' Verbergen Form
    '***********************************
    Public Function CloseForm()
        On Error GoTo TrapError
        ' CloseForm returns False whether or not Close succeeds.
        mfrmEinstellung.Close()
        CloseForm = False
        Exit Function
TrapError:
        MsgBox(ErrorToString)
        CloseForm = False

    End Function


    '***********************
    'Fragezeichen angeklickt
    '***********************
    Public Function ShowHLP() As Boolean
        ' No result is assigned, so the function returns False.
        ShowHelp(frmPdfViewer.DocItem.settings)

    End Function

    Private Function FillLanguageWerte() As Boolean

        On Error GoTo TrapError

        ' The items are cleared before binding. The list comes from the resource's language
        ' DataView, which shows the description column and uses the key column as SelectedValue.
        mfrmEinstellung.cboLanguage.Items.Clear()

        Dim res As Resource = New Resource("")

        mfrmEinstellung.cboLanguage.DataSource = res.GetLanguageDataView
        mfrmEinstellung.cboLanguage.DisplayMember = "description"
        mfrmEinstellung.cboLanguage.ValueMember = "key"

        mfrmEinstellung.cboLanguage.SelectedValue = Config.Language

        ' The key "DE" is used only when SelectedValue is still Nothing after trying
        ' Config.Language. SaveWerte later writes whichever key is selected to Config.Language and
        ' Msg.LanguageKey.
        If mfrmEinstellung.cboLanguage.SelectedValue Is Nothing Then
            mfrmEinstellung.cboLanguage.SelectedValue = "DE"
        End If

        Exit Function

TrapError:
        MsgBox(ErrorToString)

    End Function

    'Anzeige Konfiguration Reiter Allgemein
    Private Function FillRegWerte() As Boolean
        On Error GoTo TrapError
        mfrmEinstellung.txtDaten.Text = Config.DefDB
        mfrmEinstellung.txtBibli.Text = Config.Daten
        mfrmEinstellung.txtTemp.Text = Config.TempDWGs
        mfrmEinstellung.txtLegendSettings.Text = Config.LegendSettings
        'Assistent-Start
        mfrmEinstellung.chkAssistentStart.CheckState = IIf(CIntVal(Config.AssistentStart) <> 0, 1, 0)
        mfrmEinstellung.chkHinweis.CheckState = IIf(CIntVal(Config.Hinweis) <> 0, 1, 0)
        mfrmEinstellung.chkStartanzeige.CheckState = IIf(CIntVal(Config.Startanzeige) <> 0, 1, 0)
        ' The Startseite box is unchecked while any of the three start-page flags is "1". When
        ' none is, the box is shown checked and disabled, so the user cannot clear it. Checking it
        ' makes SaveWerte set all three flags to "0".
        If Config.Startseite = "1" Or Config.StartseiteMap = "1" Or Config.StartseiteTools = "1" Then
            mfrmEinstellung.chkStartseite.Checked = False
        Else
            mfrmEinstellung.chkStartseite.Checked = True
            mfrmEinstellung.chkStartseite.Enabled = False
        End If
        mfrmEinstellung.txtScaleFactor.Text = Config.ScaleFactor

        ' Any CheckDays value other than "0" counts as auto update on; for example, "30" checks
        ' the box and shows 30 days.
        If Config.CheckDays <> "0" Then
            mfrmEinstellung.chkAutoUpdate.Checked = True
        Else
            mfrmEinstellung.chkAutoUpdate.Checked = False
        End If

        mfrmEinstellung.txtUpdateDays.Text = Config.CheckDays

        ' Called last so that the day field and its labels are enabled to match the checkbox just
        ' set.
        SetCheckUpdateCtls()

        Exit Function
TrapError:
        MsgBox(ErrorToString)

    End Function


    '************************************
    ' Werte aus Formularfeldern auslesen
    '************************************
    Private Function ReadValuesFromForm() As Boolean

        ' Copies the general-tab controls into Config as SaveWerte does. Here an indeterminate
        ' checkbox counts as on (<> Unchecked), whereas SaveWerte requires Checked. It sets no
        ' language, scale factor or legend folder and writes nothing to disk.
        On Error GoTo TrapError
        ' Konfiguration Allgemein

        Config.DefDB = mfrmEinstellung.txtDaten.Text
        Config.Daten = mfrmEinstellung.txtBibli.Text
        Config.TempDWGs = mfrmEinstellung.txtTemp.Text
        Config.LegendSettings = mfrmEinstellung.txtLegendSettings.Text

        'Assistent-Start
        If mfrmEinstellung.chkAssistentStart.CheckState <> CheckState.Unchecked Then
            Config.AssistentStart = "1"
        Else
            Config.AssistentStart = "0"
        End If
        'Hinweis-Anzeige
        If mfrmEinstellung.chkHinweis.CheckState <> CheckState.Unchecked Then
            Config.Hinweis = "1"
        Else
            Config.Hinweis = "0"
        End If
        'Startanzeige
        If mfrmEinstellung.chkStartanzeige.CheckState <> CheckState.Unchecked Then
            Config.Startanzeige = "1"
        Else
            Config.Startanzeige = "0"
        End If
        'Startseite in PMplus Map und PMplus Tools
        If mfrmEinstellung.chkStartseite.CheckState <> CheckState.Unchecked Then
            Config.Startseite = "0"
            Config.StartseiteMap = "0"
            Config.StartseiteTools = "0"
        End If
        'Auto Update
        If Not mfrmEinstellung.chkAutoUpdate.Checked Then
            Config.CheckDays = "0"
        Else
            Config.CheckDays = mfrmEinstellung.txtUpdateDays.Text
        End If

        Exit Function

TrapError:
        MsgBox(ErrorToString)

    End Function

    '****************************
    'Reiter Einstellung wechseln
    '****************************
    Public Function SelectedTabPageChanged() As Boolean
        ' Errors are ignored here. The filter picture is hidden first and reappears only on tab
        ' index 1 when the plotter filter box holds text; the grid's MoveFilterPicture then
        ' positions it.
        On Error Resume Next
        mfrmEinstellung.picFilter.Visible = False

        If mfrmEinstellung.tabOpt.SelectedIndex = 1 Then  'PlotterTab
            If mfrmEinstellung.tscFilterPlotter.Text <> "" Then
                mfrmEinstellung.picFilter.Visible = True
                mfrmEinstellung.dgvPlotter.MoveFilterPicture()
            End If
        End If
    End Function
    '*********************************
    'Reiter Einstellung deaktivieren
    '*********************************
    Public Function DeactivatedFilter() As Boolean
        On Error Resume Next
        ' On the plotter tab the filter text is also emptied, so a later SelectedTabPageChanged
        ' leaves the picture hidden.
        mfrmEinstellung.picFilter.Visible = False

        If mfrmEinstellung.tabOpt.SelectedIndex = 1 Then  'PlotterTab
            mfrmEinstellung.tscFilterPlotter.Text = ""
        End If
    End Function

    'Anzeigen Vorlagen in Konfigurationsform
    Private Function FillVorlagenListe() As Boolean

    End Function

    'Anzeigen Plottereinstellungen in Konfigurationsform
    Public Function FillPlotterListe() As Boolean
        On Error GoTo TrapError

        FillPlotterListe = False

        ' The result of loading the plotter list is returned unless a later delete or write
        ' replaces it. After an error the message box shows and the last assigned value stays.
        FillPlotterListe = Def.SelectPlotterList("")
        Dim lstDelPlotter = New List(Of String)
        Dim DelPlotter As Boolean = False

        If Not Def.PlotterList Is Nothing Then
            ' More than 5000 stored plotters switches on cleanup: stored plotters that AcadObj no
            ' longer reports are collected below and deleted. With 5000 or fewer, nothing is
            ' deleted.
            If Def.PlotterList.Count > 5000 Then
                DelPlotter = True
                MsgBox("Datenbank-Plotterliste wird bereinigt!", vbExclamation, AppTitle)
            End If
        End If

        'akt. Eintrag merken
        Dim actPlotter As String = String.Empty
        ' The first column of the selected row is remembered so that the same plotter can be
        ' reselected after the grid is rebound.
        If mfrmEinstellung.dgvPlotter.Rows.Count > 0 Then
            If mfrmEinstellung.dgvPlotter.SelectedCells.Count > 0 Then
                actPlotter = mfrmEinstellung.dgvPlotter.Rows(mfrmEinstellung.dgvPlotter.SelectedCells(0).RowIndex).Cells(0).Value.ToString
            End If
        Else
            actPlotter = ""
        End If
        'in Plotterliste suchen

        Dim myDic = AcadObj.PlotterList
        Dim _plotter As PMplusDefDs.PlotterRow
        Dim myEntry As String
        Dim AddPlotterToDefDb As Boolean = False
        Dim AddFlag As Boolean = False
        ' Each plotter name that AcadObj reports is passed to Def.AddPlotter. If AddFlag is False
        ' after any call, the definition data is written at the end.
        For Each myEntry In myDic.Values
            Def.AddPlotter(myEntry, AddFlag)
            If Not AddFlag Then
                AddPlotterToDefDb = True
            End If
        Next

        ' The active list and the filter box are rebuilt from scratch on every call, so repeated
        ' calls do not duplicate their entries.
        Def.ActivePlotterList = New List(Of PMplusDefDs.PlotterRow)
        mfrmEinstellung.tscFilterPlotter.Items.Clear()
        If Def.PlotterList.Count > 0 Then
            For Each _plotter In Def.PlotterList
                ' The stored name is uppercased before the lookup, so a row "Plotter A.pc3"
                ' matches only the key "PLOTTER A.PC3". Matches get Aktiv = 1 and are offered in
                ' the filter box; all other rows get Aktiv = 0.
                If myDic.ContainsKey(UCase(_plotter.Bezeichnung)) Then
                    _plotter.Aktiv = CType(1, Int16)
                    Def.ActivePlotterList.Add(_plotter)
                    mfrmEinstellung.tscFilterPlotter.Items.Add(_plotter.Bezeichnung)
                Else
                    _plotter.Aktiv = CType(0, Int16)
                    ' Not DelPlotter = False evaluates as Not (DelPlotter = False), which equals
                    ' DelPlotter. Inactive names are therefore collected only when cleanup was
                    ' triggered.
                    If Not DelPlotter = False Then
                        lstDelPlotter.Add(_plotter.Bezeichnung)
                    End If
                End If
            Next
        End If

        Def.SelectActivePlotterDV("")
        ' The grid shows only rows with Aktiv = 1, that is, the plotters AcadObj reported in the
        ' loop above.
        Def.ActivePlotterDV.RowFilter = "Aktiv = 1"
        mfrmEinstellung.bdsPlotter.DataSource = Def.ActivePlotterDV
        mfrmEinstellung.dgvPlotter.DataSourceVisualization(mfrmEinstellung.bdsPlotter)

        'den Plottereintrag, der vor dem Update aktuell war, wieder auswählen
        If actPlotter <> "" And mfrmEinstellung.dgvPlotter.Rows.Count > 0 Then
            ' Every row whose first column equals the remembered name gets its second cell
            ' selected.
            For Each row As DataGridViewRow In mfrmEinstellung.dgvPlotter.Rows
                If row.Cells(0).Value.ToString = actPlotter Then
                    row.Cells(1).Selected = True
                End If
            Next
        End If

        If DelPlotter Then
            ' Deletion runs after the grid is bound, and its result becomes the return value.
            FillPlotterListe = Def.DeletePlotter(lstDelPlotter, True)
        End If

        If AddPlotterToDefDb Or DelPlotter Then
            ' The data is written once, for new plotters or a cleanup, and its result replaces the
            ' earlier return values.
            FillPlotterListe = WriteDefData()
        End If

        Exit Function

TrapError:
        MsgBox("Plotterliste konnte nicht erstellt werden!", MsgBoxStyle.Critical, AppTitle)

    End Function

    'OK Button-Aktion
    Public Function SetWerte() As Boolean
        On Error GoTo TrapError
        ' A field the form refuses keeps it open with its error, and nothing is saved; else the
        ' form closes after saving. An error returns True.
        If Not mfrmEinstellung.ValidateChildren() Then Return True
        SetWerte = SaveWerte()
        ' Close runs even when SaveWerte reports a failed write; only the validation check above
        ' keeps the form open.
        mfrmEinstellung.Close()

        Exit Function
TrapError:
        SetWerte = True
        MsgBox(ErrorToString)

    End Function


    '*********************
    'Speichern Konfigdaten
    '*********************
    Public Function SaveWerte() As Boolean
        'Function Deklarationen:
        Dim src As String
        Dim dst As String
        Dim srcDir As DirectoryInfo
        Dim dstDir As DirectoryInfo
        Dim files() As FileInfo
        Dim f As FileInfo
        Dim legendPath As String

        On Error GoTo TrapError

        ' LegendSettings is not copied here, because Config must still hold the old folder for the
        ' comparison below; it is updated only near the end.
        Config.DefDB = mfrmEinstellung.txtDaten.Text
        Config.Daten = mfrmEinstellung.txtBibli.Text
        Config.TempDWGs = mfrmEinstellung.txtTemp.Text

        'Assistent-Start
        If mfrmEinstellung.chkAssistentStart.CheckState = System.Windows.Forms.CheckState.Checked Then
            Config.AssistentStart = "1"
        Else
            Config.AssistentStart = "0"
        End If
        'Hinweis-Anzeige
        If mfrmEinstellung.chkHinweis.CheckState = System.Windows.Forms.CheckState.Checked Then
            Config.Hinweis = "1"
        Else
            Config.Hinweis = "0"
        End If
        'Startanzeige
        If mfrmEinstellung.chkStartanzeige.CheckState = System.Windows.Forms.CheckState.Checked Then
            Config.Startanzeige = "1"
        Else
            Config.Startanzeige = "0"
        End If
        'Startseite in PMplus Map und PMplus Tools anzeigen
        If mfrmEinstellung.chkStartseite.CheckState = System.Windows.Forms.CheckState.Checked Then
            Config.Startseite = "0"
            Config.StartseiteMap = "0"
            Config.StartseiteTools = "0"
        End If
        'Skalierfaktor der Benutzeroberfläche
        Config.Language = mfrmEinstellung.cboLanguage.SelectedValue.ToString
        Config.ScaleFactor = mfrmEinstellung.txtScaleFactor.Text.ToString
        Msg.LanguageKey = mfrmEinstellung.cboLanguage.SelectedValue.ToString
        'Auto Update
        If Not mfrmEinstellung.chkAutoUpdate.Checked Then
            Config.CheckDays = "0"
        Else
            Config.CheckDays = mfrmEinstellung.txtUpdateDays.Text
        End If

        'LegendSettings
        If Not Config.LegendSettings.ToUpper = mfrmEinstellung.txtLegendSettings.Text.ToUpper Then

            'bisheriger LegendSettings Ordner
            legendPath = Path.Combine(Config.LegendSettingsPath, "PMplusLegendSettings")

            'neuer LegendSettings Ordner
            dst = Config.LegendSettingsDefaultFullPath
            ' An empty text box means Config.LegendSettingsDefaultFullPath. Otherwise the target
            ' is the subfolder PMplusLegendSettings under the typed path.
            If Not mfrmEinstellung.txtLegendSettings.Text = String.Empty Then
                dst = Path.Combine(mfrmEinstellung.txtLegendSettings.Text, "PMplusLegendSettings")
            End If

            If Not Directory.Exists(dst) Then
                Directory.CreateDirectory(dst)
            End If

            Dim FilePath As String = Path.Combine(dst, "PMplusLegendSettings.xml")
            Dim asked As Boolean = False
            ' Copies below overwrite same-named files, so an existing settings file in the target
            ' makes the code ask the user first.
            If File.Exists(FilePath) Then
                Dim res As New Resource(Config.Language)

                Dim _extMsgBox = New ExtendedMessageBox(res.StrResManager)
                ' Yes backs up the target folder and then lets the old folder's files be copied
                ' over it. No keeps the target files, skips the copy and resets the three AcadObj
                ' custom config ids to "-1".
                If _extMsgBox.MsgBox(ExtendedMessageBox.MessageType.Question, 2783) = Windows.Forms.DialogResult.Yes Then
                    'Targetpath name
                    Dim dstBackup As String = dst & ".bak"
                    'Create Directory one time
                    If Directory.Exists(dstBackup) Then
                        ' The backup uses the first free name among dst.bak, dst(1).bak,
                        ' dst(2).bak and so on. For example, with dst.bak and dst(1).bak present,
                        ' i reaches 2 and the backup goes to dst(2).bak.
                        Dim i As Integer = 1
                        Do While Directory.Exists(dstBackup) = True
                            dstBackup = dst & "(" & i.ToString & ")" & ".bak"
                            i += 1
                        Loop
                    End If
                    If Not Directory.Exists(dstBackup) Then Directory.CreateDirectory(dstBackup)

                    'Copy all the files
                    srcDir = New DirectoryInfo(dst)
                    dstDir = New DirectoryInfo(dstBackup)
                    ' Only the top-level files and the files directly inside LegendPreviews are
                    ' backed up; deeper subfolders are not copied.
                    files = srcDir.GetFiles()
                    For Each f In files
                        f.CopyTo(Path.Combine(dstDir.FullName, f.Name), True)
                    Next
                    'subdirectories with preview graphics
                    Dim srcPath As String = Path.Combine(dst, "LegendPreviews")
                    If Directory.Exists(srcPath) Then
                        Dim dstPath As String = Path.Combine(dstBackup, "LegendPreviews")
                        If Not Directory.Exists(dstPath) Then Directory.CreateDirectory(dstPath)

                        'Copy all the files
                        srcDir = New DirectoryInfo(srcPath)
                        dstDir = New DirectoryInfo(dstPath)
                        files = srcDir.GetFiles()
                        For Each f In files
                            f.CopyTo(Path.Combine(dstDir.FullName, f.Name), True)
                        Next
                    End If

                    asked = True
                Else
                    AcadObj.CustomConfigId("PMplusContextId", "-1")
                    AcadObj.CustomConfigId("PMplusFigureOptionsId", "-1")
                    AcadObj.CustomConfigId("PMplusSectionId", "-1")

                End If
            Else
                ' With no settings file in the target, the old folder's files are copied without
                ' asking.
                asked = True
            End If
            'Copy all the files & - keep the previews here

            If asked And Directory.Exists(legendPath) Then
                src = legendPath
                srcDir = New DirectoryInfo(src)
                dstDir = New DirectoryInfo(dst)
                ' Files are copied only when the old legend folder exists.
                files = srcDir.GetFiles()
                ' Same-named files in the target are overwritten, and LegendPreviews is created in
                ' the target whenever the source has one.
                For Each f In files
                    f.CopyTo(Path.Combine(dstDir.FullName, f.Name), True)
                Next
                'subdirectories with preview graphics
                Dim srcPath As String = Path.Combine(src, "LegendPreviews")
                If Directory.Exists(srcPath) Then
                    Dim dstPath As String = Path.Combine(dst, "LegendPreviews")
                    If Not Directory.Exists(dstPath) Then Directory.CreateDirectory(dstPath)

                    'Copy all the files
                    srcDir = New DirectoryInfo(srcPath)
                    dstDir = New DirectoryInfo(dstPath)
                    files = srcDir.GetFiles()
                    For Each f In files
                        f.CopyTo(Path.Combine(dstDir.FullName, f.Name), True)
                    Next
                End If
            End If
        End If

        ' Config.LegendSettings takes the new text whether or not files were copied and whatever
        ' the user answered.
        Config.LegendSettings = mfrmEinstellung.txtLegendSettings.Text
        ' Or does not short-circuit, so WriteDefData also runs when WriteConfigUserData has
        ' already reported a failure.
        SaveWerte = WriteConfigUserData()

        ' The function returns True when either write fails.
        Return WriteDefData() Or SaveWerte

TrapError:
        MsgBox(ErrorToString)
    End Function

    Public Function SetCheckUpdateCtls() As Boolean
        ' The day field and both labels are enabled or disabled together with the checkbox.
        mfrmEinstellung.txtUpdateDays.Enabled = mfrmEinstellung.chkAutoUpdate.Checked
        mfrmEinstellung.lblUpdateDays.Enabled = mfrmEinstellung.chkAutoUpdate.Checked
        mfrmEinstellung.lblUpdateIntervall.Enabled = mfrmEinstellung.chkAutoUpdate.Checked
        ' Checking the box while "0" is shown fills in 30 days. Unchecking it sets "0", which
        ' SaveWerte then stores as auto update off.
        If mfrmEinstellung.chkAutoUpdate.Checked Then
            If mfrmEinstellung.txtUpdateDays.Text = "0" Then
                mfrmEinstellung.txtUpdateDays.Text = "30" ' Standardwert
            End If
        Else
            mfrmEinstellung.txtUpdateDays.Text = "0"
        End If

    End Function

    '*******************************************
    'Verzeichnispfad für Symbolsicherung wählen
    '*******************************************
    Public Function GetBibliPath() As Boolean
        On Error GoTo TrapError
        ' allgemeiner Dialog
        mfrmEinstellung.comFolderOpen.Description = "Bibliotheks-Ordner wählen"
        ' The dialog starts at the current text. Only OK replaces that text, and Config changes
        ' only when the form is saved.
        mfrmEinstellung.comFolderOpen.SelectedPath = mfrmEinstellung.txtBibli.Text
        If mfrmEinstellung.comFolderOpen.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            mfrmEinstellung.txtBibli.Text = mfrmEinstellung.comFolderOpen.SelectedPath
        End If

        Exit Function
TrapError:
        MsgBox("Aktion wurde abgebrochen!", MsgBoxStyle.Critical, AppTitle)

    End Function


    '*******************************************
    'Datei mit Datenbankpfad wählen
    '*******************************************
    Public Function GetDatenPath() As Boolean
        On Error GoTo TrapError
        mfrmEinstellung.comFileboxOpen.Title = "Konfigurations-Datenbankdatei wählen"
        mfrmEinstellung.comFileboxOpen.Filter = "Datenbank-Datei|*.xml"

        ' When the field is empty, basMain.DefDataFile is suggested as the starting file name.
        If mfrmEinstellung.txtDaten.Text <> "" Then
            mfrmEinstellung.comFileboxOpen.FileName = mfrmEinstellung.txtDaten.Text
        Else
            mfrmEinstellung.comFileboxOpen.FileName = basMain.DefDataFile
        End If

        If mfrmEinstellung.comFileboxOpen.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            mfrmEinstellung.txtDaten.Text = mfrmEinstellung.comFileboxOpen.FileName
        End If

        Exit Function

TrapError:
        MsgBox("Aktion wurde abgebrochen!", MsgBoxStyle.Critical, AppTitle)

    End Function


    '**********************************************
    'Verzeichnispfad für temporäre Zeichungen wählen
    '**********************************************
    Public Function GetTempPath()
        On Error GoTo TrapError
        mfrmEinstellung.comFolderOpen.Description = "Ordner für temporäre Zeichnungen wählen"
        ' The dialog starts at the current folder. Only OK changes the text, and GetTempPath
        ' returns False on both paths.
        mfrmEinstellung.comFolderOpen.SelectedPath = mfrmEinstellung.txtTemp.Text
        If mfrmEinstellung.comFolderOpen.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            mfrmEinstellung.txtTemp.Text = mfrmEinstellung.comFolderOpen.SelectedPath
        End If
        GetTempPath = False
        Exit Function
TrapError:
        MsgBox("Aktion wurde abgebrochen!", MsgBoxStyle.Critical, AppTitle)
        GetTempPath = False

    End Function


    'Verzeichnispfad für PMplus Vorlagen wählen
    Public Function GetVorlPath() As Boolean

    End Function


    '***************
    ' Plottermanager
    '***************
    Public Function PlotterManager() As Boolean

        On Error Resume Next

        ' The settings dialog is hidden while AcadObj.PlotterManager runs and is shown modally
        ' again afterwards. Errors are ignored, so the dialog reopens even if the plotter manager
        ' fails.
        mfrmEinstellung.Hide()

        AcadObj.PlotterManager()

        mfrmEinstellung.ShowDialog()

    End Function


End Class
