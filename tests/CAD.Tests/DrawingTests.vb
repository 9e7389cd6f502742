Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Applications.PMplus.Common

''' <summary>
''' Cad() shares one CADApplication and drawing across all these tests, so entities and layouts made
''' by one test stay for the next.
''' </summary>
Public Class DrawingTests
    <Fact>
    Public Sub Stamp_AttributeValue_WrittenAndReadBack()
        Dim lay As CLayout = Cad().Layout
        ' AddLayoutByName, like the other CAD calls here, returns False when it succeeds.
        Assert.False(lay.AddLayoutByName("Stempelplan", True, True))
        lay.ShowLayout(False)
        ' StempelId is the block row CadStart added for PM_Stempel, the stamp drawing with the
        ' BEARBEITER and AUSFERTIGUNG attributes; an empty result means nothing was inserted.
        Assert.NotEqual("", lay.InsertBlock(CLayout.BlockType.Stempel, StempelId, 1, 0))
        Dim exists As Boolean
        ' exists comes back True only when the stamp has an attribute of that name.
        lay.Stempel.ChangeAttributeValueByName("BEARBEITER", True, "Meier", exists)
        Assert.True(exists)

        ' Read back through a fresh lookup of the layout, so the value must be stored in the
        ' drawing, not only in the first CBlock.
        Dim read As CBlock = Cad().LayoutByName("Stempelplan").Stempel
        Assert.Equal("Meier", read.GetAttributeDataDictionary()("BEARBEITER"))
        ' AUSFERTIGUNG keeps the default "1" it was given in the stamp drawing.
        Assert.Equal("1", read.GetAttributeDataDictionary()("AUSFERTIGUNG"))
    End Sub

    <Fact>
    Public Sub CoordinateLabels_SymbolTextsAndWindowSelection()
        Cad().SetActiveSpace(True)
        Cad().DefData.Optionen.KoordSymbFaktor = 1
        Cad().DefData.Optionen.KoordTextHoe = 2.5
        Cad().DefData.Optionen.KoordTextStart = 3

        Dim action As Short
        ' action 1: a new symbol was inserted at this point.
        Assert.False(Cad().Drawing.InsertKoordBlock(3500100, 5700200, action))
        Assert.Equal(1S, action)
        ' The same point again only rescales the symbol that is there.
        Dim drawing As New CDrawing
        ' A separate CDrawing finds the symbol too, so the lookup goes by the drawing's content
        ' and not by state held in Cad().Drawing.
        action = 0
        Cad().DefData.Optionen.KoordSymbFaktor = 2
        Assert.False(drawing.InsertKoordBlock(3500100, 5700200, action))
        Assert.Equal(2S, action)

        Answer("3500000,5700000 3500200,5700300")
        Dim symbols As List(Of String) = Cad().SelectCoordinatesModelObjs()
        Assert.Single(symbols)

        Dim rw As Short, hw As Short
        ' The selected symbol tells where to write the labels; rw and hw come back ByRef.
        Assert.False(Cad().Drawing.InsertKoordTexte(symbols(0), 0, 0, False, rw, hw))
        Dim texts = Doc().ModelSpace.Cast(Of AcadEntity)().OfType(Of AcadText)().Select(Function(t) t.TextString).ToList()
        ' Labels start at the KoordTextStart-th digit: 3500100 is written "00100".
        Assert.Contains("00100", texts)
        ' 5700200 read from its third digit on is "00200".
        Assert.Contains("00200", texts)
    End Sub

    <Fact>
    Public Sub SelectByFilter_SkipsInvalidLayers()
        Cad().SetActiveSpace(True)
        Doc().ModelSpace.AddLine(New Double() {0, 0, 0}, New Double() {10, 0, 0})
        Cad().AddLayer("Aus")
        ' The second line lies on layer "Aus", which the call below is given as the layer to leave
        ' out.
        Doc().ModelSpace.AddLine(New Double() {0, 5, 0}, New Double() {10, 5, 0}).Layer = "Aus"

        Dim types As New Dictionary(Of EntityProperties.CadObjectType, EntityProperties)
        types.Add(EntityProperties.CadObjectType.Line, New EntityProperties(EntityProperties.CadObjectType.Line))
        Dim found = Cad().SelectDrawingEntitiesByFilter(types, New List(Of String) From {"Aus"}, Nothing, True)

        Dim lines = found("|").EntityItems.Values.ToList()
        ' Of the two lines only the one on the other layer is found.
        Assert.Single(lines)
        Assert.Equal("AcDbLine", lines(0)(EntityProperties.EntityPropertyType.CadObjType))
    End Sub

    <Fact>
    Public Sub Block_WithOneAttribute_HasAttributes()
        Cad().SetActiveSpace(True)
        Dim def As AcadBlock = Doc().Blocks.Add(New Double() {0, 0, 0}, "Kartenblatt")
        ' The block definition gets one attribute, with the tag "KARTE&_NR".
        def.AddAttribute(3, AcAttributeMode.acAttributeModeNormal, "Karte", New Double() {0, 0, 0}, "KARTE&_NR", "1")
        Dim ref As AcadBlockReference = Doc().ModelSpace.InsertBlock(New Double() {0, 0, 0}, "Kartenblatt", 1, 1, 1, 0)
        Dim blk As New CBlock(ref.Handle)
        Assert.True(blk.AttributesExists())
        Assert.True(blk.MapNamesAttributesExists())
    End Sub

    <Fact>
    Public Sub ExportAndPlot_ReachTheCadProgram()
        Dim lay As CLayout = Cad().Layout
        Assert.False(lay.AddLayoutByName("Druckplan", True, True))
        lay.ShowLayout(False)
        lay.AddLayoutPolyline(CLayout.PolylineType.Rahmen, New CPosition("20", "180", "10", "10", "0", "0"), "0", 0.5)

        Dim file As String = Path.Combine(Folder, "Export")
        ' Export gets the path without an extension and adds ".dxf" from the format.
        Assert.False(Cad().Export(file, "dxf"))
        Assert.True(IO.File.Exists(file & ".dxf"))

        ' The plot ends with the message that it is done.
        Dim failed As Boolean
        ' Exactly one message box opens during the plot, and PlotLayouts returns False for no
        ' failure.
        Assert.Equal(1, ClickingMessageBoxes(Sub() failed = Cad().PlotLayouts(New List(Of String) From {"Druckplan"}, 1, False)))
        Assert.False(failed)
        ' The plot file is named after the drawing and the layout and lands in the current folder;
        ' deleting it keeps a later run from passing on an old file.
        Dim plot As String = Path.Combine(Directory.GetCurrentDirectory(), "Drawing1-Druckplan.plt")
        Assert.True(IO.File.Exists(plot))
        IO.File.Delete(plot)
    End Sub

    <Fact>
    Public Sub LayerAndTextStyleLists()
        ' AddLayer and AddTextstyle return False on success, and the new names then show in the
        ' lists.
        Assert.False(Cad().AddLayer("Grenzen"))
        Assert.Contains("Grenzen", Cad().LayerList())
        Assert.False(Cad().AddTextstyle("Schrift"))
        Assert.Contains("Schrift", Cad().TextStyleListe())
    End Sub

    <Fact>
    Public Sub CadObject_ValuesOfItsCurrentEntity_MultilineScaleWrittenBack()
        Cad().SetActiveSpace(True)
        Dim circle As AcadCircle = Doc().ModelSpace.AddCircle(New Double() {0, 0, 0}, 2)
        Dim mline As AcadMLine = Doc().ModelSpace.AddMLine(New Double() {0, 0, 0, 10, 0, 0})
        Dim key As String = Nothing
        ' Made without reading, then given another entity: the key is always the current one's.
        Dim obj As New CCadObject(circle, False)
        ' Made with False, the object reads nothing until asked; the read opens no message box,
        ' and the key begins with the entity's object name and a "|".
        Assert.Equal(0, ClickingMessageBoxes(Sub() key = obj.GetEntityPropertyValues(New EntityProperties())))
        Assert.StartsWith("AcDbCircle|", key)
        obj.EntObj = mline
        ' A multiline's linetype (on by default) is its style.
        Assert.Equal(0, ClickingMessageBoxes(Sub() key = obj.GetEntityPropertyValues(New EntityProperties())))
        Assert.StartsWith("AcDbMline|", key)
        ' The object name "AcDbMline" maps to Multiline.
        Assert.Equal(EntityProperties.CadObjectType.Multiline, New CCadObjectTypes().GetEntityNameType(mline.ObjectName))
        ' The read fills PropertyValues, here with the multiline's handle.
        Assert.Equal(mline.Handle, obj.PropertyValues(EntityProperties.EntityPropertyType.CadObjHandle))
        Assert.Equal("STANDARD", obj.PropertyValues(EntityProperties.EntityPropertyType.Linetype))

        Dim values As New Dictionary(Of EntityProperties.EntityPropertyType, Object) From {{EntityProperties.EntityPropertyType.Scale, 2.5}}
        ' The scale 2.5 is written back to the multiline itself.
        Assert.False(obj.SetEntityPropertyValues(values))
        Assert.Equal(2.5, mline.MLineScale)
    End Sub
End Class
