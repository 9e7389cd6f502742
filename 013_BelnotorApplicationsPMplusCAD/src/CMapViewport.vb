' Extends CLayout with temporary map layouts and adds small helpers for legends, legend templates
' and other drawing objects. ProcessMapLayout builds one layout per model-space frame polyline and
' records it in m_mapLayouts under that polyline's handle. RenameTempMaps checks a new name
' against the frame polylines in m_mapPolygons and against the drawing's layout or viewport names
' before writing it. DeleteAllTempLayouts removes the recorded layouts from the drawing and then
' drops both dictionaries. FinishMapObjectsLists drops the dictionaries but keeps the layouts. The
' Boolean methods return True when they fail.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Applications.PMplus.Data.PMplusPropertiesDs
Imports Belnotor.Applications.PMplus.Common
Imports System.Windows.Forms

Partial Public Class CLayout

#Region "Member"

#End Region

#Region "Creating new layout for maps"

  ''' <summary>
  ''' CadStempel and CadNordpfeil have the same values as Stempel and Nordpfeil, so both names
  ''' compare equal.
  ''' </summary>
  Public Enum BlockType
    Stempel = 2
    Nordpfeil = 4
    Legende = 7
    Sonstig = 6
    Koordinaten = 5
    Vorlage = 8
    CadStempel = Stempel
    CadNordpfeil = Nordpfeil
  End Enum

  ''' <summary>
  ''' The second group of names reuses values 0, 1, 2, 3 and 6 from the first group, then adds new
  ''' values from 7 upwards.
  ''' </summary>
  Public Enum ObjectAction
    none = 0
    move = 1
    rotate = 2
    corner = 3
    plot = 4
    position = 5
    textvalue = 6
    'Namen der Jig-Anweisungen im Add-in
    NoObjects = none
    ObjAreaArea = move
    ObjRotation = rotate
    ObjCorners = corner
    ObjAttributText = textvalue
    Create = 7
    CreateBy = 8
    MoveInto = 9
    Rectangle = 10
    JigBorderCorner = 11
    Neuberechnen = 12
  End Enum

  ''' <summary>
  ''' FMarkeHorzLinks, FMarkeHorzRechts and Rectangle are aliases that share values with earlier
  ''' members.
  ''' </summary>
  Public Enum PolylineType
    Blattrand = 1
    Rahmen = 2
    FaltmarkenLinks = 3
    FaltmarkenUnten = 4
    PlanModell = 5
    PlanLayout = 6
    FMarkeHorzLinks = FaltmarkenLinks
    FMarkeHorzRechts = FaltmarkenUnten
    'Umrandung eines Viewports im Layout
    Rectangle = PlanLayout
    Viewports = 7
    Zeichnung = 8
    Legenden = 9
    Legenden_einzeln = 10
  End Enum

  ''' <summary>
  ''' The layout wizard's viewport pages, by page number (4 viewports, 5 overview viewports).
  ''' </summary>
  Public Enum PageViewType
    PageView = 4
    PageOverView = 5
  End Enum

  ''' <summary>
  ''' The first free name for a viewport of this layout, from the name for unnamed viewports
  ''' (UnknownName), numbered from 1 as CDrawing.GetDefaultViewportName does.
  ''' </summary>
  Public Function GetDefaultViewportName() As String
    Return Parent.GetDefaultViewportName(m_unknownName, 1)
  End Function

  ''' <summary>
  ''' Each recorded layout first has its model-space objects removed and is then deleted itself.
  ''' After that both dictionaries are set to Nothing. If an exception occurs, the method returns
  ''' True and skips the clearing, so both dictionaries keep their entries.
  ''' </summary>
  Public Function DeleteAllTempLayouts() As Boolean
    Dim failed As Boolean
    Try
      If Not m_mapLayouts Is Nothing Then
        For Each oLayout As CLayout In m_mapLayouts.Values
          oLayout.DeleteLayoutModelObjects()
          oLayout.Layout.Delete()
        Next
      End If
      m_mapLayouts = Nothing
      m_mapPolygons = Nothing
    Catch ex As Exception
      failed = True
    End Try
    Return failed
  End Function

  ''' <summary>
  ''' plRef is the handle of the frame polyline to rename. layoutName chooses what is renamed:
  ''' MapName when True, Bezeichnung when False. The comparison ignores case because both sides are
  ''' upper-cased. The polyline being renamed is skipped, so keeping its own name is not a conflict.
  ''' Example: if another polyline already has the MapName "Plan A", renaming to "plan a" sets
  ''' mapExists, and the method returns True without changing anything. When m_mapPolygons is
  ''' Nothing, the method returns False and changes nothing.
  ''' </summary>
  Public Function RenameTempMaps(ByVal plRef As String, _
                                  ByVal plName As String, _
                                  ByVal layoutName As Boolean) As Boolean
    Dim failed As Boolean
    Dim polyline As CPolyline
    Dim renamePoly As CPolyline
    Dim mapExists As Boolean
    Try
      If Not m_mapPolygons Is Nothing Then
        renamePoly = Nothing
        mapExists = False
        For Each polyline In m_mapPolygons.Values
          If polyline.Handle = plRef Then
            renamePoly = polyline
          Else
            If layoutName Then
              'Check layoutName
              If polyline.MapName.ToUpper = plName.ToUpper Then mapExists = True
            Else
              'Check bezeichnung
              If polyline.Bezeichnung.ToUpper = plName.ToUpper Then mapExists = True
            End If
          End If
        Next
        If Not mapExists Then
          If layoutName Then
            ' The drawing's layout list and viewport list are each loaded only once and then
            ' reused by later calls. They are searched with the upper-cased name.
            If m_layoutList Is Nothing Then m_layoutList = basCommon.VbLayoutListe(True)
            mapExists = m_layoutList.Contains(plName.ToUpper)
          Else
            'Check viewport
            If m_viewportList Is Nothing Then m_viewportList = basCommon.VbViewportListe(True)
            mapExists = m_viewportList.ContainsKey(plName.ToUpper)
          End If
        End If
        If Not mapExists Then
          If layoutName Then
            renamePoly.MapName = plName
          Else
            renamePoly.Bezeichnung = plName
          End If
          ' The CXData instance is created only for what its constructor does with renamePoly; the
          ' object itself is not kept.
          renamePoly.EEDType = CXData.EEDType.KarteModell
          Dim xRenameData As New CXData(renamePoly)
        Else
          failed = True
        End If
      End If
    Catch ex As Exception
      failed = True
    End Try
    Return failed
  End Function

  ''' <summary>
  ''' Opens the layout ltNm and makes it active. It then looks up the viewport vpObjRef, names it
  ''' pvNm and ties it to a copy of the model-space frame polyline plObjRef. If the layout has a
  ''' stamp, lapX, lapY and mapNo go into its attributes, which are then saved. The layout is
  ''' recorded under plObjRef even when the viewport is not found. A second call with the same
  ''' plObjRef makes Dictionary.Add throw, and the method then returns True. failed holds the result
  ''' of the last step that ran.
  ''' </summary>
  Public Function ProcessMapLayout(ByVal ltNm As String, _
                                   ByVal pvNm As String, _
                                   ByVal vpObjRef As String, _
                                   ByVal plObjRef As String, _
                                   ByVal lapX As Double, _
                                   ByVal lapY As Double, _
                                   ByVal mapNo As String) As Boolean
    Dim failed As Boolean = False
    Try
      Dim oCLayout As New CLayout(ltNm, False)
      basMain.AcadDoc.ActiveLayout = oCLayout.Layout
      'Mapframe and viewport
      Dim activeOK As Boolean = False
      oCLayout.GetActiveViewportByViewport(vpObjRef, activeOK)
      If activeOK Then
        oCLayout.ActiveViewportObj.PViewportName = pvNm
        'Polyline frame plot area in model space
        Dim plObj As AcadLWPolyline
        plObj = VbHandleToObject(plObjRef)
        ' The copy, not the original polyline, is attached to the viewport, so the source frame
        ' stays in model space as it was.
        plObj = DirectCast(plObj.Copy(), AcadLWPolyline)
        Dim objCPolyline As New CPolyline(plObj)
        oCLayout.ActiveViewportObj.AddModelPolyline(objCPolyline)
        oCLayout.ActiveViewportObj.UpdateByPolyline()
        failed = oCLayout.SetViewportPlanPolylines(oCLayout.ActiveViewportObj.Handle)
        Dim xData As New CXData(oCLayout.ActiveViewportObj)
        'Check stempel and fill attributes
        If oCLayout.StempelExists Then
          failed = oCLayout.Stempel.ReadAttribDataTable(oCLayout, oCLayout.ActiveViewportObj, _
                                                         CBlock.UpdateMapNo.All, _
                                                         lapX, lapY, mapNo)
          failed = oCLayout.Stempel.SaveAttribData
        End If
      End If
      If m_mapLayouts Is Nothing Then m_mapLayouts = New Dictionary(Of String, CLayout)
      m_mapLayouts.Add(plObjRef, oCLayout)
    Catch ex As Exception
      failed = True
    End Try
    Return failed
  End Function

  ''' <summary>
  ''' Unlike DeleteAllTempLayouts, this only forgets the recorded layouts and frames; the layouts
  ''' stay in the drawing. It returns False.
  ''' </summary>
  Public Function FinishMapObjectsLists() As Boolean
    Dim failed As Boolean
    m_mapLayouts = Nothing
    m_mapPolygons = Nothing
    Return failed
  End Function

