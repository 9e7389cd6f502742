' Builds a named legend block from a figure already in the drawing, and fits copies of its
' entities to a configured rectangle of Width by Height centred on the origin. The constructor
' fixes the figure kind and picks two option rows, one for the figure and one for its border.
' CreateFigureBlock then calls DrawBlockEntities, which copies, scales and places the entities and
' may leave a border polyline in m_borderLineRf. It adds that border, or a fresh one from
' DrawBorderLine, reads and discards the layout template, and puts everything into a block
' definition. The scale factor and the border handle are instance state carried between these
' calls. Most methods catch their own errors, show them in a message box and return an empty or
' partial result instead of throwing.
Imports System.IO
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data.PMplusPropertiesDs
Imports Belnotor.Applications.PMplus.Data.PMplusPropertiesDsTableAdapters
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Applications.PMplus.Data


Public Class CFigure

#Region "FigurenDefinition"

#Region "Variables, Constructores"

    Private m_res As New Resource(Config.Language)
    ''' <summary>
    ''' Figure kind that decides in DrawBlockEntities how the copies are placed. It stays
    ''' FigureSymbol unless the constructor maps a Line, Area or Text group to another kind.
    ''' </summary>
    Private m_cadObjGroup As Common.EntityProperties.CadObjectGroup = Common.EntityProperties.CadObjectGroup.FigureSymbol
    ''' <summary>
    ''' Option rows keyed by a display type name followed by an option group name. The constructor
    ''' takes its two rows from here.
    ''' </summary>
    Private m_figureOptions As Dictionary(Of String, PropertyOptionItemsRow) = Nothing
    ''' <summary>
    ''' Figure option row: gives the block name prefix (Designation), the template file, Scale, and
    ''' the Width and Height of the target rectangle. It also holds the fallback layer used in
    ''' SetProperties.
    ''' </summary>
    Private m_recOptions As PropertyOptionItemsRow = Nothing
    ''' <summary>
    ''' Border option row: Border decides whether a border polyline is drawn, and LoopProperties
    ''' whether that border takes its look from the hatch loop. Layer, Color, Linetype and Width
    ''' style the border otherwise.
    ''' </summary>
    Private m_brdOptions As PropertyOptionItemsRow = Nothing
    ''' <summary>
    ''' Scale applied to the copied entities. DrawBlockEntities sets it, the temporary hatch block
    ''' uses it as insertion scale, and SetProperties multiplies linetype scales by it. It keeps its
    ''' last value between calls.
    ''' </summary>
    Private m_factor As Double = 1.0
    ''' <summary>
    ''' Handle of the border polyline for the block being built, or empty. DrawBlockEntities and
    ''' CopyHatchEntities may set it; CreateFigureBlock clears it first and adds the entity it names
    ''' to the block.
    ''' </summary>
    Private m_borderLineRf As String = String.Empty

    ''' <summary>
    ''' Leaves both option rows Nothing, so CreateFigureBlock fails at the Designation lookup, shows
    ''' the error and returns an empty string.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal cadObjGroup As Common.EntityProperties.CadObjectGroup, ByVal figureOptions As Dictionary(Of String, PropertyOptionItemsRow))
        ' The editor's pages: lines become a line of the rectangle's width, areas a hatch in its border, texts a
        ' name, all others a symbol.
        Select Case cadObjGroup
            Case Common.EntityProperties.CadObjectGroup.Line : m_cadObjGroup = Common.EntityProperties.CadObjectGroup.FigureRec
            Case Common.EntityProperties.CadObjectGroup.Area : m_cadObjGroup = Common.EntityProperties.CadObjectGroup.FigureHatchBorder
            Case Common.EntityProperties.CadObjectGroup.Text : m_cadObjGroup = Common.EntityProperties.CadObjectGroup.FigureName
        End Select
        m_figureOptions = figureOptions

        Try
            ' The legend options keep a page's figure (IconText) and its border (BorderScreen) under the groups Data
            ' to Immission, in the order of the pages Symbol to Bem (their nodes Blöcke to Bemaßungen).
            Dim optGroup As String = CType(cadObjGroup + Common.EntityProperties.CadObjectGroup.Data, Common.EntityProperties.CadObjectGroup).ToString
            m_recOptions = m_figureOptions.Item(Common.EntityProperties.DisplayType.IconText.ToString & optGroup)
            m_brdOptions = m_figureOptions.Item(Common.EntityProperties.DisplayType.BorderScreen.ToString & optGroup)
        Catch ex As Exception
            ' A missing key or a Nothing dictionary raises here. The rows not yet read stay
            ' Nothing, which makes a later CreateFigureBlock fail and return empty.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' For one hatch boundary entity, records the index of the loop it came from and where it lies
    ''' relative to the fill. CopyHatchEntities collects these per handle.
    ''' </summary>
    Private Structure LoopInfo
        Public LoopNo As Integer
        Public LoopPos As LoopPosition
    End Structure

    ''' <summary>
    ''' Result of IsLoopEntity. Both is the bitwise union of Inner and Outer: 1 Or 2 = 3.
    ''' </summary>
    Public Enum LoopPosition As Integer
        None = 0
        Inner = 1
        Outer = 2
        Both = 3
    End Enum

#End Region

