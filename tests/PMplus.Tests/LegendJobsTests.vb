Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data
Imports Xunit

''' <summary>
''' The legend jobs: each command is called on IApplication as the CAD program calls it, after a licensed
''' start (ActiveLicense set as GetPMplusLicenses grants it). Dialogs are driven from a timer inside their modal loop;
''' results are read back from the CAD stand-in's drawing and from PMplusLegendSettings.xml.
''' </summary>
Public Class LegendJobsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own home folder. It lives as long as this instance and is disposed in
    ''' Dispose.
    ''' </summary>
    Private ReadOnly m_fresh As New FreshHome
    ''' <summary>
    ''' Field initializers run in declaration order, so m_fresh must stay declared above this line
    ''' or Dir would be read from Nothing.
    ''' </summary>
    Private ReadOnly m_home As String = m_fresh.Dir
    ' The CAD program of the test run (StartTests' one), as the add-in's CAD link (013) attaches once per process.
    Private ReadOnly m_cad As AcadApplication = StartTests.m_cad
    ''' <summary>
    ''' Holds "Name: Text" of every modal form the timer picks up. Assertions check it, and failure
    ''' messages print it to show which dialogs appeared.
    ''' </summary>
    Private ReadOnly m_shown As New List(Of String)
    ' Document ids of this test: the legend settings file outlives a test, so ids must not meet another test's contexts.
    Private ReadOnly m_doc1 As String = Guid.NewGuid().ToString(), m_doc2 As String = Guid.NewGuid().ToString()
    ''' <summary>
    ''' A FIFO of answers. Each predicate returns True when it has taken the dialog it was offered.
    ''' Answers must therefore be queued in the order the dialogs will appear.
    ''' </summary>
    Private ReadOnly m_answers As New Queue(Of Func(Of Form, Boolean))
    ''' <summary>
    ''' Guards against handling one dialog on several ticks. An entry is removed once its answer or
    ''' cancel has run, so the same form instance shown again counts as new.
    ''' </summary>
    Private ReadOnly m_seen As New HashSet(Of Form)
    ''' <summary>
    ''' A Windows Forms timer ticks through the message loop. That is why it keeps firing inside a
    ''' dialog's own ShowDialog loop, every 50 ms.
    ''' </summary>
    Private WithEvents m_timer As New Timer With {.Interval = 50}
    Private m_addin As IApplication

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor runs once per test. It points
    ''' the add-in's CAD accessor at the shared program and starts the dialog timer before any
    ''' command can open a modal form. It then sets ActiveLicense to 1, so every command runs as
    ''' after a licensed start.
    ''' </summary>
    Public Sub New()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication = m_cad
        m_timer.Start()
        m_addin = New IApplication()
        basMain.ActiveLicense = 1
        m_shown.Clear()
    End Sub

    ''' <summary>
    ''' Stops the timer first, so no tick touches a dialog after the test's folder is gone.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        m_fresh.Dispose()
    End Sub

    ''' <summary>The next open dialog goes to the first queued answer (True when it took it); others are cancelled.</summary>
    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        ' With nested modal dialogs, the last open, visible, modal form is the innermost one. Only
        ' that one is answered, not its owner.
        Dim dlg As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        ' HashSet.Add returns False for a form already seen, so a dialog still waiting for its
        ' queued action is not offered twice.
        If dlg Is Nothing OrElse Not m_seen.Add(dlg) Then Return
        m_shown.Add(dlg.Name & ": " & dlg.Text)
        ' Peek, then dequeue only on acceptance. An answer queued for another type stays at the
        ' head, and this dialog is cancelled instead. Queueing a frmSaveQuestion answer before a
        ' frmLegendenItems one, for example, cancels the editor.
        If m_answers.Count > 0 AndAlso m_answers.Peek()(dlg) Then
            m_answers.Dequeue()
        Else
            ' The close is posted to the dialog's queue instead of being done inside the tick.
            ' Setting Cancel before Close makes ShowDialog return Cancel to the command.
            dlg.BeginInvoke(Sub()
                                dlg.DialogResult = DialogResult.Cancel
                                dlg.Close()
                                m_seen.Remove(dlg)
                            End Sub)
        End If
    End Sub

    ''' <summary>Queues an answer for the next dialog of type T: act runs from its message loop.</summary>
    Private Sub Answer(Of T As Form)(act As Action(Of T))
        ' The predicate refuses any other form type, which leaves the timer to cancel that dialog.
        m_answers.Enqueue(Function(dlg)
                              If Not TypeOf dlg Is T Then Return False
                              ' The action runs later, posted to the dialog, so it runs from the
                              ' modal loop as a user's clicks would. The tick has already returned
                              ' True by then.
                              dlg.BeginInvoke(Sub()
                                                  act(CType(dlg, T))
                                                  ' Forgetting the form after the action lets a
                                                  ' reopened instance, such as the editor shown again
                                                  ' after a selection, take the next answer.
                                                  m_seen.Remove(dlg)
                                              End Sub)
                              Return True
                          End Function)
    End Sub

    ''' <summary>
    ''' Input read from Console.In during run gets these lines, such as the points picked in the
    ''' table and position tests. The Finally restores the previous reader even when run throws.
    ''' </summary>
    Private Shared Function Typed(lines As String, run As Func(Of Object)) As Object
        Dim oldIn As TextReader = Console.In
        Console.SetIn(New StringReader(lines))
        Try
            Return run()
        Finally
            Console.SetIn(oldIn)
        End Try
    End Function

    ''' <summary>A new drawing: a road (layer Strasse) and a forest edge (layer Wald), both polylines in model space.</summary>
    Private Function NewDrawing() As AcadDocument
        ' Documents is called late-bound through Object.
        Dim docs As Object = m_cad.Documents
        Dim doc As AcadDocument = docs.Add()
        doc.Layers.Add("Strasse")
        doc.Layers.Add("Wald")
        ' Each lightweight polyline takes flat x,y pairs. The road runs from (0,0) to (100,0) and
        ' the forest edge from (0,50) to (100,60). Together they span x 0..100 and y 0..60.
        doc.ModelSpace.AddLightWeightPolyline(New Double() {0, 0, 100, 0}).Layer = "Strasse"
        doc.ModelSpace.AddLightWeightPolyline(New Double() {0, 50, 100, 60}).Layer = "Wald"
        Return doc
    End Function

    ''' <summary>
    ''' Scans the drawing's custom properties for PMplusDocId, which the add-in writes. It returns
    ''' an empty string when the drawing has none.
    ''' </summary>
    Private Function DocId(doc As AcadDocument) As String
        Dim key As String = String.Empty, value As String = String.Empty
        For i As Integer = 0 To doc.SummaryInfo.NumCustomInfo - 1
            ' GetCustomByIndex fills key and value through its ByRef arguments.
            doc.SummaryInfo.GetCustomByIndex(i, key, value)
            If key = "PMplusDocId" Then Return value
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' Reads a new PropertyData from the settings file on every call, so assertions see what
    ''' reached disk, not the add-in's memory.
    ''' </summary>
    Private Shared Function Settings() As PropertyData
        Dim prp As New PropertyData
        prp.ReadDefXml(basMain.Config.LegendSettingsFile)
        Return prp
    End Function

    ' ---- jobs ----

    <Fact>
    Public Sub LegendItems_StepWise_MakesItemsOfTheSelectedEntities_AndKeepsTheContextForTheDrawing()
        ' The drawing starts with no document id, so the add-in has to create the context for it.
        Dim doc As AcadDocument = NewDrawing()
        ' An installation's library holds the legend template folder the options list.
        Directory.CreateDirectory(Path.Combine(basMain.Config.Daten, "Vorlage"))
        ' First use in this drawing: the legend options are confirmed, then the user asks for the automatic selection.
        Answer(Of frmLegendenOptionen)(Sub(f) f.cmdOK.PerformClick())
        Answer(Of frmLegendenItems)(Sub(f) f.cmdAnalyzeSelect.PerformClick())
        Answer(Of frmSaveQuestion)(Sub(f) f.cmdSave.PerformClick())
        ' The three queued answers are consumed in order: options, then editor, then save
        ' question. The editor's selection click makes the command return AutoSelection.
        Assert.Equal(CfrmLegenden.LegItemsAction.AutoSelection, m_addin.PM_LegendItems())
        Assert.EndsWith("LegendPreviews", m_addin.PM_LegendPreviewPath())
        ' No item has a figure before the selection has run.
        Assert.Empty(m_addin.PM_LegendItemsFigures())
        m_addin.PM_ClearLegendFigureRefs()
        ' The CAD program runs the selection, then shows the editor again (activated as it shows), which lists the
        ' drawing's two polylines on the lines page; OK closes it.
        Assert.NotNull(m_addin.PM_LegendItemsAction())
        ' These captures are written inside the dialog action and read only after the command has
        ' returned.
        Dim listed As Integer = -1, zoomed As Double() = Nothing, figures As List(Of String) = Nothing
        Answer(Of frmLegendenItems)(Sub(f)
                                        ' OnActivated is protected, so it is reached by reflection
                                        ' to run the editor's activation handling directly.
                                        f.GetType().GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                                        figures = m_addin.PM_LegendItemsFigures()
                                        ' Switches the grid to the lines page, where both
                                        ' polylines must be listed.
                                        f.optGrdLin.PerformClick()
                                        listed = f.dgvItems.Rows.Count
                                        ' With a zoom option, the selected rows' entities are zoomed to.
                                        f.cboZoom.SelectedIndex = 1
                                        For Each r As DataGridViewRow In f.dgvItems.Rows : r.Selected = True : Next
                                        ' Read right after the rows are selected. The expected
                                        ' centre {50,30,0} is the middle of both polylines'
                                        ' extents: (0+100)/2 = 50 and (0+60)/2 = 30.
                                        zoomed = CType(m_cad.ActiveDocument.GetVariable("VIEWCTR"), Double())
                                        f.cmdOK.PerformClick()
                                    End Sub)
        ' After OK the pending action is reset, so the next call returns None and a Nothing
        ' action.
        Assert.Equal(CfrmLegenden.LegItemsAction.None, m_addin.PM_LegendItems())
        Assert.Null(m_addin.PM_LegendItemsAction())

        Dim prp As PropertyData = Settings()
        ' Assert.Single fails unless exactly one context carries this drawing's id, and it returns
        ' that row.
        Dim ctx As PMplusPropertiesDs.PropertyContextsRow = Assert.Single(prp.GetPropertyContextRowsByDocId(DocId(doc)))
        Assert.Equal(doc.FullName, ctx.Document)
        ' Model space holds only the two polylines here, in creation order.
        Dim lines As String() = doc.ModelSpace.Cast(Of AcadEntity)().Select(Function(e) e.Handle).ToArray()
        ' Handles are hex strings, so they are sorted by value, not as text. For example "10" (16)
        ' comes after "F" (15), although ordinal order would put it first.
        Assert.Equal(lines, ctx.GetPropertyItemsRows().Select(Function(r) r.Reference).OrderBy(Function(h) Convert.ToInt32(h, 16)).ToArray())
        Assert.Equal(2, listed)
        Assert.Equal(New Double() {50, 30, 0}, zoomed)
        ' The editor opened and reopened without an error box, and drew each item's figure: a line of the figure's width.
        Assert.All(m_shown, Sub(s) Assert.StartsWith("frm", s))
        ' Figure references must match the items row by row, in the order the editor reported
        ' them.
        Assert.Equal(figures, ctx.GetPropertyItemsRows().Select(Function(r) r.FigureReference))
        ' The first figure's block holds a polyline from -17.5 to 17.5 on the x axis. It is 35
        ' units long and centred on the block origin.
        Assert.Equal(New Double() {-17.5, 0, 17.5, 0}, CType(CType(doc.HandleToObject(figures(0)), AcadBlock).Item(0), AcadLWPolyline).Coordinates)
    End Sub

    <Fact>
    Public Sub LegendItems_WithPropertyData_TakesTheDrawingsOwnContext_AndMakesItemsOfTheSelection()
        Dim doc As AcadDocument = NewDrawing()
        ' The drawing's own context is the one whose document id is m_doc1.
        doc.SummaryInfo.AddCustomInfo("PMplusDocId", m_doc1)
        ' The drawing names a context of another drawing as its last one; the editor takes the drawing's own.
        Dim prp As PropertyData = Settings()
        Dim other As Integer = -1, own As Integer = -1
        ' AddPropertyContext hands the new context id back through its last ByRef argument.
        prp.AddPropertyContext("Fremd", m_doc2, "/x/b.dwg", other)
        prp.AddPropertyContext("Eigen", m_doc1, "/x/a.dwg", own)
        prp.WriteDefXml(basMain.Config.LegendSettingsFile)
        ' The last-context entry deliberately names the other drawing's context.
        doc.SummaryInfo.AddCustomInfo("PMplusContextId", other.ToString)
        Dim shownContext As Object = Nothing
        Answer(Of frmLegendenOptionen)(Sub(f) f.cmdOK.PerformClick())
        Answer(Of frmLegendenItems)(Sub(f)
                                        ' Read before the selection click, so it shows the context
                                        ' the editor chose on opening.
                                        shownContext = f.cboContext.SelectedValue
                                        f.cmdAnalyzeSelect.PerformClick()
                                    End Sub)
        ' The one call runs the selection and shows the editor again (activated as it shows), which makes the drawing's
        ' polylines items.
        Answer(Of frmLegendenItems)(Sub(f)
                                        f.GetType().GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                                        f.cmdOK.PerformClick()
                                    End Sub)

        Dim data As PropertyData = Nothing
        ' This overload returns the command's data through its ByRef argument. It arrives here as
        ' Nothing and is filled on return.
        m_addin.PM_LegendItems(data)

        ' The editor chose the drawing's own context, not the one named as its last.
        Assert.Equal(own, CInt(shownContext))
        Assert.Equal(2, data.GetPropertyContextRowById(own).GetPropertyItemsRows().Length)
        ' The other drawing's context survives untouched.
        Assert.NotNull(data.GetPropertyContextRowById(other))
    End Sub

    <Fact>
    Public Sub LegendItems_ManualFilter_TypesLeftOutInTheObjectTypeDialogAreNotSelected()
        Dim doc As AcadDocument = NewDrawing()
        ' A circle added after the polylines, so the filter has a second type to tell apart.
        Dim circle As AcadEntity = doc.ModelSpace.AddCircle(New Double() {10, 10, 0}, 5)
        doc.SummaryInfo.AddCustomInfo("PMplusDocId", m_doc1)
        ' The drawing's context has a manual filter (as an imported one), and its object type dialog left out the lines.
        Dim prp As PropertyData = Settings()
        Dim own As Integer = -1
        prp.AddPropertyContext("Eigen", m_doc1, "/x/a.dwg", own)
        ' The flag is stored as the string form of True.
        prp.GetPropertyContextRowById(own).ManuFilter = True.ToString
        ' With the manual filter on, this saved "Polyline" entry keeps the polylines out of the
        ' selection. The assertion below expects the circle alone.
        prp.SavePropertySources(own, PropertyData.PropertySourceType.ObjectType, New List(Of String) From {"Polyline"})
        prp.WriteDefXml(basMain.Config.LegendSettingsFile)
        Answer(Of frmLegendenOptionen)(Sub(f) f.cmdOK.PerformClick())
        Answer(Of frmLegendenItems)(Sub(f) f.cmdAnalyzeSelect.PerformClick())
        Answer(Of frmLegendenItems)(Sub(f)
                                        f.GetType().GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                                        f.cmdOK.PerformClick()
                                    End Sub)

        Dim data As PropertyData = Nothing
        m_addin.PM_LegendItems(data)

        ' Only the circle's handle becomes an item.
        Assert.Equal({circle.Handle}, data.GetPropertyContextRowById(own).GetPropertyItemsRows().Select(Function(r) r.Reference))
    End Sub

    <Fact>
    Public Sub LegendItems_ReadByTheTypesOfTheObjectTypeDialog_MakesItemsOfTheDrawing()
        Dim doc As AcadDocument = NewDrawing()
        ' read starts True, so a False result proves the call ran. An exception is kept and
        ' asserted after the command instead of escaping from the posted action.
        Dim read As Boolean = True, failure As Exception = Nothing
        Answer(Of frmLegendenOptionen)(Sub(f) f.cmdOK.PerformClick())
        ' The object type dialog fills its list (it is closed unchanged), then the drawing is read by the checked types.
        Answer(Of frmLegendenItems)(Sub(f)
                                        ' The object type dialog finds no answer of its type at
                                        ' the head of the queue, so the timer cancels it.
                                        f.cmdOTypes.PerformClick()
                                        Try
                                            ' Reading closes the editor first. That raises the
                                            ' save question, which takes the next queued answer.
                                            read = f.m_cfrmLegenden.ReadCadByObjectTypes()
                                        Catch ex As Exception
                                            failure = ex
                                        End Try
                                    End Sub)
        ' Reading closes the editor first: its open context is saved.
        Answer(Of frmSaveQuestion)(Sub(f) f.cmdSave.PerformClick())

        Dim data As PropertyData = Nothing
        m_addin.PM_LegendItems(data)

        Assert.Null(failure)
        ' The call ran to its end without throwing and returned False.
        Assert.False(read)
        Dim lines As String() = doc.ModelSpace.Cast(Of AcadEntity)().Select(Function(e) e.Handle).ToArray()
        Dim ctx As PMplusPropertiesDs.PropertyContextsRow = Assert.Single(data.GetPropertyContextRowsByDocId(DocId(doc)))
        Assert.Equal(lines, ctx.GetPropertyItemsRows().Select(Function(r) r.Reference).OrderBy(Function(h) Convert.ToInt32(h, 16)))
    End Sub

    <Fact>
    Public Sub LegendTable_PickedCorner_InsertsTheTableWithAnAddedColumn()
        Dim doc As AcadDocument = NewDrawing()
        Dim columns As Integer = 0
        Dim titleAlignment As String = Nothing
        ' A required alignment box left empty would refuse the click (its validation) on a desktop.
        Answer(Of frmLegendenTable)(Sub(f)
                                        ' Captured before the location click to show the alignment
                                        ' box was filled on opening.
                                        titleAlignment = f.cboTitleAlig.Text
                                        ' Picking a location hides the dialog while the point is
                                        ' asked for. The dialog then returns and takes the second
                                        ' answer.
                                        f.cmdLocation.PerformClick()
                                    End Sub)
        Answer(Of frmLegendenTable)(Sub(f)
                                        ' On the second showing, the rows tab's second page is
                                        ' chosen and a data column is added after the first listed
                                        ' column.
                                        f.tabRows.SelectedIndex = 1
                                        f.lsbColumns.SelectedIndex = 0
                                        f.cmdAddDataCol.PerformClick()
                                        columns = f.lsbColumns.Items.Count
                                        f.cmdOK.PerformClick()
                                    End Sub)

        ' The first typed point becomes the table's insertion point, checked below as 200 and 100.
        ' The second line answers the next prompt.
        Typed("200,100" & vbLf & "260,60" & vbLf, Function() m_addin.PM_LegendTable())

        ' The inserted table is the newest entity in model space.
        Dim table As Object = doc.ModelSpace.Cast(Of AcadEntity)().Last()
        Assert.Equal("AcDbTable", table.ObjectName)
        Assert.NotEmpty(titleAlignment)
        ' Uses Assert.True with a message so a failure shows the count and every dialog that
        ' appeared.
        Assert.True(columns = 5, columns & ": " & String.Join("; ", m_shown))
        Assert.Equal(columns, CInt(table.Columns))
        Assert.Equal(200.0, CType(table.InsertionPoint, Double())(0))
        Assert.Equal(100.0, CType(table.InsertionPoint, Double())(1))
    End Sub

    <Fact>
    Public Sub LegendTable_TitleTypedWithTwoColumnsSelected_GoesToTheTitleRow()
        NewDrawing()
        Answer(Of frmLegendenTable)(Sub(f)
                                        ' Two columns are selected before the title is typed.
                                        f.lsbColumns.SelectedIndices.Add(0)
                                        f.lsbColumns.SelectedIndices.Add(1)
                                        f.txtTitle.Text = "Zeichenerklärung"
                                        ' Validation is called directly with the title box, taking
                                        ' the typed text as leaving the box would.
                                        f.m_cfrmLegendenTable.TableItemsValidating(f.txtTitle, True, True)
                                        f.cmdOK.PerformClick()
                                    End Sub)

        m_addin.PM_LegendTable()

        ' Title rows are the table items whose ItemColNo is -1.
        Dim titles As List(Of String) = Settings().PropertyDs.Tables("PropertyTableItems").Rows.Cast(Of System.Data.DataRow)().Where(Function(r) CInt(r("ItemColNo")) = -1).Select(Function(r) CStr(r("Text"))).ToList()
        Assert.Contains("Zeichenerklärung", titles)
    End Sub

    <Fact>
    Public Sub LegendPosition_Figure_InsertsTheTemplateBlockInTheLayout()
        ' The figure templates as an installation lays them beside the add-in (008's src/Support/Figures).
        Dim repo As String = Path.GetDirectoryName(GetType(IApplication).Assembly.Location)
        ' Climbs from the assembly's folder until the solution file is found.
        Do Until File.Exists(Path.Combine(repo, "PMplus.sln")) : repo = Path.GetDirectoryName(repo) : Loop
        ' The templates go into Support\Figures beside the assembly, where the command looks for
        ' them.
        Dim figures As String = Path.Combine(Path.GetDirectoryName(GetType(IApplication).Assembly.Location), "Support", "Figures")
        Directory.CreateDirectory(figures)
        For Each f As String In Directory.GetFiles(Path.Combine(repo, "008_BelnotorApplicationsPMplus", "src", "Support", "Figures"))
            ' Overwrite is on, so a rerun does not fail on files already copied.
            File.Copy(f, Path.Combine(figures, Path.GetFileName(f)), True)
        Next
        Dim doc As AcadDocument = NewDrawing()
        ' Making Layout1 active sends the insertion to paper space.
        doc.ActiveLayout = doc.Layouts.Item("Layout1")
        Answer(Of frmLegendenPosition)(Sub(f)
                                           f.cboDisplayType.SelectedValue = CInt(EntityProperties.DisplayType.Figure)
                                           f.cmdInsert.PerformClick()
                                       End Sub)

        ' The typed point gives the insertion point {150,40,0}.
        Typed("150,40" & vbLf, Function() m_addin.PM_LegendPosition())

        ' A failure message lists the dialogs shown, to show where the command stopped.
        Assert.True(doc.PaperSpace.Count > 0, String.Join("; ", m_shown))
        Dim fig As Object = doc.PaperSpace.Cast(Of AcadEntity)().Last()
        Assert.Equal("AcDbBlockReference", fig.ObjectName)
        Assert.Equal("PM_Figure_MC", fig.Name)
        Assert.Equal(New Double() {150, 40, 0}, CType(fig.InsertionPoint, Double()))
    End Sub

    <Fact>
    Public Sub LegendOptionen_AddedSection_IsSavedAndBecomesTheDrawingsSection()
        Dim doc As AcadDocument = NewDrawing()
        Answer(Of frmLegendenOptionen)(Sub(f)
                                           ' Adds a section, renames it and commits the rename
                                           ' before OK saves the options.
                                           f.cmdAddLayout.PerformClick()
                                           f.txtLegSection.Text = "Blatt A"
                                           ' True commits the edited designation into the section
                                           ' row.
                                           f.m_cfrmLegOpt.FinishDesignationEditor(True)
                                           f.cmdOK.PerformClick()
                                       End Sub)

        m_addin.PM_LegendOptionen()

        Dim section As PMplusPropertiesDs.PropertySectionsRow = Settings().GetPropertySectionRowByDesignation("Blatt A")
        Assert.NotNull(section)
        Dim stored As String = String.Empty
        ' CustomConfigId fills stored through its ByRef argument with the drawing's section id.
        basMain.AcadObj.CustomConfigId("PMplusMapSectionId", stored)
        Assert.Equal(section.SectionId.ToString, stored)
    End Sub

    <Fact>
    Public Sub LegendOptionen_SpecificationOfBlocks_IsStoredForTheEditorsBlockItems()
        NewDrawing()
        Answer(Of frmLegendenOptionen)(Sub(f)
                                           ' Find searches all children for the node key, and the
                                           ' first match is selected.
                                           f.trvLegOptions.SelectedNode = f.trvLegOptions.Nodes.Find("K_4_1", True)(0)
                                           ' The property is chosen on the templates list, and
                                           ' cmdSpecProp stores it as the block specification.
                                           f.ctlLegTemplates.lvProperties.Items("PRP9").Selected = True
                                           f.ctlLegTemplates.cmdSpecProp.PerformClick()
                                           f.cmdOK.PerformClick()
                                       End Sub)

        m_addin.PM_LegendOptionen()

        Dim optionId As String = String.Empty
        basMain.AcadObj.CustomConfigId("PMplusMapOptionId", optionId)
        ' The stored caption definition for block references joins layer and linetype with a bar.
        Assert.Equal("[Layer]|[Linetype]", Settings().GetPropertySpecificationData(CInt(optionId), EntityProperties.CadObjectType.BlockRef).CaptionDef)
    End Sub

    <Fact>
    Public Sub LegendOptionen_SectionRenamedToBlanks_IsRefused()
        NewDrawing()
        Dim refused As Boolean = False
        Answer(Of frmLegendenOptionen)(Sub(f)
                                           f.cmdAddLayout.PerformClick()
                                           f.txtLegSection.Text = "   "
                                           ' FinishDesignationEditor returns True here, and a
                                           ' designation of blanks is refused.
                                           refused = f.m_cfrmLegOpt.FinishDesignationEditor(True)
                                           ' A valid name is then given, so the added section is
                                           ' saved under it, never under the blanks.
                                           f.txtLegSection.Text = "Blatt B"
                                           f.m_cfrmLegOpt.FinishDesignationEditor(True)
                                           f.cmdOK.PerformClick()
                                       End Sub)

        m_addin.PM_LegendOptionen()

        Assert.True(refused)
        Assert.Null(Settings().GetPropertySectionRowByDesignation("   "))
    End Sub

    <Fact>
    Public Sub LegendOptionen_SettingsFileNotWritable_ChangesStayPending()
        NewDrawing()
        Dim pending As Boolean = False
        Answer(Of frmLegendenOptionen)(Sub(f)
                                           f.cmdAddLayout.PerformClick()
                                           f.txtLegSection.Text = "Blatt B"
                                           f.m_cfrmLegOpt.FinishDesignationEditor(True)
                                           ' The settings file cannot be written: a folder stands in its place.
                                           Dim settingsFile As String = basMain.Config.LegendSettingsFile
                                           ' Replacing the file with a folder of the same path
                                           ' makes the save fail.
                                           File.Delete(settingsFile)
                                           Directory.CreateDirectory(settingsFile)
                                           f.cmdSave.PerformClick()
                                           ' The folder is removed again before OK, so the closing
                                           ' save and later reads see a file path.
                                           Directory.Delete(settingsFile)
                                           ' After the failed save the changes still count as
                                           ' unsaved.
                                           pending = f.m_cfrmLegOpt.IsOptionDataChanged()
                                           f.cmdOK.PerformClick()
                                       End Sub)

        m_addin.PM_LegendOptionen()

        Assert.True(pending)
    End Sub

    <Fact>
    Public Sub LegendOptionen_AreaSymbol_IsStoredForThePolluterIcons()
        NewDrawing()
        Dim chosen As Boolean
        Answer(Of frmLegendenOptionen)(Sub(f)
                                           ' Selecting this node shows the area symbol box.
                                           f.trvLegOptions.SelectedNode = f.trvLegOptions.Nodes.Find("K_3_1_3", True)(0)
                                           ' The current value is flipped, so the test checks a
                                           ' real change whichever value it starts with.
                                           chosen = Not f.chkAreaSymbol.Checked
                                           f.chkAreaSymbol.Checked = chosen
                                           ' The box is left: its Validated event stores the value.
                                           GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.chkAreaSymbol, {EventArgs.Empty})
                                           f.cmdOK.PerformClick()
                                       End Sub)

        m_addin.PM_LegendOptionen()

        Dim optionId As String = String.Empty
        basMain.AcadObj.CustomConfigId("PMplusMapOptionId", optionId)
        ' The option item is looked up by its key within the drawing's current option.
        Dim item As PMplusPropertiesDs.PropertyOptionItemsRow = Settings().GetPropertyOptionItemsRows(CInt(optionId))("IconTextThematicPolluter")
        Assert.Equal(chosen, item.AreaSymbol)
    End Sub

    <Fact>
    Public Sub LegendContextCleanup_RemovesContextsOfMissingDrawings()
        Dim kept As String = Path.Combine(m_home, "plan.dwg")
        ' An empty file is enough for plan.dwg to count as existing. weg.dwg is never created.
        File.WriteAllText(kept, "")
        Dim prp As PropertyData = Settings()
        Dim id As Integer = -1
        Dim gone As Integer = -1
        prp.AddPropertyContext("Vorhanden", m_doc1, kept, id)
        prp.AddPropertyContext("Verwaist", m_doc2, Path.Combine(m_home, "weg.dwg"), gone)
        prp.WriteDefXml(basMain.Config.LegendSettingsFile)
        Dim listed As Integer = 0
        Answer(Of frmLegendenContextCleanup)(Sub(f)
                                                 ' Only the context whose drawing is missing is
                                                 ' listed for cleanup.
                                                 listed = f.lstContexts.Items.Count
                                                 f.cmdCleanup.PerformClick()
                                             End Sub)

        m_addin.PM_LegendContextCleanup()

        Assert.Equal(1, listed)
        ' The cleanup keeps the context of the existing drawing and removes the orphan.
        Assert.NotNull(Settings().GetPropertyContextRowById(id))
        Assert.Null(Settings().GetPropertyContextRowById(gone))
    End Sub

    <Fact>
    Public Sub LegendUpdateDocNamen_DrawingSavedUnderANewName_ContextFollows()
        Dim doc As AcadDocument = NewDrawing()
        doc.SummaryInfo.AddCustomInfo("PMplusDocId", m_doc1)
        Dim prp As PropertyData = Settings()
        Dim id As Integer = -1
        ' The context still records the drawing's former path.
        prp.AddPropertyContext("Elemente", m_doc1, Path.Combine(m_home, "alt.dwg"), id)
        prp.WriteDefXml(basMain.Config.LegendSettingsFile)
        Dim newName As String = Path.Combine(m_home, "neu.dwg")
        ' After SaveAs, the drawing carries its document id under the new path.
        doc.SaveAs(newName)

        m_addin.PM_LegendUpdateDocNamen()

        ' The context was matched by document id and now records the new path.
        Assert.Equal(newName, Settings().GetPropertyContextRowById(id).Document)
    End Sub

    <Fact>
    Public Sub IsConfigValueValid_UnknownSection_Warns6091_KnownSection_GivesItsRow()
        Dim doc As AcadDocument = NewDrawing()
        Dim prp As PropertyData = Settings()
        Dim sectionId As Integer = -1
        ' The new section's id comes back through the ByRef argument.
        prp.AddPropertySectionRow("Blatt 1", 1, sectionId)
        prp.WriteDefXml(basMain.Config.LegendSettingsFile)

        ' The id is offset from the new one, so it names no section in the settings.
        doc.SummaryInfo.AddCustomInfo("PMplusMapSectionId", (sectionId + 10).ToString)
        ' An unknown section gives Nothing and a warning dialog.
        Assert.Null(m_addin.IsConfigValueValid(True))
        ' The resource text is split on '|'. Its second part must appear in one recorded dialog's
        ' text.
        Assert.Contains(m_shown, Function(s) s.Contains(New Resource(basMain.Config.Language).GetResStringValue("msg6091").Split("|"c)(1)))

        ' SetCustomByKey replaces the value with the real section id, and the check then returns
        ' that section's row.
        doc.SummaryInfo.SetCustomByKey("PMplusMapSectionId", sectionId.ToString)
        Assert.Equal("Blatt 1", m_addin.IsConfigValueValid(True).Designation)
    End Sub

    ' ---- rules ----

    <Fact>
    Public Sub SelectionByFilter_LeavesOutExcludedLayersAndOtherTypes()
        Dim doc As AcadDocument = NewDrawing()
        ' The circle is on the road's layer, so only its type can leave it out.
        doc.ModelSpace.AddCircle(New Double() {10, 10, 0}, 5).Layer = "Strasse"
        ' Only polylines are asked for.
        Dim types As New Dictionary(Of EntityProperties.CadObjectType, EntityProperties) From {
            {EntityProperties.CadObjectType.Polyline, New EntityProperties(EntityProperties.CadObjectType.Polyline)}}

        ' The excluded layer is given in lower case and still leaves out "Wald", so layers are
        ' matched regardless of case.
        Dim found As Dictionary(Of String, DocEntityItems) = basMain.AcadObj.SelectDrawingEntitiesByFilter(types, New List(Of String) From {"wald"}, New List(Of String), True)

        ' The road is the first entity added to model space.
        Dim road As AcadEntity = doc.ModelSpace.Item(0)
        ' Entities of the drawing itself are grouped under the key "|". Only the road remains: the
        ' forest edge is left out by layer and the circle by type.
        Assert.Equal(New String() {road.Handle}, found("|").EntityItems.Keys.ToArray())
    End Sub

    <Fact>
    Public Sub SelectionByFilter_XrefHoldingAnotherType_GivesTheRequestedOnes()
        Dim doc As AcadDocument = NewDrawing()
        ' The block holds one circle and one polyline, and is then inserted into model space.
        Dim xref As AcadBlock = doc.Blocks.Add(New Double() {0, 0, 0}, "Nachbar")
        xref.AddCircle(New Double() {1, 1, 0}, 1)
        Dim edge As AcadEntity = xref.AddLightWeightPolyline(New Double() {0, 0, 5, 5})
        doc.ModelSpace.InsertBlock(New Double() {0, 0, 0}, "Nachbar", 1, 1, 1, 0)
        ' The stand-in takes a block as an xref from its drawing file.
        Dim file As String = Path.Combine(m_home, "xref.dwg")
        doc.SaveAs(file)
        ' The drawing file is rewritten line by line. Lines beginning with "OBJ" and a tab, whose
        ' third tab-separated field is "Block" and whose name field is Nachbar, get IsXRef=b:1
        ' appended. The block is thus read as an xref.
        IO.File.WriteAllLines(file, IO.File.ReadAllLines(file).Select(Function(l) If(l.StartsWith("OBJ" & vbTab) AndAlso l.Split(CChar(vbTab))(2) = "Block" AndAlso l.Contains(vbTab & "Name=s:Nachbar"), l & vbTab & "IsXRef=b:1", l)))
        ' The marked file is opened again as the active drawing.
        CType(m_cad.Documents, Object).Open(file)
        ' Both polylines and block references are asked for.
        Dim types As New Dictionary(Of EntityProperties.CadObjectType, EntityProperties) From {
            {EntityProperties.CadObjectType.Polyline, New EntityProperties(EntityProperties.CadObjectType.Polyline)},
            {EntityProperties.CadObjectType.BlockRef, New EntityProperties(EntityProperties.CadObjectType.BlockRef)}}

        Dim found As Dictionary(Of String, DocEntityItems) = basMain.AcadObj.SelectDrawingEntitiesByFilter(types, New List(Of String) From {"wald"}, New List(Of String), True)

        Assert.NotNull(found)
        ' Xref entities are grouped under the block's name. Its circle is left out because circles
        ' were not asked for, and its polyline keeps the handle it had before saving.
        Assert.Equal(New String() {edge.Handle}, found("Nachbar").EntityItems.Keys.ToArray())
    End Sub
End Class
