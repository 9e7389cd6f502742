Imports System.Reflection
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Applications.PMplus.CAD
Imports Xunit

''' <summary>
''' Map sheets and coordinates. The add-in is started as the CAD program starts it, behind a granted
''' licence (ActiveLicense set as a licensed start sets it); dialogs are driven from a timer inside their modal
''' loop, picks in the drawing are typed on the CAD stand-in's command line (Console.In), and the results are
''' read back from the stand-in's drawing.
''' </summary>
Public Class MapJobsTests
    Implements IDisposable

    Private ReadOnly m_fresh As New FreshHome
    Private ReadOnly m_home As String = m_fresh.Dir
    Private ReadOnly m_oldIn As TextReader = Console.In
    Private ReadOnly m_oldDir As String = Environment.CurrentDirectory
    Private ReadOnly m_shown As New List(Of String)
    Private m_answer As Func(Of Form, Boolean)
    Private ReadOnly m_handled As New HashSet(Of Form)
    Private WithEvents m_timer As New Timer With {.Interval = 50}
    Private m_addin As IApplication
    Private m_doc As AcadDocument

    Public Sub New()
        ' The CAD program is started from elsewhere than the add-in's folder.
        Environment.CurrentDirectory = m_home
        ' The CAD link of 013 attaches once per process: the tests share the CAD program StartTests runs.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication = StartTests.m_cad
        Dim app As AcadApplication = Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication
        m_doc = CType(app.Documents, Object).Add()
        m_timer.Start()
        m_addin = New IApplication()
        ' What GetPMplusLicenses answers for a granted licence.
        basMain.ActiveLicense = 1
        m_shown.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        Console.SetIn(m_oldIn)
        Environment.CurrentDirectory = m_oldDir
        m_fresh.Dispose()
    End Sub

    ''' <summary>
    ''' Acts once on each dialog as it comes up (again after it was hidden), after the tick, so that a dialog the
    ''' action opens is handled by the next tick; m_answer acts on it (True when done), else it is cancelled.
    ''' </summary>
    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        Dim dlg As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not m_handled.Contains(f))
        If dlg Is Nothing Then Return
        ' Hidden again (closed), the dialog is answered anew when it comes back.
        If m_handled.Add(dlg) Then AddHandler dlg.VisibleChanged, Sub(o, ev) If Not dlg.Visible Then m_handled.Remove(dlg)
        m_shown.Add(If(dlg.GetType().Name = "MessageBoxForm", "msg:" & MessageText(dlg), dlg.Name))
        dlg.BeginInvoke(Sub()
                            ' Activated as a window manager would (Xvfb has none): the forms set themselves up in it.
                            GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dlg, {EventArgs.Empty})
                            If m_answer Is Nothing OrElse Not m_answer(dlg) Then dlg.DialogResult = DialogResult.Cancel : dlg.Close()
                        End Sub)
    End Sub

    ''' <summary>The text of a message box (Mono's MessageBoxForm keeps it in a field).</summary>
    Private Shared Function MessageText(dlg As Form) As String
        Dim f As FieldInfo = dlg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(f Is Nothing, dlg.Text, CStr(f.GetValue(dlg)))
    End Function

    ''' <summary>The lines the CAD stand-in's prompts read.</summary>
    Private Sub Typed(ParamArray lines As String())
        Console.SetIn(New StringReader(String.Join(vbLf, lines) & vbLf))
    End Sub

    Private Function Space(name As String) As IEnumerable(Of AcadEntity)
        Return CType(m_doc.Layouts.Item(name).Block, IEnumerable).Cast(Of AcadEntity)()
    End Function

    ''' <summary>A template layout as the layout wizard leaves it: a PM+ viewport 100 x 50 at 1:1 (100 x 50 in the model).</summary>
    Private Sub AddTemplateLayout(name As String)
        Dim lay As AcadLayout = m_doc.Layouts.Add(name)
        m_doc.ActiveLayout = lay
        Dim vp As New CViewport()
        vp.AddViewport(New List(Of CKoordinate) From {New CKoordinate(20, 20), New CKoordinate(120, 70)})
        vp.CustomScale = 1
        vp.ParentRef = lay.Handle
        vp.PViewportName = "Plan"
        Dim x As New CXData(vp)
    End Sub

    <Fact>
    Public Sub MapWizard_CornerArea_CreatesOverlappingMapLayouts()
        AddTemplateLayout("Vorlage")
        Dim page As String = String.Empty
        m_answer = Function(dlg)
                       Select Case dlg.Name
                           Case "frmWizTemplatePageKS"
                               Dim f As frmWizTemplatePageKS = dlg
                               f.lstViewports.Items(0).Selected = True
                           Case "frmWizAreaPageKS"
                               Dim f As frmWizAreaPageKS = dlg
                               If Val(f.txtEP2X.Text) <> 250 Then f.cmdSelect.PerformClick() : Return True
                           Case "frmWizCeateMapsPageKS"
                               Dim f As frmWizCeateMapsPageKS = dlg
                               f.txtLap.Text = "20"
                               f.txtLayoutName.Text = "Blatt"
                               f.txtPViewName.Text = "Ansicht"
                           Case "frmWizStartpageKS", "frmWizManageMapsPageKS"
                           Case "frmWizMapsEndPageKS"
                               CType(dlg, frmWizMapsEndPageKS).WizardControl.CancelButton.PerformClick()
                               Return True
                           Case Else
                               Return False
                       End Select
                       CType(dlg.Controls("WizardControl"), Object).NextButton.PerformClick()
                       Return True
                   End Function
        ' The two corners of the area, typed when the area page asks for them.
        Typed("0,0", "250,90")
        m_addin.PM_MapWizard()

        ' 250 x 90 with sheets of 100 x 50 overlapping by 20 (steps of 80 and 30): 3 columns and 3 rows, one layout each.
        Dim sheets As String() = m_doc.Layouts.Cast(Of AcadLayout)().Select(Function(l) l.Name).Where(Function(n) n.StartsWith("BLATT")).ToArray()
        Assert.Equal(9, sheets.Length)
    End Sub

    <Fact>
    Public Sub MapWizard_EmptyStartNumber_TheCreatePageStaysOpen()
        Assert.True(MapWizardStaysOnBlank("frmWizCeateMapsPageKS"))
        Assert.DoesNotContain(m_doc.Layouts.Cast(Of AcadLayout)(), Function(l) l.Name.StartsWith("BLATT"))
    End Sub

    <Fact>
    Public Sub MapWizard_EmptyCorner_TheAreaPageStaysOpen()
        Assert.True(MapWizardStaysOnBlank("frmWizAreaPageKS"))
        Assert.DoesNotContain("frmWizCeateMapsPageKS", m_shown)
    End Sub

    ''' <summary>Runs the map wizard with one field of the named page left blank (the area page's corner X, the
    ''' create page's start number) and tells whether Weiter left that page open.</summary>
    Private Function MapWizardStaysOnBlank(blankPage As String) As Boolean
        AddTemplateLayout("Vorlage")
        Dim stayed As Boolean = False
        m_answer = Function(dlg)
                       Select Case dlg.Name
                           Case "frmWizTemplatePageKS"
                               CType(dlg, frmWizTemplatePageKS).lstViewports.Items(0).Selected = True
                           Case "frmWizAreaPageKS"
                               Dim f As frmWizAreaPageKS = dlg
                               f.txtEP1X.Text = "0" : f.txtEP1Y.Text = "0" : f.txtEP2X.Text = If(dlg.Name = blankPage, "", "250") : f.txtEP2Y.Text = "90"
                           Case "frmWizCeateMapsPageKS"
                               Dim f As frmWizCeateMapsPageKS = dlg
                               f.txtLap.Text = "20"
                               f.txtNo.Text = ""
                           Case "frmWizStartpageKS"
                           Case Else
                               Return False
                       End Select
                       Dim wizard As Object = dlg.Controls("WizardControl")
                       If dlg.Name <> blankPage Then
                           wizard.NextButton.PerformClick()
                           Return True
                       End If
                       Try
                           wizard.NextButton.PerformClick()
                           ' Refused: the page is still open; the wizard is left with Abbrechen (its question cancelled).
                           stayed = dlg.Visible
                       Catch ex As FormatException
                       End Try
                       If dlg.Visible Then wizard.CancelButton.PerformClick()
                       Return True
                   End Function
        m_addin.PM_MapWizard()
        Return stayed
    End Function

    <Fact>
    Public Sub MapNumbers_TwoInsertsInOneRun()
        Dim adds As Integer = 0
        m_answer = Function(dlg)
                       If dlg.Name <> "frmKartenbezeichnung" OrElse adds = 2 Then Return False
                       adds += 1
                       CType(dlg, frmKartenbezeichnung).cmdAdd.PerformClick()
                       Return True
                   End Function
        ' The insertion point of each number, typed when the CAD program asks for it.
        Typed("10,10", "20,20")
        Assert.False(m_addin.PM_MapNumbers())

        Dim numbers As AcadAttribute() = Space("Model").OfType(Of AcadAttribute)().ToArray()
        Assert.Equal({20.0, 2.5}, {CType(numbers(1).InsertionPoint, Double())(0), numbers(1).Height})
        Assert.Equal(2, numbers.Length)
    End Sub

    <Fact>
    Public Sub CoordinatesModel_PickedCorners_BackInTheForm_SymbolsAndTextsDrawn()
        Dim corners As String = Nothing
        m_answer = Function(dlg)
                       If dlg.Name <> "frmKoordinatenModel" Then Return False
                       Dim f As frmKoordinatenModel = dlg
                       If corners IsNot Nothing Then
                           corners = String.Join(" ", f.txtEP1X.Text, f.txtEP1Y.Text, f.txtEP2X.Text, f.txtEP2Y.Text)
                           f.cboDistance.Text = "100"
                           f.cmdOK.PerformClick()
                       Else
                           corners = ""
                           f.cmdSelect.PerformClick()
                       End If
                       Return True
                   End Function
        ' A library folder not made yet: the symbol drawing is copied there from the add-in's folder.
        basMain.Config.Daten = Path.Combine(m_home, "Library")
        ' The two corners, typed when "Wählen" asks for them.
        Typed("0,0", "200,100")
        m_addin.PM_CoordinatesModel()

        Assert.Equal("0.0000 0.0000 200.0000 100.0000", corners)
        Assert.Equal(6, Space("Model").OfType(Of AcadBlockReference)().Count(Function(b) b.XScaleFactor > 0))

        ' Texts over the symbols chosen in a window: east value (RW) right above, north value (HW) left below.
        m_answer = Function(dlg)
                       If dlg.Name <> "frmKoordinatenModel" OrElse corners Is Nothing Then Return False
                       Dim f As frmKoordinatenModel = dlg
                       f.optText.Checked = True
                       f.chkRWRO.Checked = True
                       f.chkHWLU.Checked = True
                       f.cmdOK.PerformClick()
                       corners = Nothing
                       Return True
                   End Function
        Typed("-10,-10 150,150")
        m_addin.PM_CoordinatesModel()

        ' Four symbols in the window, each with its east (turned) and north value, of a height one can see.
        Dim labels As String() = Space("Model").OfType(Of AcadText)().Where(Function(t) t.Height > 0).Select(Function(t) String.Join(",", CType(t.InsertionPoint, Double())) & If(t.Rotation = 0, " HW ", " RW ") & t.TextString).ToArray()
        Assert.Equal(8, labels.Length)
        Assert.Equal({"100,0,0 RW 100", "100,0,0 HW 0"}, labels.Where(Function(l) l.StartsWith("100,0,0 ")).OrderBy(Function(l) l.Contains("HW")))
    End Sub

    <Fact>
    Public Sub MapWizard_PolygonArea_SheetsRenamedAndDeletedOnTheManagePage()
        AddTemplateLayout("Vorlage")
        ' An L-shaped area 260 x 110: of the 3 x 3 sheets (100 x 50, overlap 20) over its bounds the top right one lies outside it.
        Dim area As AcadLWPolyline = m_doc.ModelSpace.AddLightWeightPolyline(New Double() {0, 0, 260, 0, 260, 55, 120, 55, 120, 110, 0, 110})
        area.Closed = True
        m_answer = Function(dlg)
                       Select Case dlg.Name
                           Case "frmWizTemplatePageKS"
                               CType(dlg, frmWizTemplatePageKS).lstViewports.Items(0).Selected = True
                           Case "frmWizAreaPageKS"
                               Dim f As frmWizAreaPageKS = dlg
                               If Not f.chkPoly.Checked Then f.cmdPolyline.PerformClick() : Return True
                           Case "frmWizCeateMapsPageKS"
                               Dim f As frmWizCeateMapsPageKS = dlg
                               f.txtLap.Text = "20"
                               f.txtLayoutName.Text = "Blatt"
                           Case "frmWizManageMapsPageKS"
                               Dim grid As DataGridView = CType(dlg, frmWizManageMapsPageKS).dgvMaps
                               ' The second sheet renamed in its cell, the first one deleted with the Delete key (and Yes).
                               grid.CurrentCell = grid.Rows(1).Cells("maplayout")
                               grid.BeginEdit(True)
                               grid.EditingControl.Text = "Nord"
                               grid.EndEdit()
                               grid.CurrentCell = grid.Rows(0).Cells("maplayout")
                               grid.Rows(0).Selected = True
                               GetType(DataGridView).GetMethod("ProcessDataGridViewKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New KeyEventArgs(Keys.Delete)})
                           Case "MessageBoxForm"
                               dlg.Controls.OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.Yes).PerformClick()
                               Return True
                           Case "frmWizStartpageKS"
                           Case "frmWizMapsEndPageKS"
                               CType(dlg, frmWizMapsEndPageKS).WizardControl.CancelButton.PerformClick()
                               Return True
                           Case Else
                               Return False
                       End Select
                       CType(dlg.Controls("WizardControl"), Object).NextButton.PerformClick()
                       Return True
                   End Function
        ' The area polyline, picked by its handle.
        Typed(area.Handle)
        m_addin.PM_MapWizard()

        Dim sheets As String() = m_doc.Layouts.Cast(Of AcadLayout)().Select(Function(l) l.Name).Where(Function(n) n.StartsWith("BLATT") OrElse n = "Nord").ToArray()
        Assert.Equal({"Nord", "BLATT3", "BLATT4", "BLATT5", "BLATT6", "BLATT7", "BLATT8"}, sheets)
    End Sub

    <Fact>
    Public Sub CoordinatesLayout_ShowsNotAvailable()
        m_addin.PM_CoordinatesLayout()
        Assert.Equal({"msg:Not available!"}, m_shown.ToArray())
    End Sub

    <Fact>
    Public Sub SheetDivision_FixedOverlap_NumberedByRowsOrByColumns()
        AddTemplateLayout("Raster")
        Dim lay As New CLayout("Raster", False)
        Assert.NotEmpty(lay.ActiveViewport)
        Dim area As New List(Of Double) From {0, 0, 0, 250, 90, 0}

        ' Sheets 100 x 50 from the top left corner, 20 overlap: steps of 80 across and 30 down.
        Assert.False(lay.GenerateTempMapsByDoubleValues(area, Nothing, 1, 20, True))
        Assert.Equal(9, lay.MapPolygons.Count)
        Dim second As CKoordinate = lay.MapPolygons(2).PointList(0)
        Assert.Equal({80.0, 40.0}, {second.X, second.Y})

        Assert.False(lay.GenerateTempMapsByDoubleValues(area, Nothing, 1, 20, False))
        second = lay.MapPolygons(2).PointList(0)
        Assert.Equal({0.0, 10.0}, {second.X, second.Y})
    End Sub

    <Fact>
    Public Sub DrawnSheets_DesignationsPassOverExistingViewportNames()
        AddTemplateLayout("Raster")
        Dim lay As New CLayout("Raster", False)
        Assert.NotEmpty(lay.ActiveViewport)
        Dim area As New List(Of Double) From {0, 0, 0, 250, 90, 0}
        Assert.False(lay.GenerateTempMapsByDoubleValues(area, Nothing, 1, 20, True))
        ' A viewport named as the first sheet view would be, in another layout.
        AddTemplateLayout("Alt")
        Dim old As New CLayout("Alt", False)
        Assert.False(old.UpdateByName(old.ActiveViewport, "Ansicht1"))

        Assert.False(lay.DrawTempMaps(area, Nothing, "Blatt", "Ansicht", 1, False))
        Assert.Equal({"ANSICHT2", "ANSICHT3"}, lay.MapPolygons.Values.Take(2).Select(Function(p) p.Bezeichnung).ToArray())
    End Sub
End Class
