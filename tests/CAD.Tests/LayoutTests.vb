Imports Autodesk.AutoCAD.Interop.Common

''' <summary>
''' Each test builds a layout through CLayout and then checks the result in one of two places: in
''' the drawing itself through Doc(), or through a second CLayout read back by name.
''' </summary>
Public Class LayoutTests
    ''' <summary>A layout with viewport, frame and stamp, as the layout wizard builds it.</summary>
    Private Function NewPlan(name As String) As CLayout
        Dim lay As CLayout = Cad().Layout
        ' The CLayout calls that report success or failure are expected to return False throughout
        ' these tests, and those that return a reference are expected to return a non-empty one.
        Assert.False(lay.AddLayoutByName(name, True, True))
        Assert.False(lay.ShowLayout(False))
        ' As RuleTests shows, these values take 20 + 180 = 200 off the paper's width and 10 + 10 =
        ' 20 off its height for the viewport.
        Dim pos As New CPosition("20", "180", "10", "10", "0", "0")
        ' The viewport is named "Plan" at scale 500, the name that the later tests look up with
        ' GetViewportRefByName.
        Assert.NotEqual("", lay.AddViewport("Plan", pos, "0", 500, False))
        Assert.NotEqual("", lay.AddLayoutPolyline(CLayout.PolylineType.Rahmen, pos, "0", 0.5))
        Assert.NotEqual("", lay.InsertBlock(CLayout.BlockType.Stempel, StempelId, 1, 0))
        Return lay
    End Function

    <Fact>
    Public Sub CreateLayout_WithViewportFrameAndStamp_ReadBackFromDrawing()
        NewPlan("Plan A")

        ' A fresh CLayout finds the objects again through their extended data.
        Dim read As CLayout = Cad().LayoutByName("Plan A")
        Assert.True(read.ViewportExists())
        Assert.True(read.PolylineExists(CLayout.PolylineType.Rahmen))
        Assert.NotNull(read.Stempel)
        ' Single throws if the read-back finds no viewport or several, so exactly one must come
        ' back.
        Assert.Equal("Plan", read.GetViewportNames().Values.Single())
    End Sub

    <Fact>
    Public Sub CopyRenameDelete_KeepTheLayoutObjects()
        NewPlan("Plan B")
        ' After the copy, the stamp and the viewport must be found on the copy itself, not only on
        ' its source.
        Assert.False(Cad().CopyLayout("Plan B", "Plan B2"))
        Dim copy As CLayout = Cad().LayoutByName("Plan B2")
        Assert.NotNull(copy.Stempel)
        Assert.True(copy.ViewportExists())

        Assert.False(copy.RenameLayout("Plan C"))
        Assert.Contains("Plan C", Cad().LayoutList())
        ' After the delete there must be no "Plan C" and also no "Plan B2", so the rename replaced
        ' the old name rather than adding a layout.
        Assert.False(copy.DeleteLayout())
        Assert.DoesNotContain("Plan C", Cad().LayoutList())
        Assert.DoesNotContain("Plan B2", Cad().LayoutList())
    End Sub

    <Fact>
    Public Sub ModelText_NamesTheViewport_FollowsItsName()
        Dim lay As CLayout = NewPlan("Plan D")
        Dim vpRef As String = lay.GetViewportRefByName("Plan")
        ' SetModelPolyline ties a model-space polyline to the viewport, and the model text placed
        ' with it carries the viewport's name "Plan".
        Assert.NotEqual("", lay.SetModelPolyline(vpRef))
        Assert.Contains("Plan", ModelTexts())

        ' The rename alone is not checked; the text is expected to read the new name only after
        ' UpdateAllModelTexts.
        Assert.False(lay.UpdateByName(vpRef, "Nordteil"))
        Assert.False(Cad().UpdateAllModelTexts())
        Assert.Contains("Nordteil", ModelTexts())

        ' The user picks the text on the command line; its string comes back.
        Dim text As AcadText = Doc().ModelSpace.Cast(Of AcadEntity)().OfType(Of AcadText)().First(Function(t) t.TextString = "Nordteil")
        ' First throws if no text reads "Nordteil"; the handle of that text is the answer given to
        ' the pick.
        Answer(text.Handle)
        Assert.Equal("Nordteil", lay.GetTextByEntity(True))
    End Sub

    <Fact>
    Public Sub ChangeStamp_NewStampStaysInTheLayout()
        Dim lay As CLayout = NewPlan("Plan E")
        ' The handles are compared because ChangeBlockRef is expected to put a new reference
        ' object in place of the old one.
        Dim oldHandle As String = lay.Stempel.Handle
        Assert.False(lay.Stempel.ChangeBlockRef(Path.Combine(Folder, "Stempel"), "PM_Stempel"))
        Dim newHandle As String = lay.Stempel.Handle
        Assert.NotEqual(oldHandle, newHandle)
        Assert.DoesNotContain(newHandle, Doc().ModelSpace.Cast(Of AcadEntity)().Select(Function(e) e.Handle))
        Assert.Contains(newHandle, Doc().Layouts.Item("Plan E").Block.Cast(Of AcadEntity)().Select(Function(e) e.Handle))
    End Sub

    <Fact>
    Public Sub ViewportAngle_WithoutModelOutline_TurnsTheViewByTheTypedDegrees()
        Dim lay As CLayout = NewPlan("Plan W")
        Dim vpRef As String = lay.GetViewportRefByName("Plan")

        ' 30 degrees typed in the viewport list (AUNITS 0): the list shows the model angle, the opposite of the twist.
        Assert.False(lay.UpdateByAngle(vpRef, 30))
        ' 30 degrees is π/6 ≈ 0.523599 radians, compared to six decimal places.
        Assert.Equal(Math.PI / 6, lay.GetViewportByRef(vpRef).AngleModel, 6)
    End Sub

    <Fact>
    Public Sub DeleteLegende_TakesTheShownLegendOutOfTheLayout()
        Dim lay As CLayout = NewPlan("Plan L")
        Directory.CreateDirectory(Path.Combine(Folder, "Legende"))
        ' The legend drawing is a copy of the stamp drawing, so a block file exists under the name
        ' that the new row gives.
        File.Copy(Path.Combine(Folder, "Stempel", "PM_Stempel.dwg"), Path.Combine(Folder, "Legende", "PM_Legende.dwg"), True)
        Dim id As Integer = Cad().DefData.DefDs.Bloecke.AddBloeckeRow(7, "Legende A", "PM_Legende", 0, 0, 0, 0, 1, 1, 1).BlockId
        Dim handle As String = lay.InsertBlock(CLayout.BlockType.Legende, id, 1, 0)
        Assert.Equal(handle, lay.Legende.Handle)

        ' After the delete, neither the Legenden map nor LegendeRef may still point at the handle.
        Assert.False(lay.DeleteLegende(handle))
        Assert.False(lay.Legenden.ContainsKey(handle))
        Assert.Equal("", lay.LegendeRef)
    End Sub

    <Fact>
    Public Sub PlotPdf_PlotsWithThePdfSettings_LayoutKeepsItsOwn()
        Dim layout As AcadLayout = Doc().Layouts.Add("Plan P")
        Doc().ActiveLayout = layout
        Dim pdf As String = Path.Combine(Folder, "Plan P.pdf")
        Assert.False(Cad().Export(pdf, "pdf"))
        ' The second line of the export (index 1) is tab-separated: the layout name, then key and
        ' value pairs.
        Assert.Contains("Plan P" & vbTab & "DEVICE" & vbTab & "DWG To PDF.pc3", File.ReadAllLines(pdf)(1))
        Assert.Contains(vbTab & "STYLESHEET" & vbTab & "Acad.ctb" & vbTab, File.ReadAllLines(pdf)(1))
        ' The layout's StyleSheet stays empty, so the PDF settings held only for the plot.
        Assert.Equal("", layout.StyleSheet)
    End Sub

    <Fact>
    Public Sub FreezeLayerInOverviews_NameWithBlank_IsFrozenInTheOverview()
        Dim lay As CLayout = NewPlan("Plan V")
        Assert.False(Cad().AddLayer("Plan Text"))
        Dim vpRef As String = lay.GetViewportRefByName("Plan")
        ' The first list holds the layer names to freeze; the name with a blank must come through
        ' whole.
        Dim layers As New CBcLayerViewports(New List(Of String) From {"Plan Text"}, New List(Of String))
        Assert.False(layers.AddVpIntoLayerViewports(Doc().Layouts.Item("Plan V").Handle, vpRef, False))
        Assert.False(layers.VbSendCommandAFlayer(False))

        ' The exported layout shows its viewport's frozen layers.
        Dim file As String = Path.Combine(Folder, "Plan V")
        Assert.False(Cad().Export(file, "dxf"))
        ' The viewport's line must end with the complete name after the s: prefix.
        Assert.Contains(IO.File.ReadAllLines(file & ".dxf"), Function(l) l.Contains(vbTab & "AcDbViewport" & vbTab) AndAlso l.EndsWith(vbTab & "FrozenLayers=s:Plan Text"))
    End Sub

    ''' <summary>
    ''' Returns the strings of all single-line texts in model space, in the order the model space
    ''' yields them.
    ''' </summary>
    Private Function ModelTexts() As List(Of String)
        Return Doc().ModelSpace.Cast(Of AcadEntity)().OfType(Of AcadText)().Select(Function(t) t.TextString).ToList()
    End Function
End Class
