Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Applications.PMplus.CAD
Imports Xunit

''' <summary>
''' The layout jobs of the add-in as the CAD program calls them: IApplication's PM_ commands behind a granted
''' licence, their dialogs driven from a timer inside the modal loops, the stand-in's prompts answered on its
''' command line, the results read back from the stand-in's drawing and from the data files.
''' </summary>
Public Class LayoutJobsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own home folder from FreshHome, and Dispose removes it.
    ''' </summary>
    Private ReadOnly m_fresh As New FreshHome
    Private ReadOnly m_home As String = m_fresh.Dir
    ' The CAD program of StartTests: the add-in's CAD link (013) attaches to one per process.
    Private Shared ReadOnly m_cad As AcadApplicationClass = StartTests.m_cad
    ''' <summary>
    ''' Holds the name of the modal dialog found on each tick, plus the message of any action that
    ''' threw. A dialog that stays open over several ticks is therefore listed several times.
    ''' </summary>
    Private ReadOnly m_shown As New List(Of String)
    ''' <summary>What the user does on a dialog, by form name; True when done (else the dialog is cancelled).</summary>
    Private ReadOnly m_user As New Dictionary(Of String, Func(Of Form, Boolean))
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread's message loop, so it also runs inside the
    ''' modal loops of dialogs and message boxes, every 50 ms.
    ''' </summary>
    Private WithEvents m_timer As New Timer With {.Interval = 50}
    Private ReadOnly m_addin As IApplication
    ''' <summary>
    ''' Saved so that Dispose can restore the console input that the tests replace.
    ''' </summary>
    Private ReadOnly m_oldIn As TextReader = Console.In

    Public Sub New()
        ' The CLayout and PM_ calls work on this application object, so it is set before the
        ' add-in is created.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication = m_cad
        ' The timer is started before IApplication is created, so any dialog the add-in opens from
        ' here on gets handled.
        m_timer.Start()
        ' The stand-in's command line: no answer unless a test gives one.
        Console.SetIn(New StringReader(""))
        m_addin = New IApplication()
        ' What GetPMplusLicenses answers for a granted licence.
        basMain.ActiveLicense = 1
        ' The library files and the block ids in Optionen exist before any test opens a wizard.
        MakeLibrary()
        ' Clears names recorded during setup, so the asserts see only the dialogs of the test
        ' itself.
        m_shown.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        Console.SetIn(m_oldIn)
        ' Console.Out is not touched here because Output restores it itself.
        m_fresh.Dispose()
    End Sub

    ''' <summary>
    ''' Each tick handles at most one dialog, and records its name before acting on it.
    ''' </summary>
    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        ' OpenForms lists forms in the order they were opened, so the last visible modal one is
        ' the innermost dialog, such as a message box above the page that opened it.
        Dim dlg As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dlg Is Nothing Then Return
        ' Forms without a Name are told apart by their type, for example "MessageBoxForm".
        Dim name As String = If(dlg.Name <> "", dlg.Name, dlg.GetType().Name)
        m_shown.Add(name)
        Dim act As Func(Of Form, Boolean) = Nothing
        Dim done As Boolean = False
        Try
            ' An action that throws, such as a Find that matches nothing, counts as not done; its
            ' message is then added to m_shown.
            done = m_user.TryGetValue(name, act) AndAlso act(dlg)
        Catch ex As Exception
            m_shown.Add(ex.Message)
        End Try
        ' Unknown dialogs, refused clicks and failed actions all end in Cancel, so no modal loop
        ' is left waiting.
        If Not done Then dlg.DialogResult = DialogResult.Cancel : dlg.Close()
    End Sub

    ''' <summary>Clicks a button of a wizard page (NextButton, CancelButton) or of a dialog (by name).</summary>
    Private Shared Function Clicked(page As Form, Optional name As String = "NextButton") As Boolean
        ' Wizard pages hold their navigation buttons in a WizardpageControl or a StartpageControl;
        ' plain dialogs have neither.
        Dim wiz As Object = page.Controls.Cast(Of Control)().FirstOrDefault(Function(c) TypeOf c Is Wizard.WizardpageControl OrElse TypeOf c Is Wizard.StartpageControl)
        ' On a wizard page, a name ending in "Button" is read as a property of that control by
        ' late binding. Otherwise the button is searched by name through all children, and First
        ' throws if there is none.
        Dim btn As Button = If(wiz IsNot Nothing AndAlso name.EndsWith("Button"), CType(CallByName(wiz, name, CallType.Get), Button), CType(page.Controls.Find(name, True).First(), Button))
        ' A user cannot click a disabled button: the dialog is cancelled instead.
        If Not btn.Enabled Then Return False
        ' After the timer's tick, so that a message box the click opens is answered by the next tick.
        page.BeginInvoke(New Action(AddressOf btn.PerformClick))
        ' True only means that the click was posted; what the page does then shows on later ticks.
        Return True
    End Function

    Private Shared Function Answered(box As Form, answer As DialogResult) As Boolean
        ' A button matches by its DialogResult or by a caption equal to the enum's name, for
        ' example "Yes"; if neither matches, the tick cancels the box.
        Dim btn As Button = box.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = answer OrElse b.Text = answer.ToString())
        If btn Is Nothing Then Return False
        btn.PerformClick()
        Return True
    End Function

    ''' <summary>Answers the stand-in's prompts (its command line) with these lines.</summary>
    Private Sub Answer(ParamArray lines As String())
        ' Each line ends in a line feed, the last one included, so every prompt reads a complete
        ' line; any earlier answers not yet read are dropped.
        Console.SetIn(New StringReader(String.Join(vbLf, lines) & vbLf))
    End Sub

    ''' <summary>A stamp (two attributes) and a north arrow in the block library, the options' defaults.</summary>
    Private Sub MakeLibrary()
        ' Config.Daten points the add-in's library at this folder inside the test home.
        Dim libDir As String = Path.Combine(m_home, "Library")
        basMain.Config.Daten = libDir
        ' A separate application object gives a fresh drawing, which is saved as the block file.
        Dim stamp As New AcadApplicationClass()
        ' The stamp's outline is a 180 × 50 rectangle starting at (0,0), added as an open
        ' polyline.
        stamp.ActiveDocument.ModelSpace.AddLightWeightPolyline(New Double() {0, 0, 180, 0, 180, 50, 0, 50})
        stamp.ActiveDocument.ModelSpace.AddAttribute(3, AcAttributeMode.acAttributeModeNormal, "Bearbeiter", New Double() {5, 40, 0}, "BEARBEITER", "")
        stamp.ActiveDocument.ModelSpace.AddAttribute(3, AcAttributeMode.acAttributeModeNormal, "Maßstab", New Double() {5, 30, 0}, "MST", "")
        Directory.CreateDirectory(Path.Combine(libDir, "Stempel"))
        ' The file name under Stempel matches the block name "PM_Stempel" that AddBlock registers
        ' below.
        stamp.ActiveDocument.SaveAs(Path.Combine(libDir, "Stempel", "PM_Stempel.dwg"))
        Dim north As New AcadApplicationClass()
        north.ActiveDocument.ModelSpace.AddLine(New Double() {0, 0, 0}, New Double() {0, 10, 0})
        Directory.CreateDirectory(Path.Combine(libDir, "Nordpfeil"))
        north.ActiveDocument.SaveAs(Path.Combine(libDir, "Nordpfeil", "PM_Nordpfeil.dwg"))
        With basMain.Def
            .Optionen.Stempel = AddBlock(2, "PM_Stempel")
            .Optionen.Nordpfeil = AddBlock(4, "PM_Nordpfeil")
            .Optionen.StempelEPX = 230 : .Optionen.StempelEPY = 10
            .Optionen.NordpfeilEPX = 400 : .Optionen.NordpfeilEPY = 250
        End With
    End Sub

    ''' <summary>A library block of this type (2 stamp, 4 north arrow) in the definitions; its id.</summary>
    Private Shared Function AddBlock(typ As Integer, name As String) As Integer
        Dim exists As Boolean
        ' AddBloecke is expected to return False when adding the name.
        Assert.False(basMain.Def.AddBloecke(name, typ, exists))
        ' As the library's scan adds it: the name only, insertion point, scale and rotation at their defaults.
        basMain.Def.Bloecke.Block = name
        ' The id of the row just added, read back from the current row.
        Return basMain.Def.Bloecke.BlockId
    End Function

    Private Function Layout(name As String) As AcadLayout
        ' Returns Nothing when no layout has that name; the callers that use the result directly
        ' then fail at once.
        Return m_cad.ActiveDocument.Layouts.Cast(Of AcadLayout)().FirstOrDefault(Function(l) l.Name = name)
    End Function

    Private Shared Function Objects(lay As AcadLayout, kind As String) As List(Of Object)
        ' The entities are handed back as Object so callers can read members such as Width or
        ' Coordinates by late binding.
        Return lay.Block.Cast(Of AcadEntity)().Where(Function(o) o.ObjectName = kind).Cast(Of Object)().ToList()
    End Function

    ''' <summary>A plan made with the add-in's CAD layer as the wizard makes it: A3 on the PDF plotter, a viewport at 1:500, the stamp.</summary>
    Private Function MakePlan(name As String) As CLayout
        Dim lay As CLayout = basMain.AcadObj.Layout
        Assert.False(lay.AddLayoutByName(name, True, True))
        Assert.False(lay.ShowLayout(False))
        lay.Plotter = "DWG To PDF.pc3"
        lay.Medianame = "ISO_full_bleed_A3_(420.00_x_297.00_MM)"
        ' Concatenating "vp" also turns a Nothing result into "vp", so the assert rejects both
        ' Nothing and an empty reference.
        Assert.NotEqual("vp", lay.AddViewport("Plan", New CPosition("20", "180", "10", "10", "0", "0"), "0", 500, False) & "vp")
        ' Inserts the stamp that MakeLibrary registered.
        Assert.NotEqual("", lay.InsertBlock(CLayout.BlockType.Stempel, basMain.Def.Optionen.Stempel, 1, 0))
        Return lay
    End Function

    <Fact>
    Public Sub LayoutWizard_NewPlan_ThenEdited_PaperViewportFrameStampNorthArrowFoldMarks()
        ' edit switches the page actions from the first run, which makes the new plan, to the
        ' second run, which edits it.
        Dim edit As Boolean = False
        m_user("frmWizStartpage") = Function(f As Form) Clicked(f)
        m_user("frmWizLayoutPage") = Function(f As frmWizLayoutPage)
                                         ' Editing: another layout chosen first, so "Plan 1" is read anew from the drawing.
                                         If edit Then f.cboLayout.Text = "Layout1" : f.LayoutChange(False)
                                         f.cboLayout.Text = "Plan 1"
                                         f.LayoutChange(False)
                                         f.cboPlotter.Text = "DWG To PDF.pc3"
                                         ' FindIndex gives -1 when no entry matches, which leaves
                                         ' no format selected.
                                         f.cboFormat.SelectedIndex = f.cboFormat.Items.Cast(Of Object)().ToList().FindIndex(Function(i) i.ToString().StartsWith(If(edit, "ISO A2 (594", "ISO A3")))
                                         Return Clicked(f)
                                     End Function
        m_user("frmWizLayoutObjPage") = Function(f As frmWizLayoutObjPage)
                                            f.chkRahmen.Checked = True : f.chkFaltmarken.Checked = True : f.chkBlattrand.Checked = True
                                            Return Clicked(f)
                                        End Function
        ' The plan viewport on a window picked on the paper (two corners); no overview viewport.
        Dim picked As Boolean = False
        m_user("frmWizLayoutPViewPage") = Function(f As frmWizLayoutPViewPage)
                                              ' chkNoView is checked only while CurrentPage is 4.
                                              f.chkNoView.Checked = (Wizard.WizardBase.CurrentPage = 4)
                                              ' On the first visit, btnEckpunkte starts the window
                                              ' pick, which the two points from Answer satisfy;
                                              ' returning True keeps the page from being
                                              ' cancelled.
                                              If f.chkNoView.Checked AndAlso Not picked Then picked = True : Return Clicked(f, "btnEckpunkte")
                                              If f.chkNoView.Checked Then f.cboMStab.SelectedValue = 500
                                              If edit AndAlso f.chkNoView.Checked Then f.cboName.SelectedIndex = 0
                                              Return Clicked(f)
                                          End Function
        m_user("frmWizLayoutBlockPage") = Function(f As Form) Clicked(f)
        m_user("frmWizLayoutBlocksPage") = Function(f As Form) Clicked(f)
        m_user("frmWizLayoutAttribPage") = Function(f As frmWizLayoutAttribPage)
                                               For Each row As DataGridViewRow In f.dgvAttrib.Rows
                                                   ' Column 0 holds the attribute tag and column 2 the
                                                   ' value that ends up in the stamp.
                                                   If CStr(row.Cells(0).Value) = "BEARBEITER" Then row.Cells(2).Value = "Meier"
                                               Next
                                               Return Clicked(f)
                                           End Function
        ' The summary page is cancelled, yet the asserts below expect the plan built by the
        ' earlier pages to remain.
        m_user("frmWizLayoutEndPage") = Function(f As Form) Clicked(f, "CancelButton")
        ' Every message box is answered Yes, including the replacement questions on the second
        ' run.
        m_user("MessageBoxForm") = Function(f As Form) Answered(f, DialogResult.Yes)
        ' These are the two corners of the window for the plan viewport, read when btnEckpunkte is
        ' clicked.
        Answer("20,30", "250,250")
        m_addin.PM_LayoutWizard()

        Dim lay As AcadLayout = Layout("Plan 1")
        Assert.NotNull(lay)
        Assert.Equal("DWG To PDF.pc3", lay.ConfigName)
        Assert.Contains("420", lay.CanonicalMediaName)
        Dim vp As Object = Objects(lay, "AcDbViewport").Single()
        ' 230 = 250 - 20 and 220 = 250 - 30, taken from the picked corners.
        Assert.Equal(230.0, CDbl(vp.Width), 1)
        Assert.Equal(220.0, CDbl(vp.Height), 1)
        ' 1:500 with drawing units in metres (scale factor 1000): 2 mm of paper per unit.
        Assert.Equal(1000 / 500.0, CDbl(vp.CustomScale), 6)
        ' Frame, sheet border, fold marks and viewport outline, on named layers; the closed ones are rectangles.
        Dim polys As List(Of Object) = Objects(lay, "AcDbPolyline")
        ' This is only a lower bound, since the number of fold-mark polylines is not fixed here.
        Assert.True(polys.Count >= 4)
        Assert.DoesNotContain(polys, Function(p) CStr(p.Layer) = "")
        For Each c As Double() In polys.Where(Function(p) CBool(p.Closed)).Select(Function(p) CType(p.Coordinates, Double()))
            ' Vertices are compared as "x,y" strings, so a closing vertex that repeats the first
            ' one still counts once.
            Assert.Equal(4, Enumerable.Range(0, c.Length \ 2).Select(Function(i) c(2 * i) & "," & c(2 * i + 1)).Distinct().Count())
        Next
        Dim blocks As List(Of Object) = Objects(lay, "AcDbBlockReference")
        Assert.Contains(blocks, Function(b) b.Name = "PM_Nordpfeil")
        Dim stamp As Object = blocks.Single(Function(b) b.Name = "PM_Stempel")
        ' GetAttributes is called late-bound and returns an Object array of attribute references.
        Assert.Contains(CType(stamp.GetAttributes(), Object()), Function(a) a.TagString = "BEARBEITER" AndAlso a.TextString = "Meier")
        ' The title-block values are kept for the next layout.
        Assert.Contains("Meier", File.ReadAllText(basMain.m_dataApp.AttributeValuesFile))

        ' Edited on A2: frame, sheet border, fold marks and the plan viewport replaced (each answered Yes), none left twice.
        edit = True
        ' The second run is on the same layout, with edit switching the pages to reload the
        ' layout, to A2 and to the first viewport name.
        m_addin.PM_LayoutWizard()
        polys = Objects(lay, "AcDbPolyline")
        Assert.Single(Objects(lay, "AcDbViewport"))
        ' Exactly three closed polylines remain after the replacements, so no closed polyline was
        ' added alongside its old one.
        Assert.Equal(3, polys.Where(Function(p) CBool(p.Closed)).Count())
        ' Each coordinate list is joined into a string; equal counts mean that no two polylines
        ' have identical vertices.
        Assert.Equal(polys.Count, polys.Select(Function(p) String.Join(",", CType(p.Coordinates, Double()))).Distinct().Count())
        ' A coordinate above 580 can only come from the A2 sheet, which is 594 wide; A3 reaches
        ' 420 at most.
        Assert.Contains(polys, Function(p) CType(p.Coordinates, Double()).Max() > 580)
    End Sub

    <Fact>
    Public Sub LayoutWizard_ViewportReplacementDeclined_DrawsNoFrame()
        MakePlan("Plan 3")
        ' The count is taken before the wizard runs, to show afterwards that no frame polyline was
        ' added.
        Dim count As Integer = Objects(Layout("Plan 3"), "AcDbPolyline").Count
        Dim tried As Boolean = False
        Dim declined As Boolean = False
        ' The plan page: a framed viewport named as the layout's own, its replacement declined (the page stays open);
        ' then on without a viewport.
        m_user("frmWizLayoutPViewPage") = Function(f As frmWizLayoutPViewPage)
                                              ' This is True only on the first visit on page 4, so
                                              ' the second visit goes on without a viewport.
                                              f.chkNoView.Checked = Not tried AndAlso Wizard.WizardBase.CurrentPage = 4
                                              ' "Plan" is the name of MakePlan's viewport, so a
                                              ' framed viewport of that name brings up the
                                              ' replacement question.
                                              If f.chkNoView.Checked Then tried = True : f.chkRahmen.Checked = True : f.cboName.Text = "Plan"
                                              Return Clicked(f)
                                          End Function
        For Each page As String In {"frmWizLayoutBlockPage", "frmWizLayoutBlocksPage", "frmWizLayoutAttribPage"}
            m_user(page) = Function(f As Form) Clicked(f)
        Next
        m_user("frmWizLayoutEndPage") = Function(f As Form) Clicked(f, "CancelButton")
        ' No to the replacement question, Yes to any later one.
        m_user("MessageBoxForm") = Function(f As Form)
                                       ' Boxes before the plan page get Yes; the first box after
                                       ' tried gets No, and every later one Yes.
                                       Dim answer As DialogResult = If(tried AndAlso Not declined, DialogResult.No, DialogResult.Yes)
                                       If tried Then declined = True
                                       Return Answered(f, answer)
                                   End Function
        ' Starts the wizard with 4, the same number that the plan page's CurrentPage check uses.
        m_addin.PM_LayoutWizard(4)

        Assert.True(declined)
        ' One viewport and an unchanged polyline count show that the declined replacement drew
        ' neither a viewport nor a frame.
        Assert.Single(Objects(Layout("Plan 3"), "AcDbViewport"))
        Assert.Equal(count, Objects(Layout("Plan 3"), "AcDbPolyline").Count)
    End Sub

    ''' <summary>A text typed into the box and the box left, as a user does (its Validated checks run).</summary>
    Private Shared Sub Typed(box As Control, text As String)
        box.Text = text
        ' Setting Text does not raise Validated, and OnValidated is protected, so it is called
        ' through reflection with the flags for non-public instance methods.
        GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub LayoutWizard_FrameHeightTypedDigitByDigit_BottomMarginAbsorbsIt()
        MakePlan("Plan 4")
        Dim h As Integer = 0
        Dim margins As String = ""
        m_user("frmWizLayoutObjPage") = Function(f As frmWizLayoutObjPage)
                                            f.chkRahmen.Checked = True : f.chkFaltmarken.Checked = False : f.chkBlattrand.Checked = False
                                            f.chkLockingHeight.Checked = False
                                            Typed(f.txtTop, "5")
                                            Typed(f.txtBottom, "20")
                                            ' A height 7 below the paper: with the top margin 5 it leaves a bottom margin of 2.
                                            h = CInt(basWizard.CadLayout.Papiergroesse.Y) - 7
                                            Dim digits As String = h.ToString()
                                            ' The prefixes are set through Text without
                                            ' validation, as while typing, which for 290 gives "2"
                                            ' and then "29"; only the full value is validated.
                                            For i As Integer = 1 To digits.Length - 1
                                                f.txtHoehe.Text = digits.Substring(0, i)
                                            Next
                                            Typed(f.txtHoehe, digits)
                                            ' The margins are read after validation as top/bottom,
                                            ' for example "5/2".
                                            margins = f.txtTop.Text & "/" & f.txtBottom.Text
                                            ' Wrong margins: Abbrechen (Next may be disabled).
                                            Return Clicked(f, If(margins = "5/2", "NextButton", "CancelButton"))
                                        End Function
        m_user("frmWizLayoutPViewPage") = Function(f As frmWizLayoutPViewPage)
                                              f.chkNoView.Checked = False
                                              Return Clicked(f)
                                          End Function
        For Each page As String In {"frmWizLayoutBlockPage", "frmWizLayoutBlocksPage", "frmWizLayoutAttribPage"}
            m_user(page) = Function(f As Form) Clicked(f)
        Next
        m_user("frmWizLayoutEndPage") = Function(f As Form) Clicked(f, "CancelButton")
        m_user("MessageBoxForm") = Function(f As Form) Answered(f, DialogResult.Yes)
        m_addin.PM_LayoutWizard(3)

        Assert.Equal("5/2", margins)
        ' The frame: bottom margin 2 and the typed height.
        Assert.Contains(Objects(Layout("Plan 4"), "AcDbPolyline"), Function(p)
                                                                     Dim c As Double() = CType(p.Coordinates, Double())
                                                                     Dim ys As Double() = Enumerable.Range(0, c.Length \ 2).Select(Function(i) c(2 * i + 1)).ToArray()
                                                                     ' This looks for a closed polyline whose lowest y is
                                                                     ' 2 and whose y span equals h, each within 0.01.
                                                                     Return CBool(p.Closed) AndAlso Math.Abs(ys.Min() - 2) < 0.01 AndAlso Math.Abs(ys.Max() - ys.Min() - h) < 0.01
                                                                 End Function)
    End Sub

    <Fact>
    Public Sub LayoutWizard_NewName_Cancel_LeavesDrawingAsItWas()
        ' Stores the layout names with their object counts, to compare after the cancel.
        Dim names As String = String.Join("|", m_cad.ActiveDocument.Layouts.Cast(Of AcadLayout)().Select(Function(l) l.Name & l.Block.Count))
        m_user("frmWizStartpage") = Function(f As Form) Clicked(f)
        ' A new layout named, then Abbrechen; the changes are not kept.
        m_user("frmWizLayoutPage") = Function(f As frmWizLayoutPage)
                                         f.cboLayout.Text = "Plan 2"
                                         f.LayoutChange(False)
                                         Return Clicked(f, "CancelButton")
                                     End Function
        ' Every question raised by leaving the wizard is answered No, and the final assert then
        ' expects the same names and counts.
        m_user("MessageBoxForm") = Function(f As Form) Answered(f, DialogResult.No)
        m_addin.PM_LayoutWizard(1)

        ' Both pages must have appeared, so an unchanged drawing cannot simply mean that the
        ' wizard never opened.
        Assert.Contains("frmWizStartpage", m_shown)
        Assert.Contains("frmWizLayoutPage", m_shown)
        Assert.Equal(names, String.Join("|", m_cad.ActiveDocument.Layouts.Cast(Of AcadLayout)().Select(Function(l) l.Name & l.Block.Count)))
    End Sub

    <Fact>
    Public Sub LayoutTools_WeiterOnEachPage_ReachesTheSummary()
        ' Next is clicked on every page in turn.
        For Each page As String In {"frmWizStartpageKS", "frmWizToolsLayoutSelectionPage", "frmWizToolsActionsPage", "frmWizToolsLayoutPage", "frmWizToolsMoveObjsPage"}
            m_user(page) = Function(f As Form) Clicked(f)
        Next
        ' The summary page: Abbrechen ends the wizard.
        m_user("frmWizToolsEndpage") = Function(f As Form) Clicked(f, "CancelButton")
        m_addin.PM_LayoutTools()

        ' Reaching the summary page shows that every earlier page let Next through.
        Assert.Contains("frmWizToolsEndpage", m_shown)
    End Sub

    <Fact>
    Public Sub LayoutTools_FilterConfirmedWithoutCondition_FilterButtonStaysUsable()
        Dim visits As Integer = 0
        Dim usable As Boolean = False
        m_user("frmWizStartpageKS") = Function(f As Form) Clicked(f)
        ' The layout list's filter dialog opened and confirmed with its empty condition; then Abbrechen.
        m_user("frmWizToolsLayoutSelectionPage") = Function(f As frmWizToolsLayoutSelectionPage)
                                                       visits += 1
                                                       ' The filter click is posted and True is returned,
                                                       ' so the page stays open while the filter dialog
                                                       ' runs.
                                                       If visits = 1 Then f.BeginInvoke(New Action(AddressOf f.cmdFilter.cmdFilter.PerformClick)) : Return True
                                                       ' On the second visit, after the filter dialog has
                                                       ' closed, the button's state is read before
                                                       ' Abbrechen.
                                                       usable = f.cmdFilter.Enabled
                                                       Return Clicked(f, "CancelButton")
                                                   End Function
        ' cmdOK is clicked with the condition left empty.
        m_user("frmFilterManager") = Function(f As Form) Clicked(f, "cmdOK")
        m_user("MessageBoxForm") = Function(f As Form) Answered(f, DialogResult.Yes)
        m_addin.PM_LayoutTools()

        Assert.Contains("frmFilterManager", m_shown)
        Assert.True(usable)
    End Sub

    ''' <summary>Runs the command with the stand-in's console output captured.</summary>
    Private Function Output(command As Action) As String
        ' Collects everything written to Console.Out while the command runs.
        Dim out As New StringWriter()
        Dim oldOut As TextWriter = Console.Out
        Console.SetOut(out)
        Try
            command()
        Finally
            ' Console.Out is restored in Finally, so a command that throws does not leave the
            ' output redirected.
            Console.SetOut(oldOut)
        End Try
        Return out.ToString()
    End Function

    <Fact>
    Public Sub LayoutsPlotten_Plot_PlotFileHasPlotterPaperAndScale()
        MakePlan("Plan P")
        Dim preview As Boolean = False
        m_user("frmPlotten") = Function(f As frmPlotten)
                                   For Each item As ListViewItem In f.lstLayouts.Items
                                       ' Only "Plan P" is selected.
                                       item.Selected = (item.Text = "Plan P")
                                   Next
                                   ' Every visit after the first returns False, so the tick
                                   ' cancels the dialog.
                                   If preview Then Return False
                                   preview = True
                                   ' Both clicks are posted in order, so cmdOK plots before
                                   ' cmdAbbruch closes the dialog.
                                   Clicked(f, "cmdOK")
                                   Return Clicked(f, "cmdAbbruch")
                               End Function
        Dim shown As String = Output(Sub() m_addin.PM_LayoutsPlotten())

        Dim doc As AcadDocument = m_cad.ActiveDocument
        ' The plot file lies beside the drawing, or in the current directory for an unsaved
        ' drawing, named after the drawing, a "-" and the layout.
        Dim plot As String = Path.Combine(If(doc.Path = "", Directory.GetCurrentDirectory(), doc.Path), Path.GetFileNameWithoutExtension(doc.Name) & "-Plan P.plt")
        Dim head As String = File.ReadAllLines(plot)(1)
        ' The file is deleted before the asserts, so a failing assert leaves no file behind.
        File.Delete(plot)
        Assert.Contains("DEVICE" & vbTab & "DWG To PDF.pc3", head)
        Assert.Contains("MEDIA" & vbTab & "ISO_full_bleed_A3_(420.00_x_297.00_MM)", head)
        Assert.Contains("SCALE" & vbTab & "1:1", head)
    End Sub

    <Fact>
    Public Sub LayoutsPlotten_PlotterNotInTheList_WarnsInsteadOfPreview()
        ' The plotter name is set on the CLayout that MakePlan returns.
        MakePlan("Plan Q").Plotter = "Alter Plotter.pc3"
        Dim done As Boolean = False
        m_user("frmPlotten") = Function(f As frmPlotten)
                                   If done Then Return False
                                   done = True
                                   For Each item As ListViewItem In f.lstLayouts.Items
                                       item.Selected = (item.Text = "Plan Q")
                                   Next
                                   Clicked(f, "cmdPreview")
                                   Return Clicked(f, "cmdAbbruch")
                               End Function
        Dim shown As String = Output(Sub() m_addin.PM_LayoutsPlotten())

        ' The console output must not report a preview, and a message box is expected instead.
        Assert.DoesNotContain("Plot preview", shown)
        Assert.Contains("MessageBoxForm", m_shown)
    End Sub

    <Fact>
    Public Sub AddLayouts_CopyTwice_NumberedCopiesInDrawingAndReturned()
        MakePlan("Plan A")
        m_user("frmWizAddLayouts") = Function(f As frmWizAddLayouts)
                                         f.optCopy.Checked = True
                                         f.cboLayout.Text = "Plan A"
                                         f.txtDesignation.Text = "Plan A"
                                         ' Two copies with the designation "Plan A" should give
                                         ' the numbered names checked below.
                                         f.txtCount.Text = "2"
                                         Return Clicked(f)
                                     End Function
        m_user("frmWizAddLayoutProtocol") = Function(f As Form) Clicked(f)
        ' PM_AddLayouts returns the names of the layouts it created.
        Dim names As List(Of String) = m_addin.PM_AddLayouts()

        ' The copies are numbered from 1, after the designation and a blank.
        Assert.Equal({"Plan A 1", "Plan A 2"}, names)
        For Each name As String In names
            Assert.Single(Objects(Layout(name), "AcDbViewport"))
            Assert.Contains(Objects(Layout(name), "AcDbBlockReference"), Function(b) b.Name = "PM_Stempel")
        Next
    End Sub

    <Fact>
    Public Sub LayoutDetails_TitleBlockValue_SavedToStampAndValueFile()
        MakePlan("Plan D")
        m_user("frmLayoutDetails") = Function(f As frmLayoutDetails)
                                         For Each row As DataGridViewRow In f.dgvAttrib.Rows
                                             If CStr(row.Cells(0).Value) = "BEARBEITER" Then row.Cells(2).Value = "Schulz"
                                         Next
                                         Return Clicked(f, "cmdOK")
                                     End Function
        m_addin.PM_LayoutDetails()

        Dim stamp As Object = Objects(Layout("Plan D"), "AcDbBlockReference").Single(Function(b) b.Name = "PM_Stempel")
        Assert.Contains(CType(stamp.GetAttributes(), Object()), Function(a) a.TagString = "BEARBEITER" AndAlso a.TextString = "Schulz")
        Assert.Contains("Schulz", File.ReadAllText(basMain.m_dataApp.AttributeValuesFile))
    End Sub

    <Fact>
    Public Sub LayoutDetails_Mehrfach_ChosenLayoutsViewportOfTheSameNameTakesTheArea()
        Dim lay As CLayout = MakePlan("Plan M")
        ' The copy is made before the area is set, so "Plan M2" keeps the old area until the
        ' multiple update.
        Assert.False(lay.CopyLayout("Plan M2"))
        Dim vpRef As String = lay.GetViewportRefByName("Plan")
        Answer("40,10", "160,90")
        ' The two answered points serve as the area pick in model space.
        Assert.False(lay.SetViewportArea(vpRef, "", ""))
        Dim asked As Boolean = False
        m_user("frmLayoutDetails") = Function(f As frmLayoutDetails)
                                         If asked Then Return False
                                         asked = True
                                         ' The ListView item is looked up by its key, the viewport
                                         ' reference.
                                         f.lstViewports.Items(vpRef).Selected = True
                                         Return Clicked(f, "cmdMultiple")
                                     End Function
        m_user("frmLayoutSelection") = Function(f As frmLayoutSelection)
                                           ' Only "Plan M2" is checked as the target.
                                           f.lvLayouts.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "Plan M2").Checked = True
                                           Return Clicked(f, "cmdOK")
                                       End Function
        ' Any message that follows is answered OK.
        m_user("MessageBoxForm") = Function(f As Form) Answered(f, DialogResult.OK)
        m_addin.PM_LayoutDetails()

        Dim center As Func(Of String, Double()) = Function(l) CType(CType(Objects(Layout(l), "AcDbViewport").Single(), Object).ViewCenter, Double())
        ' Equal centres show that the viewport named "Plan" in "Plan M2" took over the area from
        ' "Plan M".
        Assert.Equal(center("Plan M"), center("Plan M2"))
    End Sub

    <Fact>
    Public Sub DrawingCommands_ReachTheDrawing()
        Dim doc As AcadDocument = m_cad.ActiveDocument
        MakePlan("Plan C")
        ' PM_Layout and PM_LayoutObject hand the current layout to the host.
        Assert.Equal("Plan C", m_addin.PM_Layout.Bezeichnung)
        Assert.NotNull(m_addin.PM_LayoutObject())
        Assert.False(m_addin.StartLayoutAutoDetails())

        Dim space As Integer = doc.ActiveSpace
        m_addin.PM_SwitchSpace()
        Assert.Equal(space, CInt(doc.ActiveSpace))

        m_addin.PM_SetVariables(False)
        ' PM_SetVariables(False) is expected to leave LayoutCreateViewport on, and True to turn it
        ' off.
        Assert.True(m_cad.Preferences.Display.LayoutCreateViewport)
        m_addin.PM_SetVariables(True)
        Assert.False(m_cad.Preferences.Display.LayoutCreateViewport)

        ' Move a line by 10,5, then rotate it by 90 degrees about its new start.
        Dim line As AcadLine = doc.ModelSpace.AddLine(New Double() {0, 0, 0}, New Double() {10, 0, 0})
        Answer("10,5")
        ' With base point 0,0,0 and the answered target 10,5, the line moves by 10,5.
        m_addin.PM_MoveObjects(New List(Of String) From {line.Handle}, New Double() {0, 0, 0}, "Zielpunkt: ")
        Assert.Equal(New Double() {10, 5, 0}, CType(line.StartPoint, Double()))
        ' The answers are the line's handle, an empty line to end the selection, the base point
        ' 10,5 and the angle 90.
        Answer(line.Handle, "", "10,5", "90")
        m_addin.PM_Jig()
        ' The end (20,5) turns by 90 degrees about (10,5) to (10,15), so its y is 15.
        Assert.Equal(15.0, CType(line.EndPoint, Double())(1), 6)

        Dim export As String = Path.Combine(m_home, "Plan")
        m_addin.PM_Export(export, "dxf")
        Assert.StartsWith("PMCAD-DRAWING", File.ReadAllLines(export & ".dxf")(0))
        m_addin.PM_OpenAcadDoc(export & ".dxf")
        ' Opening the export makes it the active document.
        Assert.Equal("Plan.dxf", m_cad.ActiveDocument.Name)
    End Sub

    <Fact>
    Public Sub UpdateViewport_FitsItsModelPolyline_ModelTextsFollow()
        Dim lay As CLayout = MakePlan("Plan U")
        Dim vpRef As String = lay.GetViewportRefByName("Plan")
        ' The plan's area picked in model space (Layout-Details, Bereich) makes its model polyline.
        Answer("40,10", "160,90")
        ' SetViewportArea, fed with the answered corners, draws the plan's model polyline.
        Assert.False(lay.SetViewportArea(vpRef, "", ""))
        ' The newest polyline in model space is taken to be the one just drawn.
        Dim poly As Object = m_cad.ActiveDocument.ModelSpace.Cast(Of AcadEntity)().Last(Function(o) o.ObjectName = "AcDbPolyline")
        Dim polyRef As String = poly.Handle
        Dim pts As Double() = CType(poly.Coordinates, Double())
        ' Even indices are x and odd ones y, so the polyline moves by 1000 in x and 500 in y.
        poly.Coordinates = pts.Select(Function(v, i) If(i Mod 2 = 0, v + 1000, v + 500)).ToArray()
        Answer(polyRef)
        ' The pick is answered with polyRef, so the viewport must follow the moved polyline.
        m_addin.PM_UpdateViewport()

        Dim vp As Object = m_cad.ActiveDocument.HandleToObject(vpRef)
        Dim c As Double() = CType(vp.ViewCenter, Double())
        ' The expected centre is the average of the vertices; for a rectangle from (40,10) to
        ' (160,90) that is (100,50), which moves to (1100,550).
        Assert.Equal(pts.Where(Function(v, i) i Mod 2 = 0).Average() + 1000, c(0), 3)
        Assert.Equal(pts.Where(Function(v, i) i Mod 2 = 1).Average() + 500, c(1), 3)

        m_addin.PM_UpdateModelTexts()
        ' The model text must carry the viewport's name "Plan".
        Assert.Contains(m_cad.ActiveDocument.ModelSpace.Cast(Of AcadEntity)().OfType(Of AcadText)(), Function(t) t.TextString = "Plan")
    End Sub

    <Fact>
    Public Sub PlotterOffsets_FromTheDefinitions_UnknownPlotterHasNone()
        Dim exists As Boolean
        Assert.False(basMain.Def.AddPlotter("Rolle.pc3", exists))
        ' The offsets are set on the current plotter row, the one AddPlotter has just added.
        basMain.Def.Plotter.OffsetX = 5 : basMain.Def.Plotter.OffsetY = 3
        Assert.Equal(New Double() {5, 3}, basCommon.GetPlotterOffsetValues("Rolle.pc3"))
        ' A plotter missing from the definitions must give 0,0.
        Assert.Equal(New Double() {0, 0}, basCommon.GetPlotterOffsetValues("Unbekannt.pc3"))
    End Sub

    <Fact>
    Public Sub CopyNames_TakenNamesGetTheFirstFreeNumber()
        ' A name not in the list comes back unchanged.
        Assert.Equal("Plan", Utils.GetNextUniqueText("Plan", New List(Of String) From {"Layout1"}))
        ' "plan" blocks "Plan" regardless of case and "Plan_1" is taken, so the first free number
        ' is 2.
        Assert.Equal("Plan_2", Utils.GetNextUniqueText("Plan", New List(Of String) From {"plan", "Plan_1"}))
    End Sub
End Class