#End Region


End Class

Public Class CMapLegend


#Region "Add text or insert block"

  ''' <summary>
  ''' Creates the text in paper space when pSpace is True and in model space otherwise. It returns
  ''' the new MText's handle, or an empty string if no object came back.
  ''' </summary>
  Public Function AddMtext(ByVal insPoint As CKoordinate, _
                          ByVal textString As String, _
                          ByVal mtxtWidth As Double, _
                          ByVal pSpace As Boolean) As String
    Dim Handle As String = String.Empty
    Dim mtext As AcadMText = Nothing
    If pSpace Then
      mtext = basMain.AcadDoc.PaperSpace.AddMText(insPoint.Point, mtxtWidth, textString)
    Else
      mtext = basMain.AcadDoc.ModelSpace.AddMText(insPoint.Point, mtxtWidth, textString)
    End If
    If Not IsNothing(mtext) Then
      Handle = mtext.Handle
    End If
    Return Handle
  End Function


#End Region


End Class

''' <summary>
''' Builds a legend by inserting one template block per property item and laying the cells out in a
''' grid.
''' </summary>
Public Class CMapTemplate

#Region "Load template"

  ''' <summary>
  ''' For each item, the template block is inserted at basePoint and exploded. Placeholder figure
  ''' blocks are replaced by the item's figure block, and texts are tagged with contextId and the
  ''' item id. The cell size comes from the largest qualifying frame polyline, or from the block's
  ''' bounding box. The grid fills layoutCols columns before moving Y up by one cell. Example with
  ''' layoutCols 3, startColumn 1 and a 50 x 20 cell: the items go to (0,9), (50,9) and (100,9), and
  ''' the fourth goes to (0,29). The method returns the last item's base point as integers, or
  ''' Point.Empty for an empty list.
  ''' </summary>
  Public Function InsertTemplateBlock(ByVal startColumn As Integer, _
                                        ByVal layoutCols As Integer, _
                                        ByVal contextId As Integer, _
                                        ByVal prpItems As List(Of PropertyItemsRow)) As Point
    Dim insertTextOffset As Point = Point.Empty
    Try
      Dim basePoint As New CKoordinate(0.0, 9.0, 0.0)
      Dim xOffSet As Double = 0.0, yOffSet As Double = 0.0

      basMain.Def.SelectTypen(ComDefinitionen.FunktionsDateien.Legende)
      Dim directory As String = IO.Path.Combine(basMain.Config.Daten, Utils.GetLastFolderName(basMain.Def.Typen.Verzeichnis))
      Dim fileName As String = basMain.Def.Bloecke.Block()

      Dim vlgBlock As New CBlock
      For Each propItem As PropertyItemsRow In prpItems
        insertTextOffset = New Point(basePoint.IntX, basePoint.IntY)

        'Description
        vlgBlock.InsertBlock(directory, fileName, basePoint.Point, 1.0, 1.0, 1.0, 0.0)
        ' Explode leaves the template reference in place and returns the new separate entities,
        ' which stay in the drawing after the reference is deleted below.
        Dim blkSelSet As Object = vlgBlock.BlockRef.Explode()

        Dim maxArea As Double = 0.0
        Dim maxPline As AcadLWPolyline = Nothing
        For Each entity As AcadEntity In blkSelSet
          Select Case entity.EntityName
            Case "AcDbBlockReference" 'Figure reference to zoomSymbol
              Dim zoomFigure As Boolean = False

              Dim acBRef As AcadBlockReference = DirectCast(entity, AcadBlockReference)


              'Check figure reference
              Dim xFactor As Double = 0.0
              Dim yFactor As Double = 0.0
              Select Case acBRef.Name.ToLower
                Case "pm_figure_bc"
                  xFactor = 0.0
                  yFactor = -0.5
                  zoomFigure = True
                Case "pm_figure_bl"
                  xFactor = 0.5
                  yFactor = -0.5
                  zoomFigure = True
                Case "pm_figure_br"
                  xFactor = -0.5
                  yFactor = -0.5
                  zoomFigure = True
                Case "pm_figure_mc"
                  xFactor = 0.0
                  yFactor = 0.0
                  zoomFigure = True
                Case "pm_figure_ml"
                  xFactor = 0.5
                  yFactor = 0.0
                  zoomFigure = True
                Case "pm_figure_mr"
                  xFactor = -0.5
                  yFactor = 0.0
                  zoomFigure = True
                Case "pm_figure_tc"
                  xFactor = 0.0
                  yFactor = 0.5
                  zoomFigure = True
                Case "pm_figure_tl"
                  xFactor = 0.5
                  yFactor = 0.5
                  zoomFigure = True
                Case "pm_figure_tr"
                  xFactor = -0.5
                  yFactor = 0.5
                  zoomFigure = True
                Case Else
              End Select
              If zoomFigure Then
                If Not propItem.IsFigureReferenceNull Then
                  Dim acDescBlk As AcadBlock = VbHandleToObject(propItem.FigureReference)
                  If Not IsNothing(acDescBlk) Then
                    Dim symblBlkName As String = acDescBlk.Name
                    'zoom block in both directions
                    Dim zoomBlock As New CBlock
                    zoomBlock.InsertBlock(symblBlkName, acBRef.InsertionPoint)
                    If Not IsNothing(zoomBlock.BlockRef) Then
                      Dim blkExtends As New CKoordinaten(New CKoordinate(0.0, 0.0, 0.0), New CKoordinate(0.0, 0.0, 0.0))
                      zoomBlock.BlockRef.GetBoundingBox(blkExtends.KoordinateA.Point, blkExtends.KoordinateB.Point)
                      Dim pointOffset() As Double = zoomBlock.InsertPoint
                      ' The factors shift the figure by a fraction of its own size. Example: for
                      ' pm_figure_bl, a figure 10 wide and 6 high moves by +5 in X and -3 in Y.
                      pointOffset(0) += blkExtends.Width * xFactor
                      pointOffset(1) += blkExtends.Height * yFactor
                      zoomBlock.InsertPoint = pointOffset
                      zoomBlock.LegendenContext = contextId
                      zoomBlock.LegendenItem = propItem.ItemId
                    End If
                  End If
                End If
                ' The placeholder is deleted whenever its name matched, even if the item has no
                ' figure reference.
                acBRef.Delete()
              End If

            Case "AcDbText"
              Dim acTxt As AcadText = DirectCast(entity, AcadText)
              acTxt.TextString = GetTextValueByTextString(acTxt.TextString, propItem)
              Dim xText As New CText(acTxt.Handle)
              xText.LegendenContext = contextId
              xText.LegendenItem = propItem.ItemId
              xText.EEDType = CXData.EEDType.LegendenSymbolText
              Dim blkTextData As New CXData(xText)
            Case "AcDbMText"
              Dim acMtxt As AcadMText = DirectCast(entity, AcadMText)
              acMtxt.TextString = GetTextValueByTextString(acMtxt.TextString, propItem)
              Dim xText As New CText(acMtxt.Handle, True)
              xText.LegendenContext = contextId
              xText.LegendenItem = propItem.ItemId
              xText.EEDType = CXData.EEDType.LegendenSymbolText
              Dim blkTextData As New CXData(xText)

            Case "AcDb2dPolyline", "AcDbPolyline"
              Dim acPolyLine As AcadLWPolyline = DirectCast(entity, AcadLWPolyline)

              Dim xpolyData As New CXData(acPolyLine.Handle)
              ' The first integer xdata value of the polyline, tested against 251 below.
              Dim polyType As Integer = xpolyData.GetXDataIntValue(0)

              ' UBound 7 means eight coordinates, which is four 2D vertices. Of the polylines that
              ' pass all the tests, the one with the largest area wins.
              If acPolyLine.Area > maxArea And acPolyLine.Linetype = "ACAD_ISO02W100" And polyType = 251 And UBound(acPolyLine.Coordinates) = 7 Then
                'Get maxArea pline
                maxPline = DirectCast(entity, AcadLWPolyline)
                maxArea = acPolyLine.Area
              End If
          End Select
        Next
        ' The cell size is measured only while either offset is still zero or less, so normally
        ' only the first item sets it.
        If xOffSet <= 0.0 Or yOffSet <= 0.0 Then
          Dim blockExtends As New CKoordinaten(New CKoordinate(0.0, 0.0, 0.0), New CKoordinate(0.0, 0.0, 0.0))
          If Not IsNothing(maxPline) Then
            Dim maxPlineData As New CPolyline(maxPline.Handle)
            Dim plCoordinates As List(Of CKoordinate) = maxPlineData.PointList
            ' Vertices 0 and 2 of the four-vertex frame are opposite corners, so together they
            ' give the width and height.
            blockExtends = New CKoordinaten(plCoordinates(0), plCoordinates(2))
            maxPline.Delete()
          Else
            ' With no qualifying frame, the bounding box of the whole template reference gives the
            ' cell size.
            Call vlgBlock.BlockRef.GetBoundingBox(blockExtends.KoordinateA.Point, blockExtends.KoordinateB.Point)
          End If
          xOffSet = blockExtends.Width
          yOffSet = blockExtends.Height
        End If
        vlgBlock.DeleteBlock()

        If layoutCols > 1 Then
          startColumn += 1
          If startColumn > layoutCols Then
            startColumn = 1
            basePoint.X = 0.0
            basePoint.Y += yOffSet
          Else
            basePoint.X += xOffSet
          End If
        Else
          basePoint.Y += yOffSet
        End If
      Next
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
    Return insertTextOffset
  End Function


  Private Function GetTextValueByTextString(ByVal txtStr As String, _
                                            ByVal itmRw As PropertyItemsRow) As String
    Dim newText As String = String.Empty
    txtStr = txtStr.ToLower
    Select Case txtStr
      Case "[beschriftung]", "[beschreibung]"
      Case "[textfeld]"
    End Select
    Return newText
  End Function

#End Region


End Class

''' <summary>
''' Holds one hatch, circle or arc, looked up by handle. Only the field that matches objType is set;
''' the other two stay Nothing. A lookup exception is shown in a message box.
''' </summary>
Public Class COther
  Private m_hatchObj As AcadHatch
  Private m_circleObj As AcadCircle
  Private m_arcObj As AcadArc

  Public Property HatchObj() As AcadHatch
    Get
      Return m_hatchObj
    End Get
    Set(ByVal value As AcadHatch)
      m_hatchObj = value
    End Set
  End Property
  Public Property CircleObj() As AcadCircle
    Get
      Return m_circleObj
    End Get
    Set(ByVal value As AcadCircle)
      m_circleObj = value
    End Set
  End Property
  Public Property ArcObj() As AcadArc
    Get
      Return m_arcObj
    End Get
    Set(ByVal value As AcadArc)
      m_arcObj = value
    End Set
  End Property

  Public Enum CadObjectType
    Hatch
    Circle
    Arc
  End Enum

  Public Sub New(ByVal handle As String, _
                  ByVal objType As CadObjectType)
    Try
      Select Case objType
        Case CadObjectType.Hatch
          m_hatchObj = VbHandleToObject(handle)
        Case CadObjectType.Circle
          m_circleObj = VbHandleToObject(handle)
        Case CadObjectType.Arc
          m_arcObj = VbHandleToObject(handle)
      End Select
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Public Function InsertHatch(ByVal blkName As String, ByVal insertPoint As Double(), ByVal paperSpace As Boolean) As Boolean
    Dim failed As Boolean = False
    Return failed
  End Function

End Class
