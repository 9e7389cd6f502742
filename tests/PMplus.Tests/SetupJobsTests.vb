Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.Data
Imports Xunit

''' <summary>
''' The start, settings, configuration, update, licence, info and help jobs of IApplication. Each test
''' starts the add-in on a fresh home folder as StartTests does; the dialogs a job opens are driven by queued steps
''' (one per dialog, by its type name) that a timer hands to the open modal form outside its own tick, so nested
''' dialogs get their turn; a dialog without a step is cancelled. Results are read back from the data files.
''' </summary>
Public Class SetupJobsTests
    Implements IDisposable

    ''' <summary>
    ''' Temporary home folder for this test; Dispose removes it, and m_home is its path for the
    ''' files a test creates there.
    ''' </summary>
    Private ReadOnly m_fresh As New FreshHome
    Private ReadOnly m_home As String = m_fresh.Dir
    ''' <summary>
    ''' Type names of the modal dialogs the timer met, in order. A type that shows up twice in a row
    ''' is noted once. A step that throws adds its exception message here.
    ''' </summary>
    Private ReadOnly m_shown As New List(Of String)
    ''' <summary>
    ''' Titles of the message boxes the timer met, so a test can check that a message was shown
    ''' without queueing a step for it.
    ''' </summary>
    Private ReadOnly m_captions As New List(Of String)
    ' Dialogs the timer had to cancel: a job's own button did not close them.
    Private ReadOnly m_cancelled As New List(Of String)
    ''' <summary>
    ''' Steps in strict arrival order: only the head is ever matched. They must be queued in the
    ''' order the dialogs will appear. A dialog that does not match the head is cancelled, and the
    ''' head waits for its own dialog.
    ''' </summary>
    Private ReadOnly m_steps As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    ''' <summary>
    ''' Dialog whose posted step has not yet finished; ticks skip it so one dialog is not handed to
    ''' two steps across 50 ms ticks.
    ''' </summary>
    Private m_acting As Form
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread's message loop, and that loop also runs inside
    ''' a modal ShowDialog. This is how it reaches dialogs opened by the synchronous job calls of
    ''' the tests.
    ''' </summary>
    Private WithEvents m_timer As New Timer With {.Interval = 50}
    ' The desktop's opener (Mono hands documents to xdg-open) as a script that notes what it was given; Mono finds
    ' it once per process, so it stays in one folder for the whole run.
    Private Shared ReadOnly m_openerDir As String = Path.Combine(Path.GetTempPath(), "PMplus.Tests.opener")
    Private Shared ReadOnly m_openLog As String = Path.Combine(m_openerDir, "opened.txt")
    ''' <summary>
    ''' Set once the fake opener is written and its folder put on PATH, so later calls in the run
    ''' reuse it.
    ''' </summary>
    Private Shared m_openerOnPath As Boolean
    ''' <summary>
    ''' Folder of the add-in assembly; the fake updater is written here, and the expected help and
    ''' documentation paths are built from it.
    ''' </summary>
    Private Shared ReadOnly m_addinDir As String = Path.GetDirectoryName(GetType(IApplication).Assembly.Location)

    Public Sub New()
        ' The CAD program of the test run (StartTests' one), as the add-in's CAD link (013) attaches once per process.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication = StartTests.m_cad
        ' Started before any test code runs, so dialogs opened by the first StartAddin are already
        ' caught.
        m_timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopped first, so no tick of this instance drives dialogs once the test has ended and
        ' its home is removed.
        m_timer.Stop()
        m_fresh.Dispose()
    End Sub

    ''' <summary>Queues what to do with the next dialog of that type.</summary>
    Private Sub Answer(typeName As String, act As Action(Of Form))
        ' Appended at the tail; see m_steps for the order rule.
        m_steps.Enqueue(New KeyValuePair(Of String, Action(Of Form))(typeName, act))
    End Sub

    ''' <summary>
    ''' Keys the step by the form class's simple name, the same text the tick gets from
    ''' dlg.GetType().Name, then casts back to T for the typed action.
    ''' </summary>
    Private Sub Answer(Of T As Form)(act As Action(Of T))
        Answer(GetType(T).Name, Sub(f) act(DirectCast(f, T)))
    End Sub

    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        ' The last visible modal form is the innermost nested dialog; the outer ones are blocked
        ' in ShowDialog until it closes.
        Dim dlg As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        ' Nothing to do when no dialog is open, or when the top one is still being handled by its
        ' posted step.
        If dlg Is Nothing OrElse dlg Is m_acting Then Return
        Dim name As String = dlg.GetType().Name
        ' For example, frmKonfigList, then frmKonfigProperties, then frmKonfigList again gives
        ' three entries, while several ticks on one list form give one.
        If m_shown.Count = 0 OrElse m_shown.Last() <> name Then m_shown.Add(name)
        ' Captions are recorded whether or not a step answers the box.
        If name = "MessageBoxForm" Then m_captions.Add(dlg.Text)
        ' Marked before posting, so the ticks that follow leave it alone until the posted action
        ' ends.
        m_acting = dlg
        ' BeginInvoke runs the step after the tick has returned. A step that clicks a button
        ' opening another modal dialog then blocks in that dialog's ShowDialog while the timer
        ' keeps firing and can reach the nested dialog.
        dlg.BeginInvoke(New Action(Sub()
                                       Try
                                           ' If the head step is for another type, this dialog is
                                           ' cancelled and the step stays queued for the dialog it
                                           ' names.
                                           If m_steps.Count > 0 AndAlso m_steps.Peek().Key = name Then
                                               m_steps.Dequeue().Value.Invoke(dlg)
                                           Else
                                               ' Tests assert this list is empty to prove every
                                               ' dialog was closed by its own step. A form that
                                               ' refused its OK stays open, is found again by a
                                               ' later tick with no step left, and lands here.
                                               m_cancelled.Add(name)
                                               dlg.DialogResult = DialogResult.Cancel
                                               dlg.Close()
                                           End If
                                       Catch ex As Exception
                                           ' The exception message goes into m_shown so later
                                           ' checks on m_shown show it. Closing lets the job's
                                           ' ShowDialog return instead of waiting for ever.
                                           m_shown.Add(ex.Message)
                                           dlg.Close()
                                       End Try
                                       ' Cleared only if no nested dialog took over. If the step
                                       ' left the form open, a later tick hands it to the next
                                       ' queued step of that type, or cancels it. This is how
                                       ' several steps act on one options form.
                                       If m_acting Is dlg Then m_acting = Nothing
                                   End Sub))
    End Sub

    '''<summary>
    ''' Starts the add-in as the CAD program does and waits until the start's background build of the options form
    ''' (basBackground) is done, so that it does not build controls while a test drives its dialogs.
    '''</summary>
    Private Shared Function StartAddin() As IApplication
        ' The module state of a fresh CAD process (an earlier start in this run left its configuration there).
        basMain.Config = New ConfigData
        basMain.Def = New DefData
        ' The constructor runs the add-in's start; any dialogs it opens are answered by queued
        ' steps or cancelled, because their modal loops pump the timer.
        Dim addin As New IApplication()
        ' Private shared worker field read by reflection; if its name no longer matches, GetField
        ' returns Nothing and GetValue below throws.
        Dim worker = GetType(IApplication).Assembly.GetType("Belnotor.Applications.PMplus.basBackground").GetField("m_bgWorker", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        ' Up to 100 rounds of 50 ms, about five seconds, with DoEvents so the worker's completion
        ' runs on the UI thread. The loop ends early when there is no worker or it is idle, and
        ' returns anyway after the limit.
        For i As Integer = 1 To 100
            Dim w As ComponentModel.BackgroundWorker = worker.GetValue(Nothing)
            If w Is Nothing OrElse Not w.IsBusy Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        Return addin
    End Function

    ''' <summary>
    ''' Reads the user configuration file from disk into a new object, so tests see what was written
    ''' rather than basMain.Config in memory; the assertion requires the read to return False.
    ''' </summary>
    Private Shared Function UserConfig() As ConfigData
        Dim c As New ConfigData
        Assert.False(c.ReadUserConfigXml(basMain.m_dataApp.ConfigUserDataFile))
        Return c
    End Function

    '''<summary>The rows of a table of the definition file as it is on disk.</summary>
    Private Shared Function Rows(table As String) As List(Of System.Data.DataRow)
        ' Same pattern for the definition file; the named table must exist in the data set, or
        ' Tables(table) gives Nothing.
        Dim d As New DefData
        Assert.False(d.ReadDefXml(basMain.m_dataApp.DefDataFile))
        Return d.DefDs.Tables(table).Rows.Cast(Of System.Data.DataRow)().ToList()
    End Function

    ''' <summary>
    ''' Runs an action that should hand a document to the desktop opener and returns the one
    ''' argument the fake opener logged.
    ''' </summary>
    Private Shared Function Opened(open As Action) As String
        Directory.CreateDirectory(m_openerDir)
        Dim opener As String = Path.Combine(m_openerDir, "xdg-open")
        If Not m_openerOnPath Then
            ' The script appends its first argument to the log; it is written only on the first
            ' call in the process.
            File.WriteAllText(opener, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & m_openLog & """" & vbLf)
            ' The shell runs the script only with the executable bit set.
            Process.Start("chmod", "+x """ & opener & """").WaitForExit()
            ' Put in front of PATH, with the Unix colon separator, so this script is found before
            ' the system's opener.
            Environment.SetEnvironmentVariable("PATH", m_openerDir & ":" & Environment.GetEnvironmentVariable("PATH"))
            m_openerOnPath = True
        End If
        ' Removed before each action, so the log exists only once this action's opener ran;
        ' deleting a missing file does nothing.
        File.Delete(m_openLog)
        open()
        ' Waits up to 50 × 100 ms; if the log never appears, ReadAllText throws and the test
        ' fails.
        For i As Integer = 1 To 50
            If File.Exists(m_openLog) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Trim drops the newline that echo appends.
        Return File.ReadAllText(m_openLog).Trim()
    End Function

    <Fact>
    Public Sub Start_Tutorial_And_InvalidOptionId_ShowWarningAndConfigurationList()
        ' The first start on a fresh home shows the tutorial; no step is queued yet, so the timer
        ' cancels it.
        Dim addin As IApplication = StartAddin()
        Assert.Contains("frmStartTutorial", m_shown)
        ' Stores an option id that the definition file does not have, so the next start must warn
        ' and offer the list.
        basMain.Config.AktKonfig = "99"
        basMain.WriteConfigUserData()
        ' Cleared so only the second start's dialogs are compared.
        m_shown.Clear()

        ' The tutorial is switched off for later starts; the warning is confirmed (a licensed start: the list is
        ' gated), and the configuration "Standard" is chosen from the list.
        Answer(Of frmStartTutorial)(Sub(f)
                                       f.chkNoStart.Checked = True
                                       f.cmdOK.PerformClick()
                                   End Sub)
        Answer(Of ExtendedDialog)(Sub(f)
                                     ' Set inside the step, so the licence is in force before
                                     ' ButtonB leads on to the list.
                                     basMain.ActiveLicense = 1
                                     f.ButtonB.PerformClick()
                                 End Sub)
        Answer(Of frmKonfigList)(Sub(f)
                                    f.lstKonfigView.Items(0).Selected = True
                                    f.cmdLaden.PerformClick()
                                End Sub)
        addin = StartAddin()

        ' Message boxes are filtered out, as they may come between; the order of the three dialogs
        ' is checked.
        Assert.Equal({"frmStartTutorial", "ExtendedDialog", "frmKonfigList"}, m_shown.Where(Function(n) n <> "MessageBoxForm"))
        ' "0" comes from the tutorial's checkbox. "1" is the id of Standard, the same id the
        ' validation test accepts.
        Assert.Equal("0", UserConfig().AssistentStart)
        Assert.Equal("1", UserConfig().AktKonfig)
    End Sub

    <Fact>
    Public Sub OptionIdValidation_RefusesIdsMissingFromTheDefinitionFile()
        Dim addin As IApplication = StartAddin()
        ' ValidateCurrentOptionId returns True for an id missing from the definition file: "1"
        ' gives False, while "99" and the blank id give True.
        For Each id In {"1", "99", ""}
            basMain.Config.AktKonfig = id
            Assert.Equal(id <> "1", basMain.ValidateCurrentOptionId())
        Next
    End Sub

    <Fact>
    Public Sub Starten_ShowsSplashWithVersionUserAndFirm()
        Dim addin As IApplication = StartAddin()
        ' Startanzeige "1" makes PM_Starten show the splash; the step collects the texts of its
        ' direct controls and closes it.
        basMain.Config.Startanzeige = "1"
        basMain.Config.User = "Meier"
        basMain.Config.Firm = "Vermessung Nord"
        Dim texts As New List(Of String)
        Answer(Of ExtendedSplashScreen)(Sub(f)
                                           texts.AddRange(f.Controls.Cast(Of Control)().Select(Function(c) c.Text))
                                           f.Close()
                                       End Sub)
        addin.PM_Starten()

        Dim ver As Version = GetType(IApplication).Assembly.GetName().Version
        Assert.Contains("Version " & ver.Major & "." & ver.Minor, texts)
        ' User and firm are joined by a comma and a space.
        Assert.Contains("Meier, Vermessung Nord", texts)
    End Sub

    <Fact>
    Public Sub System_OK_RefusedFieldSavesNothing_ValidFieldsAreWrittenAndTheFormCloses()
        ' The library folder where the default points, as the install (out/) has it.
        Directory.CreateDirectory(Path.Combine(m_addinDir, "Library", "Vorlage"))
        Dim addin As IApplication = StartAddin()
        ' Cleared so dialogs cancelled during the start do not count.
        m_cancelled.Clear()
        Dim refused As String = Nothing
        ' The scale factor "abc" makes OK refuse and the form stay open. The timer then cancels
        ' it, which is why m_cancelled expects frmEinstellung. The error text is read right after
        ' the click.
        Answer(Of frmEinstellung)(Sub(f)
                                     f.txtScaleFactor.Text = "abc"
                                     f.chkStartanzeige.Checked = False
                                     f.cmdOK.PerformClick()
                                     refused = f.txtScaleFactor.ErrProvider.GetError(f.txtScaleFactor)
                                 End Sub)
        ' The second call's step asserts tab index 1, so the argument chooses the tab page the
        ' form opens on.
        addin.PM_System(1)
        Assert.Equal({"frmEinstellung"}, m_cancelled)
        Assert.Equal("Ungültige Eingabe!", refused)
        ' Still "1" on disk: the refused OK wrote nothing, although the checkbox was cleared in
        ' the same step.
        Assert.Equal("1", UserConfig().Startanzeige)

        m_cancelled.Clear()
        Answer(Of frmEinstellung)(Sub(f)
                                     Assert.Equal(1, f.tabOpt.SelectedIndex)
                                     f.txtScaleFactor.Text = "1.25"
                                     f.chkStartanzeige.Checked = False
                                     f.chkAutoUpdate.Checked = True
                                     f.txtUpdateDays.Text = "14"
                                     f.cmdOK.PerformClick()
                                 End Sub)
        addin.PM_System(1)

        ' Nothing cancelled: the valid OK closed the form itself.
        Assert.Empty(m_cancelled)
        Dim c As ConfigData = UserConfig()
        Assert.Equal("1.25", c.ScaleFactor)
        Assert.Equal("0", c.Startanzeige)
        ' The update days field is stored as CheckDays.
        Assert.Equal("14", c.CheckDays)
        ' The saved definition file's plotter table lists the PDF plotter, so OK also writes the
        ' plotter list.
        Assert.Contains("DWG To PDF.pc3", Rows("Plotter").Select(Function(p) CStr(p("Bezeichnung"))))
    End Sub

    <Fact>
    Public Sub System_NewLegendFolder_OldFolderMissing_SettingsAreSaved()
        Directory.CreateDirectory(Path.Combine(m_addinDir, "Library", "Vorlage"))
        Dim addin As IApplication = StartAddin()
        Dim newDir As String = Path.Combine(m_home, "Legenden")
        Directory.CreateDirectory(newDir)
        ' The legend folder chosen earlier is gone (e.g. a share no longer there).
        basMain.Config.LegendSettings = Path.Combine(m_home, "fehlt")
        Answer(Of frmEinstellung)(Sub(f)
                                     f.txtLegendSettings.Text = newDir
                                     f.chkStartanzeige.Checked = False
                                     f.cmdOK.PerformClick()
                                 End Sub)
        ' Argument 0 opens the form on its first tab page.
        addin.PM_System(0)

        Dim c As ConfigData = UserConfig()
        ' The new folder is saved although the folder stored before no longer exists.
        Assert.Equal(newDir, c.LegendSettings)
        Assert.Equal("0", c.Startanzeige)
    End Sub

    <Fact>
    Public Sub System_PlotterListRefreshed_FilterListsEachPlotterOnce()
        Directory.CreateDirectory(Path.Combine(m_addinDir, "Library", "Vorlage"))
        Dim addin As IApplication = StartAddin()
        Dim items As List(Of String) = Nothing
        Answer(Of frmEinstellung)(Sub(f)
                                     ' "Plotterliste aktualisieren" twice, as after the plotter manager.
                                     f.cmdAktPlotterliste.PerformClick()
                                     f.cmdAktPlotterliste.PerformClick()
                                     ' Filter items are read after the two refreshes; Abbruch then
                                     ' closes without saving.
                                     items = f.tscFilterPlotter.Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToList()
                                     f.cmdAbbruch.PerformClick()
                                 End Sub)
        addin.PM_System(1)

        Assert.Contains("DWG To PDF.pc3", items)
        ' Equal to its own Distinct only if no name repeats; a second refresh that appended the
        ' list again would give each plotter twice.
        Assert.Equal(items.Distinct(), items)
    End Sub

    <Fact>
    Public Sub Optionen_OK_NonNumericField_WritesNothing()
        Dim addin As IApplication = StartAddin()
        ' Set before the options job, which the other options tests also do.
        basMain.ActiveLicense = 1
        ' Single also asserts that the definition file has exactly one options row.
        Dim before As String = Rows("Optionen").Single()("FMarke_HorzLaenge").ToString()
        ' Guards against the final equality passing only because the file already held 123.
        Assert.NotEqual("123", before)
        Answer(Of frmOptionen)(Sub(f)
                                   f.txtFMarke_HorzLaenge.Text = "123"
                                   ' The non-numeric height refuses the whole OK, so the valid
                                   ' horizontal length must not be written either; the open form
                                   ' is then cancelled by the timer.
                                   f.txtHoehe.Text = "abc"
                                   f.cmdOK.PerformClick()
                               End Sub)
        addin.PM_Optionen()

        Assert.Equal(before, Rows("Optionen").Single()("FMarke_HorzLaenge").ToString())
    End Sub

    <Fact>
    Public Sub System_ChangedDefinitionFile_ConfigurationIsChosenAgain()
        Dim addin As IApplication = StartAddin()
        basMain.ActiveLicense = 1
        Dim other As String = Path.Combine(m_home, "Projekt.xml")
        ' The copied definition file has its Standard option renamed Projekt, so the list can show
        ' which file it was read from.
        File.Copy(basMain.m_dataApp.DefDataFile, other)
        File.WriteAllText(other, File.ReadAllText(other).Replace("<Option>Standard</Option>", "<Option>Projekt</Option>"))
        Dim listed As String = Nothing
        Answer(Of frmEinstellung)(Sub(f)
                                     ' Points the settings at the copied definition file.
                                     f.txtDaten.Text = other
                                     f.cmdOK.PerformClick()
                                 End Sub)
        Answer(Of frmKonfigList)(Sub(f)
                                    listed = f.lstKonfigView.Items(0).Text
                                    f.lstKonfigView.Items(0).Selected = True
                                    f.cmdLaden.PerformClick()
                                End Sub)
        addin.PM_System()

        ' "Projekt" shows that the list was read from the new file.
        Assert.Equal("Projekt", listed)
        Assert.Equal(other, UserConfig().DefDB)
        ' The in-memory path was switched as well as the stored one.
        Assert.Equal(other, basMain.m_dataApp.DefDataFile)
    End Sub

    <Fact>
    Public Sub Optionen_OK_SavesPlotterMarginMapNameAndChosenBlocksToTheDefinitionFile()
        Dim addin As IApplication = StartAddin()
        basMain.ActiveLicense = 1
        Dim exists As Boolean
        Dim ids As New List(Of Integer)
        ' Each pair is a block name and the number passed with it to AddBloecke.
        For Each b In {({"Stempel A3", "2"}), ({"Nord", "4"}), ({"Zeichenerklärung", "7"})}
            basMain.Def.AddBloecke(b(0), CInt(b(1)), exists)
            basMain.Def.Bloecke.Block = b(0).ToUpper()
            ' Ids are taken by the upper-cased name and kept in order, to compare with the
            ' references saved at the end.
            ids.Add(basMain.Def.Bloecke.BlockId)
        Next
        basMain.WriteDefData()
        m_cancelled.Clear()
        Dim stamps As New List(Of String)
        ' Each block button on its tab page opens the block selection, where the block is chosen.
        Dim choose = Function(button As Func(Of frmOptionen, Button)) New Action(Of frmOptionen)(
            Sub(f)
                ' Walks up the parents to the button's tab page and selects it; PerformClick
                ' raises Click only for a control that can be selected, which needs it on the
                ' visible page.
                Dim page As Control = button(f)
                While Not TypeOf page Is TabPage
                    page = page.Parent
                End While
                f.tabOpt.SelectedTab = DirectCast(page, TabPage)
                button(f).PerformClick()
            End Sub)
        Dim pick As New Action(Of frmBlockSelection)(Sub(f)
                                                        ' Every listed name is collected; the final
                                                        ' assertion needs each selection to list exactly the
                                                        ' one block of its button's kind.
                                                        stamps.AddRange(f.lstBlocks.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                                                        f.lstBlocks.Items(0).Selected = True
                                                        f.cmdOK.PerformClick()
                                                    End Sub)
        ' The options form stays open after each step, so the frmOptionen steps below act on this
        ' same form, alternating with the block selection each one opens.
        Answer(Of frmOptionen)(Sub(f)
                                   f.cboPlotter.SelectedIndex = f.cboPlotter.FindStringExact("DWG To PDF.pc3")
                                   f.txtRandAbL.Text = "25"
                                   f.txtKartenBez.Text = "Blatt"
                                   ' Fields the definition template leaves empty or 0, which the form refuses: OK would save
                                   ' but the form would not close.
                                   For Each c As Control In {f.cboLayer, f.cboFMarke_Layer, f.cboPlanLayer, f.cboPlanBezLayer, f.cboPlanUmrandLayer, f.cboSymbLayer, f.cboTxtLayer, f.txtStartPos, f.txtTxtHoehe, f.cboDistance, f.txtLineLength, f.txtSymbFactor}
                                       ' For example, cboLayer gets "0" and txtTxtHoehe gets "1".
                                       c.Text = If(c.Name.EndsWith("Layer"), "0", "1")
                                   Next
                                   choose(Function(o) o.cmdStempel)(f)
                               End Sub)
        Answer(Of frmBlockSelection)(pick)
        Answer(Of frmOptionen)(choose(Function(o) o.cmdNord))
        Answer(Of frmBlockSelection)(pick)
        Answer(Of frmOptionen)(choose(Function(o) o.cmdLegende))
        Answer(Of frmBlockSelection)(pick)
        ' The last step confirms with OK, which saves and closes the form.
        Answer(Of frmOptionen)(Sub(f) f.cmdOK.PerformClick())
        addin.PM_Optionen()

        ' Nothing cancelled: every field was accepted and the form closed through OK.
        Assert.Empty(m_cancelled)
        Assert.Equal({"Stempel A3", "Nord", "Zeichenerklärung"}, stamps)
        Dim opt = Rows("Optionen").Single()
        Assert.Equal("DWG To PDF.pc3", opt("Plotter"))
        Assert.Equal("25", opt("RandabstandL").ToString())
        Assert.Equal("Blatt", opt("KarteLayoutname"))
        ' Stamp and north arrow are stored as block ids in the options row; the legend's id is in
        ' the single row of the Legenden table.
        Assert.Equal(ids(0), CInt(opt("Stempel")))
        Assert.Equal(ids(1), CInt(opt("Nordpfeil")))
        Assert.Equal(ids(2), CInt(Rows("Legenden").Single()("LegendenId")))
    End Sub

    <Fact>
    Public Sub KonfigList_AddRenameDeleteAndChoose()
        Dim addin As IApplication = StartAddin()
        basMain.ActiveLicense = 1
        m_cancelled.Clear()
        Dim nameStep = Function(name As String) New Action(Of frmKonfigProperties)(Sub(f)
                                                                                       f.txtKonfig.Text = name
                                                                                       f.cmdOK.PerformClick()
                                                                                   End Sub)
        ' Selects exactly the named item, clearing all others, before the button acts on the
        ' selection.
        Dim selectStep = Function(name As String, button As Func(Of frmKonfigList, Button)) New Action(Of frmKonfigList)(
            Sub(f)
                For Each it As ListViewItem In f.lstKonfigView.Items
                    it.Selected = (it.Text = name)
                Next
                button(f).PerformClick()
            End Sub)
        ' Sequence: new "Projekt A", rename it "Projekt B", new "Entwurf", delete that with
        ' confirmation, then load "Projekt B".
        Answer(Of frmKonfigList)(Sub(f) f.cmdNeu.PerformClick())
        Answer(Of frmKonfigProperties)(nameStep("Projekt A"))
        Answer(Of frmKonfigList)(selectStep("Projekt A", Function(f) f.cmdUmben))
        Answer(Of frmKonfigProperties)(nameStep("Projekt B"))
        Answer(Of frmKonfigList)(Sub(f) f.cmdNeu.PerformClick())
        Answer(Of frmKonfigProperties)(nameStep("Entwurf"))
        Answer(Of frmKonfigList)(selectStep("Entwurf", Function(f) f.cmdLoeschen))
        ' Keyed by its type name as a string; setting DialogResult on a modal form closes it and
        ' ends its ShowDialog.
        Answer("MessageBoxForm", Sub(f) f.DialogResult = DialogResult.Yes)
        Answer(Of frmKonfigList)(selectStep("Projekt B", Function(f) f.cmdLaden))
        addin.PM_KonfigList()

        Assert.Empty(m_cancelled)
        Dim opts = Rows("Optionen")
        ' Only Standard and the renamed configuration remain, in this order.
        Assert.Equal({"Standard", "Projekt B"}, opts.Select(Function(o) o("Option")))
        ' The loaded configuration's id becomes the current one in the user file.
        Assert.Equal(opts.Single(Function(o) o("Option") = "Projekt B")("OptionsId").ToString(), UserConfig().AktKonfig)
    End Sub

    <Fact>
    Public Sub KonfigList_EmptyOrDuplicateName_IsRefused()
        Dim addin As IApplication = StartAddin()
        basMain.ActiveLicense = 1
        Dim errors As New List(Of String)
        ' One list step opens the properties; both name steps act on that same properties form,
        ' because a refused name keeps it open. The timer then cancels the form and the list.
        Answer(Of frmKonfigList)(Sub(f) f.cmdNeu.PerformClick())
        For Each name In {"", "Standard"}
            Dim n As String = name
            Answer(Of frmKonfigProperties)(Sub(f)
                                              f.txtKonfig.Text = n
                                              f.cmdOK.PerformClick()
                                              errors.Add(f.errProvider.GetError(f.txtKonfig))
                                          End Sub)
        Next
        addin.PM_KonfigList()

        Assert.Equal({"Eingabe erforderlich!", "Bezeichnung bereits vorhanden!"}, errors)
        ' Both refusals leave the definition file with Standard alone.
        Assert.Equal({"Standard"}, Rows("Optionen").Select(Function(o) o("Option")))
    End Sub

    ''' <summary>The updater beside the add-in, as a script that notes its arguments.</summary>
    Private Shared Function UpdaterRun(run As Action) As String
        ' The fake updater is written beside the add-in under the name the add-in starts; the
        ' script overwrites its log with all arguments.
        Dim updater As String = Path.Combine(m_addinDir, "PMplus.Versions.exe")
        Dim log As String = updater & ".log"
        File.WriteAllText(updater, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & log & """" & vbLf)
        Process.Start("chmod", "+x """ & updater & """").WaitForExit()
        ' A stale log from an earlier call would count as a start.
        File.Delete(log)
        Try
            run()
            ' Up to 30 × 100 ms; unlike Opened, a missing log returns Nothing, meaning the updater
            ' was not started.
            For i As Integer = 1 To 30
                If File.Exists(log) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Return If(File.Exists(log), File.ReadAllText(log).Trim(), Nothing)
        Finally
            ' The script is removed even when the action throws.
            File.Delete(updater)
        End Try
    End Function

    <Fact>
    Public Sub UpdateCheck_WritesCheckDateAndStartsTheUpdater()
        Dim addin As IApplication = StartAddin()
        ' A check date far in the past.
        basMain.Config.CheckDate = New DateTime(2020, 1, 1).ToString()
        Dim args As String = UpdaterRun(Sub() addin.PM_UpdateCheck())

        ' The updater receives language, year, application and version switches in this order.
        Assert.Equal("l/DE c/2025 a/ACAD v/3.0.0.0", args)
        ' The new check date is the time of the check, allowed five minutes of slack.
        Assert.True(Math.Abs((Convert.ToDateTime(UserConfig().CheckDate) - DateTime.Now).TotalMinutes) < 5)
    End Sub

    <Fact>
    Public Sub UpdateCheck_Interval_StartsOnlyWhenDue()
        Dim addin As IApplication = StartAddin()
        ' Interval 7 with the last check 8 days ago starts the updater, 3 days ago does not, and
        ' interval 0 never starts it even after 400 days.
        For Each c In {({"7", "8", True}), ({"7", "3", False}), ({"0", "400", False})}
            basMain.Config.CheckDays = c(0)
            basMain.Config.CheckDate = DateTime.Now.AddDays(-CInt(c(1))).ToString()
            ' UpdateCheck(False) is the interval-driven check; a result of Nothing means the
            ' updater was not started.
            Assert.Equal(CBool(c(2)), UpdaterRun(Sub() basMain.UpdateCheck(False)) IsNot Nothing)
        Next
    End Sub

    <Fact>
    Public Sub UpdateCheck_SevenCalendarDaysAgoLaterInTheDay_StartsTheUpdater()
        Dim addin As IApplication = StartAddin()
        basMain.Config.CheckDays = "7"
        ' Seven calendar days ago at 23:59:59: the interval is due although not 7 x 24 hours have passed.
        basMain.Config.CheckDate = DateTime.Today.AddDays(-7).AddSeconds(86399).ToString()
        Assert.NotNull(UpdaterRun(Sub() basMain.UpdateCheck(False)))
    End Sub

    <Fact>
    Public Sub License_ReportsTheRefusal()
        Dim addin As IApplication = StartAddin()
        ' Without a licence on the fresh home the call returns False and shows a message box,
        ' which the timer cancels.
        Assert.False(addin.PM_License())
        Assert.Contains("PM+ - Lizenz", m_captions)
        ' A refused licence leaves a negative ActiveLicense.
        Assert.True(basMain.ActiveLicense < 0)
    End Sub

    <Fact>
    Public Sub Info_ShowsVersionAndLicenceState()
        Dim addin As IApplication = StartAddin()
        Dim info As String = Nothing
        Answer(Of frmInfo)(Sub(f)
                              info = f.lblInfo.Text
                              f.cmdOK.PerformClick()
                          End Sub)
        ' PM_Info returns False once the info dialog is closed through OK.
        Assert.False(addin.PM_Info())
        Assert.Contains("Version", info)
        ' The label reports that no valid licence is present.
        Assert.Contains("keine gültige Lizenz", info)
    End Sub

    <Fact>
    Public Sub Help_OpensManualWorkflowAndVideoPage()
        Dim addin As IApplication = StartAddin()
        Dim manual As String = Path.Combine(m_addinDir, "Documentation", "Dokumentation PM+ 3.0.pdf")
        ' Each job hands the opener a full path under the add-in folder; PM_Neu and PM_Hilfe both
        ' open the same manual.
        Assert.Equal(manual, Opened(Sub() addin.PM_Neu()))
        Assert.Equal(manual, Opened(Sub() addin.PM_Hilfe()))
        Assert.Equal(Path.Combine(m_addinDir, "Help", "PMplusWork.htm"), Opened(Sub() addin.PM_Workflow()))
        Assert.Equal(Path.Combine(m_addinDir, "Documentation", "Media", "PMplusTutorialMediaLocal.htm"), Opened(Sub() addin.PM_VideoHelp()))
    End Sub
End Class