#Region "BlockCreation"

    ''' <summary>
    ''' Returns the handle of the new block definition named Designation plus blkName. It returns
    ''' empty when nothing was drawn, when the definition call reports True, or on an error. Every
    ''' figure is laid out around the origin, which is also the block's base point.
    ''' </summary>
    Public Function CreateFigureBlock(ByVal blkName As String, ByVal figureItem As PropertyItemData) As String
        Dim retBlkRf As String = String.Empty

        Try
            ' Cleared so that a border left by an earlier figure never lands in this block.
            m_borderLineRf = String.Empty
            blkName = m_recOptions.Designation & blkName
            Dim blkPos As New CKoordinate(0, 0, 0)
            Dim blkObjs As New List(Of AcadEntity)

            ' Holds handles of entities already in the drawing. An empty list, from a missing
            ' reference, a missing entity or an inner error, skips all block work and leaves the
            ' result empty.
            Dim entList As List(Of String) = DrawBlockEntities(figureItem)
            If entList.Count > 0 Then
                Dim ent As AcadEntity = Nothing
                For Each rf As String In entList
                    ent = DirectCast(VbHandleToObject(rf), AcadEntity)
                    blkObjs.Add(ent)
                Next
                ' DrawBlockEntities sets the border handle only in the hatch-border cases, so
                ' every other kind gets the plain rectangle border here. DrawBorderLine returns
                ' empty for it when the Border option is off.
                If m_borderLineRf = String.Empty Then
                    m_borderLineRf = DrawBorderLine(String.Empty)
                End If

                If m_borderLineRf <> String.Empty Then
                    ent = DirectCast(VbHandleToObject(m_borderLineRf), AcadEntity)
                    blkObjs.Add(ent)
                End If
                Dim blkFile As String = String.Empty

                ' A null File column gives an empty name, which is still passed to
                ' VbGetLayoutTemplateFullName.
                If Not m_recOptions.IsFileNull Then
                    blkFile = m_recOptions.File
                End If
                blkFile = VbGetLayoutTemplateFullName(blkFile)

                Dim tmpBlk As New CBlock()
                ' The template is inserted at the same origin the figure was laid out around.
                tmpBlk.InsertBlock(blkFile, blkPos.Point)

                Dim explBlkObjs As Dictionary(Of String, String) = tmpBlk.ExplodeBlockReference()

                For Each objRf As String In explBlkObjs.Keys
                    ' Each exploded template part is read through CXData for its object name and
                    ' type number before it is erased.
                    Dim cData As New CXData(objRf, True)

                    Dim etName As String = cData.ObjectName
                    Dim tgDxfNr As Integer = cData.TypeNr

                    If etName = "AcDbBlockReference" AndAlso tgDxfNr = 252 Then
                        'Block
                        Dim refBlk As New CBlock(objRf)
                        Dim refBlkInsAl As AcAlignment = refBlk.GetInsertAligment
                        Select Case refBlkInsAl
                            Case AcAlignment.acAlignmentTopLeft
                            Case AcAlignment.acAlignmentTopCenter
                            Case AcAlignment.acAlignmentTopRight
                            Case AcAlignment.acAlignmentMiddleLeft
                            Case AcAlignment.acAlignmentMiddleCenter
                            Case AcAlignment.acAlignmentMiddleRight
                            Case AcAlignment.acAlignmentBottomLeft
                            Case AcAlignment.acAlignmentBottomCenter
                            Case AcAlignment.acAlignmentBottomRight
                        End Select

                    End If
                    VbHandleToObject(objRf).Delete()
                Next
                ' The template is read for its marks only; neither its reference nor its parts stay in the drawing.
                tmpBlk.DeleteBlock()

                Dim bd As New CBlockDef()
                ' Only a False result yields the handle. The collected entities go to
                ' AddBlockEntities either way, with both flags set.
                If bd.InsertBlock(blkName, blkPos.Point) = False Then
                    retBlkRf = bd.BlockDef.Handle
                End If
                bd.AddBlockEntities(blkObjs, True, True)

            End If

        Catch ex As Exception
            retBlkRf = String.Empty
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return retBlkRf
    End Function

    ''' <summary>
    ''' Produces the entities of one figure as handles, already scaled and placed around the origin
    ''' according to m_cadObjGroup, and may set m_borderLineRf. It returns an empty list when the
    ''' item has no reference or the referenced entity cannot be found.
    ''' </summary>
    Private Function DrawBlockEntities(ByVal figureItem As PropertyItemData) As List(Of String)
        Dim retEntList As New List(Of String)
        Try

            Dim pItem As PMplusPropertiesDs.PropertyItemsRow = figureItem.PropertyItemRow
            Dim bError As Boolean = False

            Dim hatchObj As AcadEntity = Nothing
            If pItem.IsReferenceNull Then
                bError = True
                Msg.MsgBox(Msg.MessageType.Error, "6070")
            Else
                ' The main reference is the source entity for every kind, not only for hatches.
                hatchObj = CType(VbHandleToObject(figureItem.MainReference), AcadEntity)
                If IsNothing(hatchObj) Then
                    bError = True
                    Msg.MsgBox(Msg.MessageType.Error, "6071")
                End If
            End If

            If Not bError Then

                Dim retObjs As New List(Of AcadEntity)
                ' Stays at the origin in the hatch-border case. That case skips the copy-and-scale
                ' block below and uses this point to insert its temporary block.
                Dim curPnt1 As Object = (New CKoordinate(0, 0, 0)).Point
                Dim tgBoDa As CKoordinaten = Nothing

                Dim loopObjs As Dictionary(Of String, String)

                ' Every kind except the hatch border works on copies of the main entity and its
                ' sub references, so the originals stay untouched. The main copy is always first
                ' in retObjs, and the line and text cases rely on that.
                If m_cadObjGroup <> Common.EntityProperties.CadObjectGroup.FigureHatchBorder Then
                    loopObjs = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    retObjs.Add(DirectCast(hatchObj.Copy, AcadEntity))
                    loopObjs.Add(retObjs(retObjs.Count - 1).Handle, hatchObj.Handle)
                    If figureItem.SubReferences.Count > 0 Then
                        For Each subObjRf As String In figureItem.SubReferences
                            Dim subObj As AcadEntity = DirectCast(VbHandleToObject(subObjRf), AcadEntity)
                            ' A sub reference that no longer resolves is skipped rather than
                            ' failing the figure.
                            If Not IsNothing(subObj) Then
                                retObjs.Add(DirectCast(subObj.Copy, AcadEntity))
                                loopObjs.Add(retObjs(retObjs.Count - 1).Handle, subObj.Handle)
                            End If
                        Next
                    End If

                    ' The bounding box of all copies is the reference both for centring and for
                    ' the fit-to-rectangle factor.
                    tgBoDa = VbGetBoundingDataEntities(retObjs)
                    m_factor = m_recOptions.Scale
                    ' A Scale of 0 is read as no scaling.
                    If m_factor = 0 Then
                        m_factor = 1
                    End If
                    If m_factor <> 1.0 Then
                        ' A negative Scale means a percentage of the target rectangle for the
                        ' non-line kinds. For example Scale -80, Width 10, Height 5 and copies 20
                        ' by 4 give ratios 8/20 = 0.4 and 4/4 = 1, so the factor is 0.4. For
                        ' lines, or for a positive Scale, the value is used as a plain factor with
                        ' its sign dropped.
                        If m_cadObjGroup <> Common.EntityProperties.CadObjectGroup.FigureRec _
                                And m_cadObjGroup <> Common.EntityProperties.CadObjectGroup.FigureHatchBorder _
                                And m_recOptions.Scale < 0 Then

                            m_factor = GetFactorByRectangle(tgBoDa, Math.Abs(m_recOptions.Scale))

                        Else
                            m_factor = Math.Abs(m_factor)
                        End If
                    End If

                    curPnt1 = tgBoDa.GetMidPoint.Point

                    For Each obj As AcadEntity In retObjs
                        ' Scaling about the box midpoint keeps the copies centred there. The
                        ' linetype scale is multiplied as well so that dashes stay in proportion
                        ' to the resized geometry.
                        obj.ScaleEntity(curPnt1, m_factor)
                        'set factor for linetype
                        obj.LinetypeScale = obj.LinetypeScale * m_factor
                    Next
                    ' The box is measured again after scaling because the text case later uses its
                    ' left and right edges, which move with the factor.
                    If m_factor <> 1 Then
                        tgBoDa = VbGetBoundingDataEntities(retObjs)
                        curPnt1 = tgBoDa.GetMidPoint.Point
                    End If

                End If

                Dim newPnt As Object = (New CKoordinate(0, 0, 0)).Point
                ' Placement by kind. newPnt starts at the origin, so most kinds are moved until
                ' their box midpoint sits there.
                Select Case m_cadObjGroup
                    Case Common.EntityProperties.CadObjectGroup.FigureSymbol
                        For Each obj As AcadEntity In retObjs
                            obj.Move(curPnt1, newPnt)
                        Next

                    Case Common.EntityProperties.CadObjectGroup.FigureRec
                        ' For a line figure the geometry is replaced, not moved: Width 10 gives
                        ' the segment from (-5,0,0) to (5,0,0).
                        Dim line As CKoordinaten = New CKoordinaten(New CKoordinate(m_recOptions.Width * -0.5, 0, 0), _
                                                                    New CKoordinate(m_recOptions.Width * 0.5, 0, 0))

                        Dim newPol As New CPolyline()
                        newPol.LinePoints = line
                        ' Only the first copy, the main entity, is reshaped, chosen by the
                        ' source's object name. Copies of sub references, and main entities of
                        ' other types, keep their scaled positions.
                        Select Case hatchObj.ObjectName
                            Case "AcDbLine"
                                Dim l As AcadLine = DirectCast(retObjs(0), AcadLine)
                                l.StartPoint = line.KoordinateA.Point
                                l.EndPoint = line.KoordinateB.Point

                            Case "AcDb2dPolyline"
                                Dim pl2d As AcadPolyline = DirectCast(retObjs(0), AcadPolyline)
                                ' AcadPolyline, Acad3DPolyline and multilines take three values
                                ' per vertex and the lightweight polyline two, hence the different
                                ' vertex lists. Closed is cleared so the two points stay an open
                                ' segment.
                                pl2d.Closed = False
                                pl2d.Coordinates = newPol.Get3dLineVertexList
                            Case "AcDbPolyline"
                                Dim pl As AcadLWPolyline = DirectCast(retObjs(0), AcadLWPolyline)
                                pl.Closed = False
                                pl.Coordinates = newPol.GetLineVertexList
                            Case "AcDb3dPolyline"
                                Dim pl3d As Acad3DPolyline = DirectCast(retObjs(0), Acad3DPolyline)
                                pl3d.Closed = False
                                pl3d.Coordinates = newPol.Get3dLineVertexList
                            Case "AcDbMline"
                                Dim pl3d As AcadMLine = DirectCast(retObjs(0), AcadMLine)
                                pl3d.Coordinates = newPol.Get3dLineVertexList

                        End Select

                    Case Common.EntityProperties.CadObjectGroup.FigureHatchBorder
                        ' Both flags come from the border row: loopProps keeps the hatch loop's
                        ' own look for the border, and drawBorder decides whether a border is
                        ' shown at all.
                        Dim loopProps As Boolean = m_brdOptions.LoopProperties
                        Dim drawBorder As Boolean = m_brdOptions.Border

                        'handelt es sich um ein Hatch oder um die Grenzlinie ?
                        Dim figHatch As New CHatch(hatchObj.Handle)
                        ' Reads the boundary entities of the source hatch. BorderLoop may be
                        ' Nothing, which the checks below allow for.
                        figHatch.GetHatchLoopEntities()

                        'set the boundary line and change the color, linetype...
                        Dim createHatchBorder As Boolean = True

                        'bei einer Gruppe nur dann die Loop berücksichtigen, wenn es sich bei der Outerloop um 
                        'ein Polygon handelt
                        If figureItem.SubReferences.Count > 0 AndAlso _
                            Not IsNothing(figHatch.BorderLoop) AndAlso _
                            figHatch.BorderLoop.EntityName = "AcDbPolyline" Then
                            ' A group whose border loop is a lightweight polyline is copied as a
                            ' whole through a temporary block. A lone hatch, or one with another
                            ' kind of loop, gets a new rectangle and hatch instead.
                            createHatchBorder = False
                        End If

                        If createHatchBorder = False Then

                            Dim hatchLoopObjs As New Dictionary(Of String, AcadEntity)(StringComparer.OrdinalIgnoreCase)
                            For Each objRf As String In figureItem.SubReferences
                                Dim objHd As String = objRf.ToUpper
                                ' The border loop and the hatch are left out here because they are
                                ' added only after the bounding box is taken. The key check stops
                                ' a handle listed twice from making Add throw.
                                If objHd <> figHatch.BorderLoop.Handle.ToUpper And _
                                    objHd <> hatchObj.Handle.ToUpper And _
                                    hatchLoopObjs.ContainsKey(objRf) = False Then
                                    Dim obj As AcadEntity = DirectCast(VbHandleToObject(objRf), AcadEntity)
                                    If IsNothing(obj) = False Then
                                        hatchLoopObjs.Add(objRf, obj)
                                    End If

                                End If
                            Next

                            'get the bounding data of all not configured entities, add to that the hatch and the figure
                            'and insert in a block
                            Dim tempObjBoDa As CKoordinaten = VbGetBoundingDataEntities(hatchLoopObjs.Values.ToList)
                            hatchLoopObjs.Add(figHatch.BorderLoop.Handle, figHatch.BorderLoop)
                            hatchLoopObjs.Add(hatchObj.Handle, hatchObj)

                            Dim tempCopyBlockDf As New CBlockDef()
                            ' A fixed temporary name; the definition is deleted again right after
                            ' the explode.
                            tempCopyBlockDf.InsertBlock("_PM_TEMP_BLOCK_COPY_HATCHENTITIES_", tempObjBoDa.GetMidPoint.Point)
                            tempCopyBlockDf.AddBlockEntities(hatchLoopObjs.Values.ToList, False, False)

                            'insert the block and explode it, so you get the explode copies of the objects in the figure.
                            Dim tempCopyBlock As New CBlock()
                            ' The insertion applies m_factor on all axes at curPnt1, which is the
                            ' origin in this case. Reference and definition are removed at once,
                            ' so only the exploded pieces remain.
                            tempCopyBlock.InsertBlock("_PM_TEMP_BLOCK_COPY_HATCHENTITIES_", CType(curPnt1, Double()),
                                                          m_factor, m_factor, m_factor, 0)
                            Dim explObjs As Object = tempCopyBlock.BlockRef.Explode
                            tempCopyBlock.DeleteBlock()
                            tempCopyBlockDf.BlockDef.Delete()

                            'get the outer loop and the hatch entity
                            Dim figHatchArea As Double = -1
                            Dim figBorderLoopArea As Double = -1
                            Dim figBorderLoop As AcadLWPolyline = Nothing
                            Dim figHatch2 As AcadHatch = Nothing
                            ' Among the exploded pieces, the lightweight polyline and the hatch
                            ' with the largest bounding box area become border loop and fill.
                            ' Starting at -1 lets even a zero-area piece be picked.
                            For Each objX As AcadEntity In explObjs
                                Dim curArea As Double = VbGetBoundingData(objX).Area
                                If objX.EntityName = "AcDbPolyline" And curArea > figBorderLoopArea Then
                                    figBorderLoop = DirectCast(objX, AcadLWPolyline)
                                    figBorderLoopArea = curArea
                                End If
                                If objX.EntityName = "AcDbHatch" And curArea > figHatchArea Then
                                    figHatch2 = DirectCast(objX, AcadHatch)
                                    figHatch2.AssociativeHatch = True
                                    figHatchArea = curArea
                                End If
                            Next

                            'change the border loop coordinates into a rectangle and add the entities into the global list
                            Dim pList As New List(Of CKoordinate)
                            ' With Width 10 and Height 4 the corners run from (-5,-2) through
                            ' (5,-2) and (5,2) to (-5,2).
                            pList.Add(New CKoordinate(CDbl(m_recOptions.Width) * -0.5, CDbl(m_recOptions.Height) * -0.5, 0))
                            pList.Add(New CKoordinate(CDbl(m_recOptions.Width) * 0.5, CDbl(m_recOptions.Height) * -0.5, 0))
                            pList.Add(New CKoordinate(CDbl(m_recOptions.Width) * 0.5, CDbl(m_recOptions.Height) * 0.5, 0))
                            pList.Add(New CKoordinate(CDbl(m_recOptions.Width) * -0.5, CDbl(m_recOptions.Height) * 0.5, 0))

                            Dim newPol2 As New CPolyline()
                            newPol2.PointList = pList
                            figBorderLoop.Coordinates = newPol2.GetVertexList
                            ' The fill goes first. The border loop itself is not added here; it
                            ' reaches the block through m_borderLineRf when shown.
                            retObjs.Add(figHatch2)
                            'add the other enetities
                            For Each typObjX As AcadEntity In explObjs
                                If typObjX.Handle <> figHatch2.Handle And typObjX.Handle <> figBorderLoop.Handle Then
                                    retObjs.Add(typObjX)
                                End If
                            Next
                            'set the visibility of the border
                            If drawBorder = False Then
                                ' A hidden loop leaves m_borderLineRf empty. CreateFigureBlock
                                ' then calls DrawBorderLine, which draws nothing either because
                                ' the same Border option is off.
                                figBorderLoop.Visible = False
                            Else
                                If loopProps = False Then
                                    ' With LoopProperties off, the border takes layer, colour,
                                    ' linetype and width from the border options. Otherwise it
                                    ' keeps what the exploded copy carries.
                                    SetBorderLineProperties(figBorderLoop, String.Empty)
                                End If
                                m_borderLineRf = figBorderLoop.Handle
                            End If

                        Else


                            Dim loopHandle As String = String.Empty
                            ' Passing the loop handle makes the new border copy that loop's
                            ' properties; an empty handle makes it use the border options.
                            If loopProps And Not IsNothing(figHatch.BorderLoop) Then
                                loopHandle = figHatch.BorderLoop.Handle
                            End If
                            m_borderLineRf = DrawBorderLine(loopHandle, Nothing)
                            ' With Border off, DrawBorderLine drew nothing. A temporary closed
                            ' rectangle of the same size is made to bound the new hatch and is
                            ' deleted once the hatch exists.
                            If drawBorder = False Then
                                Dim tmpPol As New CPolyline(New List(Of CKoordinate) From {
                                    New CKoordinate(m_recOptions.Width * -0.5, m_recOptions.Height * -0.5, 0),
                                    New CKoordinate(m_recOptions.Width * 0.5, m_recOptions.Height * -0.5, 0),
                                    New CKoordinate(m_recOptions.Width * 0.5, m_recOptions.Height * 0.5, 0),
                                    New CKoordinate(m_recOptions.Width * -0.5, m_recOptions.Height * 0.5, 0)})
                                tmpPol.AddPolyline(False)
                                tmpPol.Polyline.Closed = True
                                m_borderLineRf = tmpPol.Polyline.Handle
                            End If

                            Dim patAssoc As Boolean = False
                            Dim drawHatchPattern As Boolean = True
                            If AcadDoc().ActiveSpace = AcActiveSpace.acPaperSpace Then
                                drawHatchPattern = False
                            End If
                            Dim figHatch2 As New CHatch()
                            Dim lineLoopObjs As New List(Of AcadEntity)
                            lineLoopObjs.Add(DirectCast(VbHandleToObject(m_borderLineRf), AcadEntity))
                            figHatch2.OuterLoops = New Dictionary(Of Integer, List(Of AcadEntity))
                            figHatch2.OuterLoops.Add(0, lineLoopObjs)
                            ' The new hatch has the rectangle as its single outer loop at index 0.
                            ' It takes its pattern name and associativity from the source hatch,
                            ' which is also passed in.
                            figHatch2.AddHatch(0, figHatch.HatchObj.PatternName, figHatch.HatchObj.AssociativeHatch, _
                                               drawHatchPattern, DirectCast(hatchObj, AcadHatch), patAssoc)


                            retObjs.Add(figHatch2.HatchObj)
                            If drawBorder = False Then
                                VbHandleToObject(m_borderLineRf).Delete()
                                m_borderLineRf = String.Empty
                            End If
                        End If

                    Case Common.EntityProperties.CadObjectGroup.FigureName
                        Select Case hatchObj.ObjectName
                            Case "AcDbText"
                            Case "AcDbMText"
                                Dim mt As AcadMText = DirectCast(retObjs(0), AcadMText)
                                ' Without a border, an MText figure is aligned by its attachment
                                ' side. With Width 10, a left attachment moves the text's left mid
                                ' point to (-5,0,0) and a right attachment its right mid point to
                                ' (5,0,0). Centred attachments, plain text and bordered text are
                                ' centred on the origin.
                                If Not m_brdOptions.Border Then
                                    Select Case mt.AttachmentPoint
                                        Case AcAttachmentPoint.acAttachmentPointTopLeft,
                                                AcAttachmentPoint.acAttachmentPointMiddleLeft,
                                                AcAttachmentPoint.acAttachmentPointBottomLeft
                                            curPnt1 = tgBoDa.GetLeftMidPoint.Point
                                            newPnt = (New CKoordinate((m_recOptions.Width * -0.5), 0, 0)).Point
                                        Case AcAttachmentPoint.acAttachmentPointTopRight,
                                             AcAttachmentPoint.acAttachmentPointMiddleRight,
                                             AcAttachmentPoint.acAttachmentPointBottomRight
                                            curPnt1 = tgBoDa.GetRightMidPoint.Point
                                            newPnt = (New CKoordinate((m_recOptions.Width * 0.5), 0, 0)).Point
                                    End Select
                                End If

                        End Select

                        For Each obj As AcadEntity In retObjs
                            obj.Move(curPnt1, newPnt)
                        Next
                    Case Common.EntityProperties.CadObjectGroup.FigurePicture
                        ' Picture and table figures are centred like symbols.
                        For Each obj As AcadEntity In retObjs
                            obj.Move(curPnt1, newPnt)
                        Next

                    Case Common.EntityProperties.CadObjectGroup.FigureTable
                        For Each obj As AcadEntity In retObjs
                            obj.Move(curPnt1, newPnt)
                        Next


                End Select

                ' The result is filled only here, so an error earlier in the method returns an
                ' empty list.
                For Each retObj As AcadEntity In retObjs
                    retEntList.Add(retObj.Handle)
                Next

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try


        Return retEntList
    End Function

    ''' <summary>
    ''' Builds a block named Designation plus blkName from a hatch and its loop entities, then draws
    ''' a border around them. htchObjs must start with the hatch, and that element is removed from
    ''' the caller's list. The loop whose entities have the largest combined bounding box supplies
    ''' the block's entities besides the hatch.
    ''' </summary>
    Private Function CopyHatchEntities(ByVal blkName As String, ByVal htchObjs As List(Of AcadEntity)) As List(Of AcadEntity)
        Dim retObjs As New List(Of AcadEntity)

        Try
            Dim fHatch As AcadHatch = DirectCast(htchObjs(0), AcadHatch)
            htchObjs.RemoveAt(0)

            'loop in hatch verarbeiten, gesamt bounding data in weitere Folge weiter verwenden
            Dim figBoDa As New CKoordinaten
            Dim figObjs As New List(Of AcadEntity)
            Dim figOuterLoop As String = String.Empty
            Dim figOuterLoopArea As Double = 0
            Dim figBlkRf As String = String.Empty
            Dim figInnerLoopArea As Double = -1
            Dim figInnerLoop As String
            Dim boHatchEnts As New List(Of AcadEntity)

            Dim loopInfos As New Dictionary(Of String, LoopInfo)(StringComparer.OrdinalIgnoreCase)

            ' Each boundary entity is handled once even if it belongs to several loops. Its first
            ' loop index and its IsLoopEntity position are stored in loopInfos.
            For i As Integer = 0 To fHatch.NumberOfLoops - 1
                Dim loopEnts As Object = Nothing
                fHatch.GetLoopAt(i, loopEnts)
                If IsNothing(loopEnts) = False Then
                    Dim tmpBoDa As New CKoordinaten()

                    Dim loopObjs As New List(Of AcadEntity)
                    For k As Integer = LBound(loopEnts) To UBound(loopEnts)
                        If loopInfos.ContainsKey(loopEnts(k).Handle) = False Then
                            loopObjs.Add(DirectCast(VbHandleToObject(loopEnts(k).Handle), AcadEntity))
                            Dim lInfo As New LoopInfo
                            lInfo.LoopNo = i
                            lInfo.LoopPos = IsLoopEntity(fHatch.Handle, loopEnts(k).Handle)
                            Dim tmpBo As CKoordinaten = VbGetBoundingData(loopEnts(k).Handle)
                            tmpBoDa.AddNewKoordinaten(tmpBo, CKoordinaten.SizeComparison.Bigger)

                            'get maximum ...
                            Dim curArea As Double = tmpBo.Area
                            ' Only entities with non-zero area count. figOuterLoop ends as the
                            ' largest entity found purely outside, and figInnerLoopArea as the
                            ' smallest inner or both-sides one, with -1 meaning none yet.
                            If curArea > 0 Then
                                If lInfo.LoopPos = LoopPosition.Outer And curArea > figOuterLoopArea Then
                                    figOuterLoopArea = curArea
                                    figOuterLoop = loopEnts(k).Handle
                                End If
                                If (lInfo.LoopPos = LoopPosition.Inner Or lInfo.LoopPos = LoopPosition.Both) And (curArea < figInnerLoopArea Or figInnerLoopArea = -1) Then
                                    figInnerLoopArea = curArea
                                    figInnerLoop = loopEnts(k).Handle
                                End If

                            End If
                            loopInfos.Add(loopEnts(k).Handle, lInfo)
                        End If
                    Next

                    ' figBoDa starts empty, so the first loop with a positive box area is taken
                    ' and replaced only by a strictly larger one. figObjs holds the entities of
                    ' that loop.
                    If tmpBoDa.Area > figBoDa.Area Then
                        figBoDa = tmpBoDa
                        figObjs = New List(Of AcadEntity)
                        For Each lObj As AcadEntity In loopObjs
                            figObjs.Add(lObj)
                        Next
                    End If
                End If
            Next

            blkName = m_recOptions.Designation & blkName
            Dim figBd As New CBlockDef()
            Dim insPnt As CKoordinate = figBoDa.GetMidPoint
            ' The base point is the box midpoint flattened to Z 0.
            insPnt.Z = 0
            If figBd.InsertBlock(blkName, insPnt.Point) = False Then
                figBlkRf = figBd.BlockDef.Handle
            End If

            ' The hatch is made associative only while it goes into the block, and its previous
            ' setting is restored afterwards. A failure to switch is ignored.
            Dim assocStatus As Boolean = fHatch.AssociativeHatch
            SetAssociativeHatch(fHatch)
            figObjs.Insert(0, fHatch)

            figBd.AddBlockEntities(figObjs, True, True)
            fHatch.AssociativeHatch = assocStatus

            For objNo As Integer = 0 To UBound(AcadDoc().ModelSpace.InsertBlock(New CKoordinate(0, 0, 0).Point, blkName, 1, 1, 1, 0).Explode, 1)
            Next

            ' Without LoopProperties, the border takes the border options instead of the outer
            ' loop's look.
            If m_brdOptions.LoopProperties = False Then
                figOuterLoop = String.Empty
            End If

            ' The border follows the figure's own box after ChangeSize(1.1), not the configured
            ' rectangle.
            figBoDa.ChangeSize(1.1)
            m_borderLineRf = DrawBorderLine(figOuterLoop, figBoDa.PointList)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return retObjs
    End Function

    ''' <summary>
    ''' Returns True when the hatch could not be made associative, and False on success.
    ''' </summary>
    Private Function SetAssociativeHatch(ByVal htchObj As AcadHatch) As Boolean
        Dim bError As Boolean = False
        Try
            htchObj.AssociativeHatch = True
        Catch
            bError = True
        End Try

        Return bError
    End Function

    ''' <summary>
    ''' Decides whether a boundary entity is an outer loop by testing a copy against the hatch
    ''' twice: shrunk to 0.99, then grown by 1.02 to about 1.0098 of the original. A change in
    ''' whether they intersect means outer. A hatch given as loop yields False, an error yields
    ''' True, and the copy is deleted at the end.
    ''' </summary>
    Private Function IsOuterLoop(ByVal htchRf As String, ByVal loopRf As String) As Boolean
        Dim bReturn As Boolean = True
        Dim copy As AcadEntity = Nothing

        Try
            Dim htchObj As AcadEntity = DirectCast(VbHandleToObject(htchRf), AcadEntity)
            Dim loopObj As AcadEntity = DirectCast(VbHandleToObject(loopRf), AcadEntity)

            If loopObj.ObjectName <> "AcDbHatch" Then
                MsgBox("test isout " & loopObj.ObjectName)

                If IsNothing(htchObj) = False And IsNothing(loopObj) = False Then
                    copy = DirectCast(loopObj.Copy, AcadEntity)
                    MsgBox("Copy obj: " & copy.Handle)
                    Dim bodat As CKoordinaten = VbGetBoundingDataEntities(New List(Of AcadEntity) From {copy})
                    copy.ScaleEntity(bodat.GetMidPoint.Point, 0.99)
                    MsgBox("Copy obj Point: " & bodat.GetMidPoint.StrX() & " - " & bodat.GetMidPoint.StrY())
                    Dim point1 As Boolean = False
                    Dim point2 As Boolean = False
                    Dim points As Object = copy.IntersectWith(htchObj, AcExtendOption.acExtendNone)
                    MsgBox("Points: " & UBound(points, 1).ToString())
                    ' IntersectWith returns three values per point, so one point gives an upper
                    ' bound of 2 and none gives -1. A bound above 0 means at least one crossing.
                    If UBound(points) > 0 Then
                        point1 = True
                    Else
                        point1 = False
                    End If

                    copy.ScaleEntity(bodat.GetMidPoint.Point, 1.02)
                    points = copy.IntersectWith(htchObj, AcExtendOption.acExtendNone)
                    If UBound(points) > 0 Then
                        point2 = True
                    Else
                        point2 = False
                    End If

                    If point1 <> point2 Then
                        bReturn = True
                    Else
                        bReturn = False
                    End If
                    MsgBox("Points: " & UBound(points, 1).ToString())
                    MsgBox("test isout end: " & htchRf & " - " & loopRf)
                End If
            Else
                bReturn = False
            End If
        Catch err As Exception
            MsgBox("fehler isout " & err.Message)
            bReturn = True
        End Try

        If IsNothing(copy) = False Then copy.Delete()
        Return bReturn
    End Function

    ''' <summary>
    ''' Classifies a boundary entity against the hatch with a shrunk copy and a grown copy.
    ''' Intersecting only when shrunk gives Outer, only when grown gives Inner, both gives Both, and
    ''' neither gives None. The second scaling acts on the shrunk copy, so the grown size is 0.99 ×
    ''' 1.02 ≈ 1.0098 of the original. A hatch given as loop, or an error, yields None, and the copy
    ''' is deleted in every case.
    ''' </summary>
    Private Function IsLoopEntity(ByVal htchRf As String, ByVal loopRf As String) As LoopPosition
        Dim bReturn As LoopPosition = LoopPosition.None
        Dim copy As AcadEntity = Nothing

        Try
            Dim htchObj As AcadEntity = DirectCast(VbHandleToObject(htchRf), AcadEntity)
            Dim loopObj As AcadEntity = DirectCast(VbHandleToObject(loopRf), AcadEntity)

            If loopObj.ObjectName <> "AcDbHatch" Then
                If IsNothing(htchObj) = False And IsNothing(loopObj) = False Then
                    copy = DirectCast(loopObj.Copy, AcadEntity)
                    Dim bodat As CKoordinaten = VbGetBoundingDataEntities(New List(Of AcadEntity) From {copy})
                    copy.ScaleEntity(bodat.GetMidPoint.Point, 0.99)
                    Dim point1 As Boolean = False
                    Dim point2 As Boolean = False
                    If UBound(copy.IntersectWith(htchObj, AcExtendOption.acExtendNone)) > 0 Then
                        point2 = True
                    Else
                        point2 = False
                    End If

                    copy.ScaleEntity(bodat.GetMidPoint.Point, 1.02)
                    If UBound(copy.IntersectWith(htchObj, AcExtendOption.acExtendNone)) > 0 Then
                        point1 = True
                    Else
                        point1 = False
                    End If

                    If point1 And point2 Then
                        bReturn = LoopPosition.Both
                    ElseIf point1 And Not point2 Then
                        bReturn = LoopPosition.Inner
                    ElseIf Not point1 And point2 Then
                        bReturn = LoopPosition.Outer
                    End If

                End If
            Else
                bReturn = LoopPosition.None
            End If
        Catch err As Exception
            MsgBox(err.Message)
        End Try

        If IsNothing(copy) = False Then copy.Delete()
        Return bReturn
    End Function

    ''' <summary>
    ''' Copies the plot style name and returns True when assigning it fails.
    ''' </summary>
    Private Function SetPlotStyle(ByVal sourceEnt As AcadEntity, ByVal targetEnt As AcadEntity) As Boolean
        Dim bError As Boolean = False
        Try
            targetEnt.PlotStyleName = sourceEnt.PlotStyleName
        Catch
            bError = True
        End Try

        Return bError
    End Function

    ''' <summary>
    ''' Returns the factor that fits copRec inside percFac percent of the configured rectangle, the
    ''' smaller of the height and width ratios. Under Double division, a zero box height or width
    ''' gives an infinite ratio, so the other ratio wins. Any exception leaves the factor at 1.
    ''' </summary>
    Private Function GetFactorByRectangle(ByVal copRec As CKoordinaten, ByVal percFac As Double) As Double
        Dim retFac As Double = 1
        Try
            ' Percent to fraction: 80 becomes 0.8.
            percFac = percFac * 0.01
            Dim htX As Double = m_recOptions.Height * percFac
            Dim wX As Double = m_recOptions.Width * percFac

            Dim htF As Double = htX / copRec.Height
            Dim wF As Double = wX / copRec.Width

            retFac = System.Math.Min(htF, wF)
            ' Abs keeps the factor positive even if Width or Height is configured negative.
            retFac = Math.Abs(retFac)
        Catch

        End Try
        Return retFac
    End Function

    ''' <summary>
    ''' The short overloads pass no loop and no point list, which gives the default rectangle styled
    ''' from the border options.
    ''' </summary>
    Private Function DrawBorderLine() As String
        Return DrawBorderLine(String.Empty, Nothing)
    End Function

    Private Function DrawBorderLine(ByVal loopRf As String) As String
        Return DrawBorderLine(loopRf, Nothing)
    End Function

    ''' <summary>
    ''' Draws a closed lightweight polyline through pointList, or through the configured Width by
    ''' Height rectangle around the origin when pointList is Nothing, and styles it via
    ''' SetBorderLineProperties. Returns its handle, or empty when the Border option is off or an
    ''' error occurs.
    ''' </summary>
    Private Function DrawBorderLine(ByVal loopRf As String, ByVal pointList As List(Of CKoordinate)) As String
        Dim retHandle As String = String.Empty
        Try
            If m_brdOptions.Border Then
                If IsNothing(pointList) Then
                    pointList = New List(Of CKoordinate)
                    ' Corners run counter-clockwise from bottom left: Width 10 and Height 4 give
                    ' (-5,-2), (5,-2), (5,2) and (-5,2).
                    pointList.Add(New CKoordinate(m_recOptions.Width * -0.5, m_recOptions.Height * -0.5, 0))
                    pointList.Add(New CKoordinate(m_recOptions.Width * 0.5, m_recOptions.Height * -0.5, 0))
                    pointList.Add(New CKoordinate(m_recOptions.Width * 0.5, m_recOptions.Height * 0.5, 0))
                    pointList.Add(New CKoordinate(m_recOptions.Width * -0.5, m_recOptions.Height * 0.5, 0))

                End If
                Dim p2 As New CPolyline(pointList)

                p2.AddPolyline(False)

                ' Closing the polyline adds the fourth edge back to the start point.
                p2.Polyline.Closed = True
                retHandle = CStr(SetBorderLineProperties(p2.Polyline, loopRf))
                retHandle = p2.Polyline.Handle

            End If

        Catch ex As Exception
            retHandle = String.Empty
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return retHandle
    End Function

    ''' <summary>
    ''' Styles a border polyline either from the border options, when loopRf is empty, or by copying
    ''' the properties of the entity loopRf names. Shows any error and returns True in that case.
    ''' </summary>
    Private Function SetBorderLineProperties(ByVal lwPl As AcadLWPolyline, ByVal loopRf As String) As Boolean
        'if loopRf is in the parameter missing, only the width and linetype scale will be set
        Dim bError As Boolean = False
        Try
            If loopRf = String.Empty Then
                'Layer
                VbSetLayer(m_brdOptions.Layer, lwPl)

                'color
                If m_brdOptions.Color = "ByLayer" Then
                    lwPl.Color = ACAD_COLOR.acByLayer
                ElseIf m_brdOptions.Color = "ByBlock" Then
                    lwPl.Color = ACAD_COLOR.acByBlock
                Else
                    ' Any other colour is an R;G;B string, so 10;20;30 becomes SetRGB(10, 20, 30).
                    ' Fewer than three parts, or non-numbers, raise and are reported.
                    Dim rgbPk() As String = Split(m_brdOptions.Color, ";")
                    Dim trueColor As New AcadAcCmColor
                    trueColor.SetRGB(CInt(rgbPk(0).ToString), CInt(rgbPk(1).ToString), CInt(rgbPk(2).ToString))
                    lwPl.TrueColor = trueColor
                End If

                'Linetype
                VbSetLinetype(m_brdOptions.Linetype, lwPl)

                'Width
                lwPl.ConstantWidth = m_brdOptions.Width

            Else
                Dim loBobj As New CCadObject(loopRf)

                ' The loop's constant width is read before EntObj is pointed at the border
                ' polyline. It is put back only when positive, after SetProperties has applied the
                ' rest.
                Dim lineWidth As Double = VbGetPolylineConstantWidth(loBobj.EntObj)
                loBobj.EntObj = lwPl
                loBobj.SetProperties()
                If lineWidth > 0 Then
                    lwPl.ConstantWidth = lineWidth
                End If

            End If
        Catch ex As Exception
            bError = True
            MsgBox(ex.Message, CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle))
        End Try

        Return bError
    End Function

    ''' <summary>
    ''' Applies an item's stored properties to cadObj in a single SetProperties call; the flags in
    ''' sProps say which ones count. Layer is always applied, falling back to the figure options'
    ''' layer. Colour, transparency, linetype, linetype scale and lineweight are flagged only when
    ''' the item has a value. Returns True on error.
    ''' </summary>
    Private Function SetProperties(ByVal cadObj As CCadObject, ByVal figureItem As PMplusPropertiesDs.PropertyItemsRow) As Boolean
        Dim bError As Boolean = False
        Try
            Dim sProps As New Belnotor.Applications.PMplus.Common.EntityProperties()
            'visibility
            'layer
            If figureItem.IsVisibleNull = False Then
                sProps.Visible = True
                cadObj.Visible = figureItem.Visible
            End If

            sProps.Layer = True
            If figureItem.IsLayerNull = False Then
                cadObj.Layer = figureItem.Layer
            Else
                cadObj.Layer = m_recOptions.Layer
            End If

            'color
            If figureItem.IsColorNull = False Then
                sProps.Color = True
                cadObj.Color = figureItem.Color
            Else
                sProps.Color = False
            End If

            'transparency
            If figureItem.IsTransparencyNull = False Then
                sProps.Transparency = True
                cadObj.Transparency = figureItem.Transparency
            Else
                sProps.Transparency = False
            End If


            'linetype
            If figureItem.IsLinetypeNull = False Then
                sProps.Linetype = True
                cadObj.Linetype = figureItem.Linetype
            Else
                sProps.Linetype = False
            End If

            'linetype scale
            If figureItem.IsLinetypeScaleNull = False Then
                sProps.LinetypeScale = True
                ' Multiplied by m_factor to match the scaled geometry, so a stored 2 with factor
                ' 0.4 gives 0.8.
                cadObj.LinetypeScale = figureItem.LinetypeScale * m_factor
            Else
                sProps.LinetypeScale = False
            End If

            'Lineweight
            If figureItem.IsLinesWeightNull = False Then
                sProps.Lineweight = True
                cadObj.LinesWeight = figureItem.LinesWeight
            Else
                sProps.Lineweight = False
            End If


            cadObj.SetProperties(sProps)
            cadObj = Nothing

        Catch ex As Exception
            bError = True
            MsgBox(ex.Message, CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle))
        End Try

        Return bError
    End Function

#End Region

#End Region

End Class
