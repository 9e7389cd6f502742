Imports Autodesk.AutoCAD.Interop.Common

''' <summary>
''' Checks single rules of the CAD layer: viewport size and scale, default names, area geometry and
''' extended data.
''' </summary>
Public Class RuleTests
    <Fact>
    Public Sub Viewport_SizeFromPaperLessMargins_ScaleAsCustomScale()
        Dim lay As CLayout = Cad().Layout
        Assert.False(lay.AddLayoutByName("Massstab", True, True))
        lay.ShowLayout(False)
        Dim paper As CKoordinate = lay.Papiergroesse
        Dim vpRef As String = lay.AddViewport("Karte", New CPosition("20", "180", "10", "10", "0", "0"), "0", 500, False)

        Dim vp As CViewport = lay.GetViewportByRef(vpRef)
        ' 20 + 180 comes off the width and 10 + 10 off the height; on a 420 × 297 sheet that would
        ' give 220 × 277.
        Assert.Equal(paper.X - 200, vp.PViewport.Width, 6)
        Assert.Equal(paper.Y - 20, vp.PViewport.Height, 6)
        ' 1:500 at 1000 drawing units per paper unit.
        Assert.Equal(2.0, vp.PViewport.CustomScale, 6)
        Assert.Equal(500.0, vp.Scale, 6)
    End Sub

    <Fact>
    Public Sub DefaultViewportNames_TakeTheFirstFreeNumber()
        Dim lay As CLayout = Cad().Layout
        Assert.False(lay.AddLayoutByName("Namen", True, True))
        lay.ShowLayout(False)
        Dim pos As New CPosition("20", "180", "10", "10", "0", "0")
        Dim first As String = lay.AddViewport("Detail", pos, "0", 500, False)
        Dim second As String = lay.AddViewport("Detail 1", pos, "0", 500, False)

        ' "Detail" and "Detail 1" are taken, so the first free number is 2; "Neu" is free and
        ' comes back without a number.
        Assert.Equal("Detail 2", lay.Parent.GetDefaultViewportName("Detail", 0))
        Assert.Equal("Neu", lay.Parent.GetDefaultViewportName("Neu", 0))
        lay.UnknownName = "Detail"
        ' With UnknownName set, the overload without parameters must give the same name as the
        ' call on Parent.
        Assert.Equal("Detail 2", lay.GetDefaultViewportName())

        ' Viewports of a name elsewhere in the drawing, with the handle of the layout each lies in.
        Dim same = lay.GetViewportsByName(second, "DETAIL", "0")
        Assert.Equal(lay.Handle, same(first))
        Assert.Single(same)
    End Sub

    <Fact>
    Public Sub Area_PointsOnTheBorderAreInside_SizeChangesAboutTheMidpoint()
        ' The corners are given as (4,2) first and (0,0) second, and the asserts below expect the
        ' area to work with that order.
        Dim area As New CKoordinaten(New CKoordinate(4, 2, 0), New CKoordinate(0, 0, 0))
        Assert.True(area.IsPointInArea(New CKoordinate(4, 1, 0)))
        Assert.False(area.IsPointInArea(New CKoordinate(4.1, 1, 0)))
        ' (0,0) is a corner and (2,1) lies inside, while (5,1) lies outside, so two points count.
        Assert.Equal(2S, area.CountPointInArea(New List(Of CKoordinate) From {New CKoordinate(0, 0, 0), New CKoordinate(2, 1, 0), New CKoordinate(5, 1, 0)}))

        ' Resizing by 2 about the midpoint (2,1) turns width 4 into 8 and height 2 into 4, giving
        ' (-2,-1) to (6,3), with KoordinateA as the lower-left corner.
        area.ChangeSize(2)
        Assert.Equal(New Double() {-2, -1, 6, 3}, {area.KoordinateA.X, area.KoordinateA.Y, area.KoordinateB.X, area.KoordinateB.Y})
        Assert.True(area.IsAreaEnclosed(New CKoordinaten(New CKoordinate(0, 0, 0), New CKoordinate(4, 2, 0))))
    End Sub

    <Fact>
    Public Sub ExtendedData_WrittenWithTheObject_ReadBack()
        Cad().SetActiveSpace(True)
        Dim action As Short
        Dim drawing As New CDrawing
        Assert.False(drawing.InsertKoordCoorner(100, 200, 50, action))
        ' The frame is taken to be the newest entity in model space.
        Dim frame As AcadEntity = Doc().ModelSpace.Cast(Of AcadEntity)().Last()

        ' Reads the extended data stored on the frame's handle.
        Dim xdata As New CXData(frame.Handle, True)
        Assert.Equal(CInt(CXData.EEDType.Koordinatenrahmen), xdata.TypeNr)
        Assert.Equal("Model", xdata.GetXDataStrValue(CXData.EEDType.Parent))

        ' The same frame again is found through its data and not drawn twice.
        action = 0
        Assert.False(New CDrawing().InsertKoordCoorner(100, 200, 50, action))
        ' The second call must leave action at 0.
        Assert.Equal(0S, action)
    End Sub
End Class
