' Works with the open AutoCAD drawing through selection sets filtered on the PMplus application
' xdata. It finds viewports by their stored names, builds lookups of layouts, attribute
' definitions and application objects, and places coordinate symbols, frames and coordinate texts
' in model space. Before inserting, each Insert method loads, once per instance, the matching kind
' of existing coordinate object into a shared key-to-handle dictionary. The private Select methods
' build those keys in the same fixed-decimal form, so a hit means an object was already there when
' the lookup was loaded. Handles of the created symbols and frames are collected so
' DeleteKoordBlocks can remove them together. Several Boolean methods start at False and switch to
' True when an exception is caught, while methods that return objects or dictionaries hand back
' Nothing on failure.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Imports Belnotor.Applications.PMplus.Common

''' <summary>
''' An instance keeps its lookups and loaded flags between calls. Repeated Insert calls on one
''' instance therefore compare against the objects found on the first call without selecting again.
''' </summary>
Public Class CDrawing

#Region "Members"

  ''' <summary>
  ''' Maps viewport name to handle. GetViewportNames builds a new dictionary on each call, and the
  ''' field stays Nothing until the first call.
  ''' </summary>
  Private m_viewportNames As Dictionary(Of String, String)
  ''' <summary>
  ''' Lookup of existing coordinate objects, key to handle. SelectKoordSymbols, SelectKoordPolys
  ''' and SelectKoordTexts each add their own kind. Each Insert method loads its kind once for
  ''' this instance.
  ''' </summary>
  Private m_existsCoords As Dictionary(Of String, String) = Nothing
  ''' <summary>
  ''' Set after the first InsertKoordBlock call, so SelectKoordSymbols runs at most once per
  ''' instance; nothing in this class clears it again.
  ''' </summary>
  Private m_symbolsLoaded As Boolean = False
  ''' <summary>
  ''' Same one-time guard for SelectKoordPolys, set by the first InsertKoordCoorner call.
  ''' </summary>
  Private m_polysLoaded As Boolean = False
  ''' <summary>
  ''' Same one-time guard for SelectKoordTexts, set by the first InsertKoordTexte call.
  ''' </summary>
  Private m_textsLoaded As Boolean = False
  ''' <summary>
  ''' Handles of symbols and frames inserted by this instance, used by DeleteKoordBlocks. The first
  ''' call to any Insert method creates the list.
  ''' </summary>
  Private m_createdCoords As List(Of String) = Nothing
  ''' <summary>
  ''' Folder that holds the coordinate symbol block, resolved once from Config.Daten and the last
  ''' folder name of the selected type directory.
  ''' </summary>
  Private m_folderBlocks As String = String.Empty
  ''' <summary>
  ''' Block name of the coordinate symbol, resolved once from m_folderBlocks. SelectKoordSymbols
  ''' also uses it as a filter value, so it has to be set before that method runs.
  ''' </summary>
  Private m_coordBlock As String = String.Empty
  ''' <summary>
  ''' Five-decimal format shared by every coordinate key. For example, X 1234.5 and Y 678.123456
  ''' give P1234.50000-678.12346, so two points produce the same key only when they agree after
  ''' rounding to five decimals.
  ''' </summary>
  Private m_coordFormat As String = "0.00000"

#End Region 'Members

#Region "Properties"

  ''' <summary>
  ''' Returns the dictionary from the last GetViewportNames call, or Nothing if that method has not
  ''' run yet.
  ''' </summary>
  Public ReadOnly Property ViewportNames() As Dictionary(Of String, String)
    Get
      Return m_viewportNames
    End Get
  End Property

#End Region 'Properties

#Region "Public Methods"

  ''' <summary>
  ''' Returns a viewport name not yet used in the drawing. With defaultValue above zero it starts
  ''' from the name plus a space plus that number, otherwise from the bare name, and counts up while
  ''' the name is taken. For example, "Plan" with 1, where "Plan 1" and "Plan 2" exist, gives "Plan
  ''' 3". An empty name comes back unchanged.
  ''' </summary>
  Public Function GetDefaultViewportName(ByVal defaultName As String, _
                                         ByVal defaultValue As Integer) As String
    GetDefaultViewportName = defaultName
    If defaultName <> String.Empty Then
      ' Refreshes m_viewportNames with case-sensitive keys, so a name that differs from an
      ' existing one only in case counts as free.
      GetViewportNames()

      Dim newViewportName As String = defaultName

      ' If the lookup is missing, the bare defaultName is returned without any number, even when
      ' defaultValue is above zero.
      If Not m_viewportNames Is Nothing Then
        Dim loopValue As Integer = defaultValue

        ' With defaultValue 0 the bare name is tried first; if it is taken the loop continues with
        ' "name 1".
        If defaultValue > 0 Then
          newViewportName = defaultName & " " & loopValue.ToString
        End If

        Do While m_viewportNames.ContainsKey(newViewportName)
          loopValue += 1
          newViewportName = defaultName & " " & loopValue.ToString
        Loop
      End If

      defaultName = newViewportName
      GetDefaultViewportName = defaultName
    End If
  End Function

  ''' <summary>
  ''' Selects every VIEWPORT entity that carries PMplus xdata, in any space, because there is no
  ''' space filter. Returns Nothing if building or running the selection throws.
  ''' </summary>
  Public Function SelectAllViewports() As CSelection
    SelectAllViewports = Nothing
    Try
      ' The two arrays pair by index: the group code at each index in filterType applies to the
      ' value at the same index in filterData.
      Dim filterType(1) As Short
      Dim filterData(1) As Object
      '-------------------------
      filterType(0) = 1001 'group code for appication name
      filterType(1) = 0 'group code for object type
      filterData(0) = "PMplus"
      filterData(1) = "VIEWPORT"
      '-------------------------
      SelectAllViewports = New CSelection("_PMPLUS_PVIEWPORTSOBJS_", CSelection.SelectionMode.None, AcSelect.acSelectionSetAll, Nothing, filterType, filterData)
      SelectAllViewports.SelectObjects()
    Catch ex As Exception
      ' Callers such as GetViewportNames read Count on the result directly, so a Nothing here ends
      ' in their own exception handler and they return their failure value.
      SelectAllViewports = Nothing
    End Try
  End Function

  ''' <summary>
  ''' Case-sensitive form of the overload below.
  ''' </summary>
  Public Function GetViewportNames() As Boolean
    Return GetViewportNames(False)
  End Function

  ''' <summary>
  ''' Rebuilds m_viewportNames from each viewport's PViewportName xdata, mapping name to handle.
  ''' With uppercase the keys are upper-cased, so callers can look names up without regard to case.
  ''' The first viewport met for a name wins, later duplicates are skipped, and viewports without a
  ''' name are left out. Returns False when done and True on an exception.
  ''' </summary>
  Public Function GetViewportNames(ByVal uppercase As Boolean) As Boolean
    Try
      ' Replaced before the selection runs, so after a failure the field holds an empty or partly
      ' filled dictionary rather than the previous contents.
      m_viewportNames = New Dictionary(Of String, String)
      Dim selViewports As CSelection = SelectAllViewports()

      If selViewports.Count > 0 Then
        Dim obj As AcadObject

        For Each obj In selViewports.SelectionSet
          Dim objXDat As New CXData(obj)
          Dim vpName As String = String.Empty

          vpName = objXDat.GetXDataStrValue(CXData.eedViewportNames.PViewportName)

          If vpName <> String.Empty Then

            If uppercase Then

              If Not m_viewportNames.ContainsKey(vpName.ToUpper) Then
                m_viewportNames.Add(vpName.ToUpper, obj.Handle)
              End If

            ElseIf Not m_viewportNames.ContainsKey(vpName) Then
              m_viewportNames.Add(vpName, obj.Handle)
            End If

          End If
        Next
      End If

      GetViewportNames = False
    Catch ex As Exception
      GetViewportNames = True
    End Try

  End Function

  Public Function GetViewportObjectByHandle(ByVal handle As String) As CViewport
    Try
      Dim objXdat As New CXData(handle)
      Return objXdat.GetViewportXDataValues()
    Catch ex As Exception
      GetViewportObjectByHandle = Nothing
    End Try
  End Function

  ''' <summary>
  ''' Finds other viewports whose stored name equals vpName ignoring case and whose xdata string at
  ''' index 21 equals vpType. Returns handle mapped to layout name. The viewport with handle vpRef
  ''' is skipped, so a viewport never matches itself. Matches whose owner id is not in the layout id
  ''' list are dropped. Returns Nothing on exception.
  ''' </summary>
  Public Function GetViewportsByName(ByVal vpRef As String, _
                                     ByVal vpName As String, _
                                     ByVal vpType As String) As Dictionary(Of String, String)
    Dim layIdDict As Dictionary(Of Integer, String)
    Dim layName As String
    '------------------------------------------------------
    GetViewportsByName = New Dictionary(Of String, String)

    Try
      Dim selViewports As CSelection = SelectAllViewports()
      If selViewports.Count > 0 Then
        ' Owner id to layout name, loaded only when there is at least one viewport.
        layIdDict = VbLayoutIdListe()
        Dim obj As AcadObject

        For Each obj In selViewports.SelectionSet
          If obj.Handle <> vpRef Then

            Dim objXDat As New CXData(obj)
            Dim vpNameTemp As String = String.Empty

            vpNameTemp = objXDat.GetXDataStrValue(CXData.eedViewportNames.PViewportName)

            If vpNameTemp <> String.Empty AndAlso _
               vpNameTemp.ToUpper = vpName.ToUpper AndAlso _
               objXDat.GetXDataStrValue(21) = vpType Then

              layName = String.Empty

              ' The owner id is converted to Integer to match the keys of layIdDict.
              If layIdDict.ContainsKey(CInt(CObj(obj).OwnerID32)) Then
                layName = layIdDict(CInt(CObj(obj).OwnerID32))
              End If

              If layName <> String.Empty Then
                GetViewportsByName.Add(obj.Handle, layName)
              End If

            End If

            objXDat = Nothing
          End If
        Next
      End If

    Catch ex As Exception
      GetViewportsByName = Nothing
    End Try
  End Function

  ''' <summary>
  ''' Wraps the CLayout constructor and returns Nothing when it throws.
  ''' </summary>
  Public Function GetLayoutObjectByHandle(ByVal handle As String) As CLayout
    Try
      Return New CLayout(handle)
    Catch ex As Exception
      GetLayoutObjectByHandle = Nothing
    End Try
  End Function

  ''' <summary>
  ''' For each layout reference, builds a five-item list in fixed order: Bezeichnung, Format,
  ''' Plotrotation as text, Plotter, Plotstil. Readers index into this order. When layRefList is
  ''' Nothing, the references from VbLayoutRefListe are used. A reference that appears twice makes
  ''' Add throw, and the whole result becomes Nothing.
  ''' </summary>
  Public Function GetLayoutObjectDictionary(ByVal layRefList As List(Of String)) As Dictionary(Of String, List(Of String))
    Dim layRef As String
    Dim layRefItems As List(Of String)
    Dim layRefOject As CLayout
    '------------------------------------------------------
    GetLayoutObjectDictionary = New Dictionary(Of String, List(Of String))

    Try
      If layRefList Is Nothing Then layRefList = VbLayoutRefListe()

      If Not layRefList Is Nothing Then

        For Each layRef In layRefList
          layRefOject = New CLayout(layRef)
          layRefItems = New List(Of String)

          layRefItems.Add(layRefOject.Bezeichnung)
          layRefItems.Add(layRefOject.Format)
          layRefItems.Add(layRefOject.Plotrotation.ToString)
          layRefItems.Add(layRefOject.Plotter)
          layRefItems.Add(layRefOject.Plotstil)

          GetLayoutObjectDictionary.Add(layRef, layRefItems)
        Next

      End If

    Catch ex As Exception
      GetLayoutObjectDictionary = Nothing
    End Try
  End Function

  ''' <summary>
  ''' Zooms to the combined box of the visible viewport model polylines, widened on each side by
  ''' 12.5 percent of its width and height. For example, a box from (0,0) to (800,400) becomes
  ''' (-100,-50) to (900,450). Returns the VbZoomWindow result, or True on exception, including when
  ''' no box could be computed.
  ''' </summary>
  Public Function ZoomWindowByPolylineModelExtensions() As Boolean
    ZoomWindowByPolylineModelExtensions = False

    Try
      Dim polylineKoordinaten As CKoordinaten = GetPolylineModelExtensions()
      Dim diffOffsetX As Double = Math.Abs(polylineKoordinaten.KoordinateA.X - polylineKoordinaten.KoordinateB.X) * 0.125
      Dim diffOffsetY As Double = Math.Abs(polylineKoordinaten.KoordinateA.Y - polylineKoordinaten.KoordinateB.Y) * 0.125

      ' Treats KoordinateA as the minimum corner and KoordinateB as the maximum corner, which is
      ' how GetPolylineModelExtensions builds the box.
      polylineKoordinaten.KoordinateA.X -= diffOffsetX
      polylineKoordinaten.KoordinateB.X += diffOffsetX
      polylineKoordinaten.KoordinateA.Y -= diffOffsetY
      polylineKoordinaten.KoordinateB.Y += diffOffsetY

      Return VbZoomWindow(polylineKoordinaten)
    Catch ex As Exception
      ZoomWindowByPolylineModelExtensions = True
    End Try
  End Function

  ''' <summary>
  ''' Merges the Bounding boxes of the model polylines of the PMplus viewports into one box, with A
  ''' as the minimum corner and B as the maximum. Only viewports whose polyline exists and is
  ''' visible are counted. The first match seeds the box and later ones can only extend it. With no
  ''' match the result is a new CKoordinaten, and on exception it is Nothing.
  ''' </summary>
  Public Function GetPolylineModelExtensions() As CKoordinaten

    GetPolylineModelExtensions = New CKoordinaten

    Try
      Dim isFirst As Boolean = True
      Dim selViewports As CSelection = SelectAllViewports()

      If selViewports.Count > 0 Then
        Dim obj As AcadObject

        For Each obj In selViewports.SelectionSet
          Dim userXDat As New CXData(obj.Handle)
          Dim vp As CViewport = userXDat.GetViewportXDataValues

          If vp.PolylineModel IsNot Nothing AndAlso _
             vp.PolylineModel.Polyline IsNot Nothing AndAlso _
             vp.PolylineModel.Visible Then

            ' The first-match flag keeps the values of the initial CKoordinaten out of the min/max
            ' comparisons.
            If isFirst Then
              GetPolylineModelExtensions = vp.PolylineModel.Bounding
              isFirst = False
            Else
              Dim poly As CKoordinaten = vp.PolylineModel.Bounding

              ' Each corner component is compared on its own. For example, boxes (0,0)-(10,10) and
              ' (5,-3)-(12,8) merge to (0,-3)-(12,10).
              If poly.KoordinateA.X < GetPolylineModelExtensions.KoordinateA.X Then
                GetPolylineModelExtensions.KoordinateA.X = poly.KoordinateA.X
              End If

              If poly.KoordinateA.Y < GetPolylineModelExtensions.KoordinateA.Y Then
                GetPolylineModelExtensions.KoordinateA.Y = poly.KoordinateA.Y
              End If

              If poly.KoordinateB.X > GetPolylineModelExtensions.KoordinateB.X Then
                GetPolylineModelExtensions.KoordinateB.X = poly.KoordinateB.X
              End If

              If poly.KoordinateB.Y > GetPolylineModelExtensions.KoordinateB.Y Then
                GetPolylineModelExtensions.KoordinateB.Y = poly.KoordinateB.Y
              End If
            End If
          End If
        Next
      End If
    Catch ex As Exception
      GetPolylineModelExtensions = Nothing
    End Try
  End Function

  ''' <summary>
  ''' Inserts the coordinate symbol block at the point, scaled by KoordSymbFaktor, unless the
  ''' point's key is already in the lookup. returnAction becomes 1 after a new insert and 2 when an
  ''' existing symbol had a different X factor and was rescaled; otherwise it is not touched, so
  ''' callers must preset it. Returns the InsertBlock result when inserting, False when nothing was
  ''' inserted, and True on exception.
  ''' </summary>
  Public Function InsertKoordBlock(ByVal insPntX As Double, _
                                   ByVal insPntY As Double, _
                                   ByRef returnAction As Int16) As Boolean
    InsertKoordBlock = False

    Try
      Dim insPoint As New CKoordinate(insPntX, insPntY)
      Dim scale As Double = Def.Optionen.KoordSymbFaktor

      'check if create once and if TRUE create list
      If m_createdCoords Is Nothing Then
        m_createdCoords = New List(Of String)
      End If

      'set block folder if not exists
      If m_folderBlocks = String.Empty Then
        ' Selects the coordinate symbol type, whose Verzeichnis supplies the folder name placed
        ' under Config.Daten.
        Def.SelectTypen(CDefaultValues.DefTyp.Koordinatensymbol)
        m_folderBlocks = IO.Path.Combine(Config.Daten, _
                                         Utils.GetLastFolderName(Def.Typen.Verzeichnis))
      End If

      'always check/set block - current user can change OPTION on CAD runtime
      If m_coordBlock = String.Empty Then
        m_coordBlock = VbGetKoordSymbolName(m_folderBlocks)
      End If

      'if exists coords symbols not loaded select all exists coords symbols
      If Not m_symbolsLoaded Then
        ' Runs after m_coordBlock is set, because the symbol selection filters on that block name.
        SelectKoordSymbols()
        m_symbolsLoaded = True
      End If

      ' For example, point (1000, 2000.5) gives P1000.00000-2000.50000, the same form
      ' SelectKoordSymbols builds from insertion points.
      Dim coordKey As String = "P" & insPoint.X.ToString(m_coordFormat) & _
                               "-" & insPoint.Y.ToString(m_coordFormat)

      ' The lookup holds the symbols found when it was loaded. Handles created here go only to
      ' m_createdCoords.
      If Not m_existsCoords.ContainsKey(coordKey) Then
        'insert new COORD-symbol
        Dim insBlock As New CBlock

        ' Uniform scale on all three axes, rotation 0.
        InsertKoordBlock = insBlock.InsertBlock(m_folderBlocks, _
                                                m_coordBlock, _
                                                insPoint.Point, _
                                                scale, _
                                                scale, _
                                                scale, _
                                                0)

        If insBlock.BlockRef IsNot Nothing Then
          returnAction = 1

          ' Type and parent are assigned before the CXData below is built from the block. That
          ' CXData instance is only constructed and then dropped, so any effect comes from its
          ' constructor.
          insBlock.EEDType = CXData.EEDType.Koordinatensymbol
          insBlock.ParentRef = "Model"

          Dim objXdat As New CXData(insBlock)
          objXdat = Nothing 'DISPOSE;

          ' Recorded so DeleteKoordBlocks can remove this symbol later.
          m_createdCoords.Add(insBlock.Handle)
          insBlock.Layer = Def.Optionen.KoordSymbLayer
        End If
      Else
        'update scale of COORD-Symbol if new scale is set
        Dim oldBlock As New CBlock(m_existsCoords(coordKey))

        ' Only the X factor is compared. When it matches, the symbol's layer and returnAction stay
        ' unchanged.
        If oldBlock.FactorX <> scale Then
          oldBlock.Factor = scale
          oldBlock.Layer = Def.Optionen.KoordSymbLayer
          returnAction = 2
        End If
      End If

    Catch ex As Exception
      InsertKoordBlock = True
    End Try
  End Function

  ''' <summary>
  ''' Creates a closed polyline from the point and the distance given twice, on the KoordSymbLayer,
  ''' unless a frame with the same point and distance is in the lookup. The key appends the
  ''' distance, for example (10, 20) with 5 gives P10.00000-20.00000-5.00000. returnAction becomes 1
  ''' when a polyline was created. Returns True only on exception.
  ''' </summary>
  Public Function InsertKoordCoorner(ByVal insPntX As Double, _
                                     ByVal insPntY As Double, _
                                     ByVal distance As Double, _
                                     ByRef returnAction As Int16) As Boolean
    InsertKoordCoorner = False

    Try
      Dim insPoint As New CKoordinate(insPntX, insPntY)

      'check if create once and if TRUE create list
      If m_createdCoords Is Nothing Then
        m_createdCoords = New List(Of String)
      End If

      'if exists coords frames not loaded select all exists coords frames
      If Not m_polysLoaded Then
        SelectKoordPolys()
        m_polysLoaded = True
      End If

      ' Must match the key SelectKoordPolys builds from an existing frame's base point and its
      ' bounding width.
      Dim coordKey As String = "P" & insPoint.X.ToString(m_coordFormat) & _
                               "-" & insPoint.Y.ToString(m_coordFormat) & _
                               "-" & distance.ToString(m_coordFormat)

      If Not m_existsCoords.ContainsKey(coordKey) Then
        'insert new COORD-coorner
        Dim insPoly As New CPolyline(insPoint, distance, distance)
        insPoly.AddPolyline(False)

        If Not insPoly.Polyline Is Nothing Then
          returnAction = 1
        End If

        insPoly.Closed = True
        insPoly.Layer = Def.Optionen.KoordSymbLayer

        ' The handle is recorded even when Polyline came back Nothing and returnAction was left
        ' unset.
        m_createdCoords.Add(insPoly.Handle)

        ' Type and parent are set before the CXData below is constructed from insPoly and dropped
        ' at once.
        insPoly.EEDType = CXData.EEDType.Koordinatenrahmen
        insPoly.ParentRef = "Model"

        Dim objXdat As New CXData(insPoly)
        objXdat = Nothing 'DISPOSE;
      End If

    Catch ex As Exception
      InsertKoordCoorner = True
    End Try
  End Function

  ''' <summary>
  ''' Labels an existing block reference with its insertion X (the Rw text) and Y (the Hw text).
  ''' Each text goes to one of four positions chosen by posRw or posHw, with -1 meaning no text, and
  ''' is offset by the KoordTextAU and KoordTextAL options. With rotationRw the Rw text turns 270
  ''' degrees instead of 90. A new text replaces one already stored for the same block under RW_ or
  ''' HW_ plus its handle: the old text is deleted and the flag becomes 2 instead of 1. Returns True
  ''' only on exception.
  ''' </summary>
  Public Function InsertKoordTexte _
    (ByVal baseObjRef As String, _
     ByVal posRw As Int16, _
     ByVal posHw As Int16, _
     ByVal rotationRw As Boolean, _
     ByRef returnActionRw As Int16, _
     ByRef returnActionHw As Int16) As Boolean
    InsertKoordTexte = False

    Try
      'check if create once and if TRUE create list
      If m_createdCoords Is Nothing Then
        m_createdCoords = New List(Of String)
      End If

      'if exists coords texts not loaded select all exists coords texts
      If Not m_textsLoaded Then
        SelectKoordTexts()
        m_textsLoaded = True
      End If

      'DIM DEFAULT VALUES;
      Dim insPntObject As Object = _
          CType(VbHandleToObject(baseObjRef), AcadBlockReference).InsertionPoint

      ' Both text points start at the insertion point, which stays the text position for a code
      ' above 3.
      Dim insPointRw As New CKoordinate(insPntObject(0), insPntObject(1))
      Dim insPointHw As New CKoordinate(insPntObject(0), insPntObject(1))
      Dim insPointAlignmentRw As AcAlignment = AcAlignment.acAlignmentTopLeft
      Dim insPointAlignmentHw As AcAlignment = AcAlignment.acAlignmentBottomLeft
      ' 90 degrees in radians, about 1.5708, the default angle of the Rw text.
      Dim textAngle As Double = 90 * Math.PI / 180

      '/** 
      ' * COORD-text Rechtswert 
      ' * preset if not rotation
      ' */
      If rotationRw = False Then
        ' Without rotation, the Rw point adds KoordTextAU to X and KoordTextAL to Y, with signs
        ' per code: 0 (+,+), 1 (+,-), 2 (-,-), 3 (-,+). For example, insertion (100, 200) with AU
        ' 2 and AL 1 and code 1 gives (102, 199), aligned top right.
        Select Case posRw
          Case -1 '/** kein KOORD-Text Rechtswert*/

          Case 0
            insPointAlignmentRw = AcAlignment.acAlignmentTopLeft
            insPointRw = New CKoordinate(insPntObject(0) + Def.Optionen.KoordTextAU, _
                                         insPntObject(1) + Def.Optionen.KoordTextAL)

          Case 1
            insPointAlignmentRw = AcAlignment.acAlignmentTopRight
            insPointRw = New CKoordinate(insPntObject(0) + Def.Optionen.KoordTextAU, _
                                         insPntObject(1) - Def.Optionen.KoordTextAL)

          Case 2
            insPointAlignmentRw = AcAlignment.acAlignmentBottomRight
            insPointRw = New CKoordinate(insPntObject(0) - Def.Optionen.KoordTextAU, _
                                         insPntObject(1) - Def.Optionen.KoordTextAL)

          Case 3
            insPointAlignmentRw = AcAlignment.acAlignmentBottomLeft
            insPointRw = New CKoordinate(insPntObject(0) - Def.Optionen.KoordTextAU, _
                                         insPntObject(1) + Def.Optionen.KoordTextAL)
        End Select

      Else
        '/** COORD-text Rechtswert Rotation 270°**/
        textAngle = 270 * Math.PI / 180

        ' Same offsets as the unrotated case. Only the alignments differ, to suit a text turned
        ' 270 degrees.
        Select Case posRw
          Case -1 '/** kein KOORD-Text Rechtswert*/

          Case 0
            insPointAlignmentRw = AcAlignment.acAlignmentBottomRight
            insPointRw = New CKoordinate(insPntObject(0) + Def.Optionen.KoordTextAU, _
                                         insPntObject(1) + Def.Optionen.KoordTextAL)

          Case 1
            insPointAlignmentRw = AcAlignment.acAlignmentBottomLeft
            insPointRw = New CKoordinate(insPntObject(0) + Def.Optionen.KoordTextAU, _
                                         insPntObject(1) - Def.Optionen.KoordTextAL)

          Case 2
            insPointAlignmentRw = AcAlignment.acAlignmentTopRight
            insPointRw = New CKoordinate(insPntObject(0) - Def.Optionen.KoordTextAU, _
                                         insPntObject(1) - Def.Optionen.KoordTextAL)

          Case 3
            insPointAlignmentRw = AcAlignment.acAlignmentTopLeft
            insPointRw = New CKoordinate(insPntObject(0) - Def.Optionen.KoordTextAU, _
                                         insPntObject(1) + Def.Optionen.KoordTextAL)
        End Select
      End If

      '/** COORD-text Hochwert*/
      Select Case posHw
        ' The Hw text swaps the two options: KoordTextAL shifts X and KoordTextAU shifts Y, with
        ' the same sign pattern per code.
        Case -1 '/** kein KOORD-Text Hochwert*/
          'ignore

        Case 0
          insPointAlignmentHw = AcAlignment.acAlignmentBottomLeft
          insPointHw = New CKoordinate(insPntObject(0) + Def.Optionen.KoordTextAL, _
                                       insPntObject(1) + Def.Optionen.KoordTextAU)

        Case 1
          insPointAlignmentHw = AcAlignment.acAlignmentTopLeft
          insPointHw = New CKoordinate(insPntObject(0) + Def.Optionen.KoordTextAL, _
                                       insPntObject(1) - Def.Optionen.KoordTextAU)

        Case 2
          insPointAlignmentHw = AcAlignment.acAlignmentTopRight
          insPointHw = New CKoordinate(insPntObject(0) - Def.Optionen.KoordTextAL, _
                                       insPntObject(1) - Def.Optionen.KoordTextAU)

        Case 3
          insPointAlignmentHw = AcAlignment.acAlignmentBottomRight
          insPointHw = New CKoordinate(insPntObject(0) - Def.Optionen.KoordTextAL, _
                                       insPntObject(1) + Def.Optionen.KoordTextAU)
      End Select

      '/*****************************/
      '/* COORD-text Rechtswert*/
      '/*****************************/
      If posRw > -1 Then
        ' Any code above -1 inserts a text, so a code above 3 places it at the unshifted insertion
        ' point with the default alignment.
        Dim insText As New CText

        ' The text is the insertion X, formatted by GetCoordValue.
        insText.AddText(GetCoordValue(insPntObject(0)), _
                        insPointRw, _
                        True, _
                        Def.Optionen.KoordTextLayer, _
                        Def.Optionen.KoordTextHoe, _
                        textAngle, _
                        insPointAlignmentRw)

        insText.EEDType = CXData.EEDType.Koordinatentexte
        insText.ParentRef = baseObjRef

        Dim objXdat As New CXData(insText)
        objXdat = Nothing 'DISPOSE;
        returnActionRw = 1

        ' An older text for this block is deleted only after the new one has been added, so a
        ' failure while adding keeps the old text in the drawing.
        Dim koordKey As String = "RW_" & baseObjRef

        If m_existsCoords.ContainsKey(koordKey) Then
          VbDeleteObjectByRef(m_existsCoords(koordKey))
          returnActionRw = 2
        End If
      End If

      '/*****************************/
      '/* COORD-text Hochwert*/
      '/*****************************/
      If posHw > -1 Then
        Dim insText As New CText

        ' The text is the insertion Y, formatted by GetCoordValue, at angle 0. SelectKoordTexts
        ' relies on that angle to file it under HW_.
        insText.AddText(GetCoordValue(insPntObject(1)), _
                        insPointHw, _
                        True, _
                        Def.Optionen.KoordTextLayer, _
                        Def.Optionen.KoordTextHoe, _
                        0, _
                        insPointAlignmentHw)

        insText.EEDType = CXData.EEDType.Koordinatentexte
        insText.ParentRef = baseObjRef

        Dim objXdat As New CXData(insText)
        objXdat = Nothing 'DISPOSE;
        returnActionHw = 1

        ' Same key form SelectKoordTexts gives to texts with zero rotation.
        Dim koordKey As String = "HW_" & baseObjRef

        If m_existsCoords.ContainsKey(koordKey) Then
          VbDeleteObjectByRef(m_existsCoords(koordKey))
          returnActionHw = 2
        End If
      End If

    Catch ex As Exception
      InsertKoordTexte = True
    End Try
  End Function

  ''' <summary>
  ''' Deletes all handles collected by InsertKoordBlock and InsertKoordCoorner and returns the count
  ''' from VbDeleteObjectsByRefs. Returns 0 when no Insert method has run on this instance.
  ''' </summary>
  Public Function DeleteKoordBlocks() As Integer
    DeleteKoordBlocks = 0
    If Not m_createdCoords Is Nothing Then DeleteKoordBlocks = VbDeleteObjectsByRefs(m_createdCoords)
  End Function

  ''' <summary>
  ''' Draws a circle of radius 35 at the point and reads map information for a name built from the
  ''' fixed prefix and mapR. It then writes the name from GetMapName(1, 1, True) as text of height
  ''' 25 at the same point.
  ''' </summary>
  Public Function TestCirc(ByVal pnt() As Double, ByVal mapT As MapTools, ByVal mapR As String) As Boolean
    Dim insPoint As New CKoordinate(pnt(0), pnt(1))
    AcadDoc.ModelSpace.AddCircle(insPoint.Point, 35)
    Dim result As String = ""
    mapT.ReadMapInfos("Karte &_5_2_4_-_" & mapR, True)
    result = mapT.GetMapName(1, 1, True)
    AcadDoc.ModelSpace.AddText(result, insPoint.Point, 25)

  End Function

#End Region 'Public Methods

#Region "Private Methods"

  ''' <summary>
  ''' Rounds to KoordTextNK decimals, then drops the first KoordTextStart - 1 characters. For
  ''' example, 5432101.2345 with 2 decimals and start 3 gives "32101.23". If the start index falls
  ''' outside the string, Substring throws and the plain unrounded ToString is returned.
  ''' </summary>
  Private Function GetCoordValue(ByVal coordValue As Double) As String
    GetCoordValue = coordValue.ToString

    Try
      GetCoordValue = Math.Round(coordValue, Def.Optionen.KoordTextNK).ToString.Substring(Def.Optionen.KoordTextStart - 1)
    Catch ex As Exception
    End Try
  End Function

  ''' <summary>
  ''' Adds to the lookup each PMplus LWPOLYLINE in model space whose xdata type is
  ''' Koordinatenrahmen, keyed by base point and side. A frame whose bounding box is not exactly
  ''' square gets side -1, so it matches only a call to InsertKoordCoorner with distance -1. Returns
  ''' True on exception.
  ''' </summary>
  Private Function SelectKoordPolys() As Boolean
    SelectKoordPolys = False

    Try
      ' Shared with SelectKoordSymbols and SelectKoordTexts; whichever of the three runs first
      ' creates it.
      If m_existsCoords Is Nothing Then m_existsCoords = New Dictionary(Of String, String)

      Dim selectExists As CSelection = Nothing
      ' Three index-paired filters: application PMplus, entity LWPOLYLINE, space Model.
      Dim selFilterType(2) As Int16
      Dim selFilterData(2) As Object
      '-------------------------
      selFilterType(0) = 1001 'group code for appication name
      selFilterType(1) = 0 'group code for object type
      selFilterType(2) = 410 'group code for space
      selFilterData(0) = "PMplus" 'data type for application. name
      selFilterData(1) = "LWPOLYLINE" 'data Type for object type
      selFilterData(2) = "Model"
      '-------------------------
      selectExists = New CSelection("_PMPLUS_MODELKOORDPOLYOBJS_", _
                                    CSelection.SelectionMode.None, _
                                    AcSelect.acSelectionSetAll, _
                                    Nothing, _
                                    selFilterType, _
                                    selFilterData)
      selectExists.FilterTypeObject = selFilterType
      selectExists.FilterDataObject = selFilterData
      selectExists.SelectMode = CSelection.SelectionMode.None
      selectExists.SelectAc = AcSelect.acSelectionSetAll
      selectExists.SelectObjects()

      If Not selectExists Is Nothing AndAlso selectExists.SelectionSet.Count > 0 Then
        Dim exCad As AcadObject

        For Each exCad In selectExists.SelectionSet
          Dim exCoord As New CPolyline(exCad.Handle)
          Dim exUXD As New CXData(exCad.Handle, True)

          If exUXD.TypeNr = CXData.eedTypen.Koordinatenrahmen Then
            'BB by polyline
            Dim distance As Double = -1
            Dim bb As CKoordinaten = exCoord.Bounding

            ' Exact equality of two doubles, so a frame whose sides differ by any rounding gets
            ' -1.
            If bb.Width = bb.Height Then
              distance = bb.Width
            End If

            ' The key point is the polyline's base point, which must equal the point
            ' InsertKoordCoorner was given for the keys to match.
            Dim pnt As CKoordinate = exCoord.GetBasePoint
            Dim koordKey As String = "P" & pnt.X.ToString(m_coordFormat) & _
                                     "-" & pnt.Y.ToString(m_coordFormat) & _
                                     "-" & distance.ToString(m_coordFormat)

            ' The first handle per key wins. Further frames with the same key stay out of the
            ' lookup.
            If Not m_existsCoords.ContainsKey(koordKey) Then
              m_existsCoords.Add(koordKey, exCad.Handle)
            End If
          End If
        Next
      End If

    Catch ex As Exception
      SelectKoordPolys = True
    End Try
  End Function

  ''' <summary>
  ''' Adds to the lookup each model-space PMplus reference of block m_coordBlock whose xdata type is
  ''' Koordinatensymbol. The key is the insertion X and Y, in the same form InsertKoordBlock builds.
  ''' Returns True on exception.
  ''' </summary>
  Private Function SelectKoordSymbols() As Boolean
    SelectKoordSymbols = False

    Try
      If m_existsCoords Is Nothing Then m_existsCoords = New Dictionary(Of String, String)

      Dim selectExists As CSelection = Nothing
      Dim selFilterType(3) As Int16
      Dim selFilterData(3) As Object
      '-------------------------
      selFilterType(0) = 1001 'group code for appication name
      selFilterType(1) = 0 'group code for object type
      ' InsertKoordBlock sets m_coordBlock before calling this method, so the block-name filter
      ' has a value.
      selFilterType(2) = 2 'group code for block name
      selFilterType(3) = 410 'group code for space
      selFilterData(0) = "PMplus" 'data type for application. name
      selFilterData(1) = "INSERT" 'data Type for object type
      selFilterData(2) = m_coordBlock
      selFilterData(3) = "Model"
      '-------------------------
      selectExists = New CSelection("_PMPLUS_MODELKOORDSYMBOBJS_", _
                                    CSelection.SelectionMode.None, _
                                    AcSelect.acSelectionSetAll, _
                                    Nothing, _
                                    selFilterType, _
                                    selFilterData)
      selectExists.FilterTypeObject = selFilterType
      selectExists.FilterDataObject = selFilterData
      selectExists.SelectMode = CSelection.SelectionMode.None
      selectExists.SelectAc = AcSelect.acSelectionSetAll
      selectExists.SelectObjects()

      If Not selectExists Is Nothing AndAlso selectExists.SelectionSet.Count > 0 Then
        Dim exCad As AcadObject

        For Each exCad In selectExists.SelectionSet
          Dim exBlock As New CBlock(exCad.Handle)
          Dim exUBL As New CXData(exCad.Handle, True)

          If exUBL.TypeNr = CXData.eedTypen.Koordinatensymbol Then
            ' Only X and Y of the insertion point go into the key; Z is ignored.
            Dim pntObj As Object = exBlock.BlockRef.InsertionPoint
            Dim pntX As Double = pntObj(0)
            Dim pntY As Double = pntObj(1)
            Dim coordKey As String = "P" & pntX.ToString(m_coordFormat) & _
                                     "-" & pntY.ToString(m_coordFormat)

            ' When several symbols sit at the same point after rounding, only the first handle is
            ' kept, and only that one can be rescaled by InsertKoordBlock.
            If Not m_existsCoords.ContainsKey(coordKey) Then
              m_existsCoords.Add(coordKey, exCad.Handle)
            End If
          End If
        Next
      End If

    Catch ex As Exception
      SelectKoordSymbols = True
    End Try
  End Function

  ''' <summary>
  ''' Adds model-space PMplus texts whose xdata type is Koordinatentexte and that have a parent
  ''' reference, keyed RW_ or HW_ plus the parent handle. Texts without a parent are skipped.
  ''' Returns True on exception.
  ''' </summary>
  Private Function SelectKoordTexts() As Boolean
    SelectKoordTexts = False

    Try
      If m_existsCoords Is Nothing Then m_existsCoords = New Dictionary(Of String, String)

      Dim selectExists As CSelection = Nothing
      Dim selFilterType(2) As Int16
      Dim selFilterData(2) As Object
      '-------------------------
      selFilterType(0) = 1001 'group code for appication name
      selFilterType(1) = 0 'group code for object type
      selFilterType(2) = 410 'group code for space
      selFilterData(0) = "PMplus" 'data type for application. name
      selFilterData(1) = "TEXT" 'data Type for object type
      selFilterData(2) = "Model"
      '-------------------------
      selectExists = New CSelection("_PMPLUS_MODELKOORDTEXTOBJS_", _
                                    CSelection.SelectionMode.None, _
                                    AcSelect.acSelectionSetAll, _
                                    Nothing, _
                                    selFilterType, _
                                    selFilterData)
      selectExists.FilterTypeObject = selFilterType
      selectExists.FilterDataObject = selFilterData
      selectExists.SelectMode = CSelection.SelectionMode.None
      selectExists.SelectAc = AcSelect.acSelectionSetAll
      selectExists.SelectObjects()

      If Not selectExists Is Nothing AndAlso selectExists.SelectionSet.Count > 0 Then
        Dim exCad As AcadObject
        Dim exText As CText

        For Each exCad In selectExists.SelectionSet
          Dim exXDat As New CXData(exCad.Handle, True)

          If exXDat.TypeNr = CXData.eedTypen.Koordinatentexte Then
            exText = exXDat.GetTextXDataValues

            If exText.ParentRef <> String.Empty Then
              exText.TextObj = exCad

              Dim coordKey As String = "HW_" & exText.ParentRef

              ' Any non-zero rotation counts as RW_. This matches InsertKoordTexte, which sets Rw
              ' texts to 90 or 270 degrees and Hw texts to 0.
              If exText.Rotation <> 0 Then
                coordKey = "RW_" & exText.ParentRef
              End If

              ' When several texts share a key, only the first handle is kept, so only that one is
              ' deleted when InsertKoordTexte replaces the text.
              If Not m_existsCoords.ContainsKey(coordKey) Then
                m_existsCoords.Add(coordKey, exCad.Handle)
              End If
            End If
          End If
        Next
      End If

    Catch ex As Exception
      SelectKoordTexts = True
    End Try
  End Function

  ''' <summary>
  ''' Selects all PMplus TEXT entities in model space, whatever their xdata type. Returns Nothing on
  ''' failure.
  ''' </summary>
  Private Function SelectAllModelTexts() As CSelection
    SelectAllModelTexts = Nothing

    Try
      '-------------------------
      Dim selectFilterType(2) As Int16
      Dim selectFilterData(2) As Object
      '-------------------------
      selectFilterType(0) = 1001 'group code for appication name
      selectFilterType(1) = 0 'group code for object type
      selectFilterType(2) = 410 'group code for space
      selectFilterData(0) = "PMplus"
      selectFilterData(1) = "TEXT"
      selectFilterData(2) = "Model"
      '-------------------------
      SelectAllModelTexts = New CSelection("_PMPLUS_MODELTEXTOBJS_", _
                                           CSelection.SelectionMode.None, _
                                           AcSelect.acSelectionSetAll, _
                                           Nothing, _
                                           selectFilterType, _
                                           selectFilterData)
      SelectAllModelTexts.SelectObjects()
    Catch ex As Exception
      SelectAllModelTexts = Nothing
    End Try
  End Function

  ''' <summary>
  ''' Assigns the PlanBezGroesse height to each PMplus model text. If the text refers to a viewport
  ''' that still resolves, it also rewrites the text with that viewport's name. Coordinate texts
  ''' match the same filter and are included. A failure on one text stops the loop for all remaining
  ''' texts and returns True.
  ''' </summary>
  Public Function UpdateAllModelTexts() As Boolean
    UpdateAllModelTexts = False

    Try
      Dim selModelTexts As CSelection = SelectAllModelTexts() 'select all kind of objects
      Dim modelText As AcadObject
      Dim uxd As CXData

      If selModelTexts.Count <> 0 Then
        For Each modelText In selModelTexts.SelectionSet
          uxd = New CXData(modelText.Handle)

          Dim modelTextValues As CText = uxd.GetTextXDataValues
          'update kind of model texts to global values
          modelTextValues.Height = Def.Optionen.PlanBezGroesse

          ' The second check skips texts whose stored viewport handle no longer resolves to an
          ' object.
          If modelTextValues.ViewportRef <> String.Empty AndAlso VbHandleToObject(modelTextValues.ViewportRef) IsNot Nothing Then
            Dim uvp As New CXData(modelTextValues.ViewportRef)
            Dim vp As CViewport = uvp.GetViewportXDataValues
            Dim modelTextKoordinate As CKoordinate = vp.GetModelTextKoordinate

            ' Without a model text point only the string is replaced; otherwise UpdateText also
            ' moves the text to that point.
            If modelTextKoordinate Is Nothing Then
              modelTextValues.TextString = vp.PViewportName
            Else
              modelTextValues.UpdateText(vp.PViewportName, modelTextKoordinate)
            End If
          End If
        Next
      End If
    Catch ex As Exception
      UpdateAllModelTexts = True
    End Try
  End Function

  ''' <summary>
  ''' Switches to model space and gets a polyline handle from VbGetEntity. It then activates the
  ''' layout named by the polyline's ParentRef and updates that polyline's viewport and plan
  ''' polylines. An empty handle does nothing. Returns True on exception.
  ''' </summary>
  Public Function UpdateViewportByPolyline() As Boolean
    UpdateViewportByPolyline = False

    Try
      'change view to Model
      VbSetActiveSpace(True)

      Dim polyHandle As String = VbGetEntity(2001, 2001, 2001, "AcDbPolyline")

      If polyHandle <> String.Empty Then
        Dim polyXDat As New CXData(polyHandle)
        Dim objPoly As CPolyline = polyXDat.GetPolylineXDataValues
        ' ParentRef is used as a layout handle. The layout is activated first, and the viewport
        ' updates run after it.
        Dim modelName As String = objPoly.ParentRef

        'set to paper space 
        LayoutObj.SetActiveLayoutByHandle(modelName)

        'and call update viewport with polyline information
        LayoutObj.UpdateByPolyline(objPoly.ViewportRef, False)
        LayoutObj.UpdateByPolyline(objPoly.ViewportRef, False)
        ' Runs after both viewport updates, for the same viewport reference.
        LayoutObj.SetViewportPlanPolylines(objPoly.ViewportRef)

        objPoly = Nothing
      End If
    Catch ex As Exception
      UpdateViewportByPolyline = True
    End Try
  End Function

  ''' <summary>
  ''' Computes reference points for the eight rectangles around one rectangle at mapPoint of size
  ''' mapWidth by mapHeight. Neighbours overlap by mapLapX and mapLapY and are turned by mapAngle
  ''' about mapPoint. Keys are C for mapPoint itself, then N, NO, O, SO, S, SW, W and NW. Each point
  ''' is the GetBasePoint of a temporary rotated polyline. The result is Nothing on any failure.
  ''' </summary>
  Public Function GetBesideMapPoints(ByVal mapPoint As CKoordinate, _
                                     ByVal mapWidth As Double, _
                                     ByVal mapHeight As Double, _
                                     ByVal mapAngle As Double, _
                                     ByVal mapLapX As Double, _
                                     ByVal mapLapY As Double) As Dictionary(Of String, Double())
    '************************************************************************************
    Dim dictPoint As Dictionary(Of String, Double()) = New Dictionary(Of String, Double())
    Dim polyTemp As CPolyline = Nothing
    '************************************************************************************
    Try
      Dim actPoint As Double() = {mapPoint.X, mapPoint.Y}
      ' C is stored unrotated, since mapPoint is the centre of rotation and does not move.
      dictPoint.Add("C", actPoint)

      ' Example for N, unrotated: mapPoint (0,0), size 100 by 50, mapLapY 5 gives corners (0,45),
      ' (0,95), (100,95), (100,45), the rectangle moved up by the height less the overlap.
      Dim polyPointList As List(Of CKoordinate) = New List(Of CKoordinate)
      'temp polyline for calculating
      'ADD POLYLINE WITH POINT - COORDINATES FOR NORTH ==========
      polyPointList.Add(New CKoordinate(mapPoint.X, mapPoint.Y + mapHeight - mapLapY))
      polyPointList.Add(New CKoordinate(mapPoint.X, mapPoint.Y + (mapHeight * 2) - mapLapY))
      polyPointList.Add(New CKoordinate(mapPoint.X + mapWidth, mapPoint.Y + (mapHeight * 2) - mapLapY))
      polyPointList.Add(New CKoordinate(mapPoint.X + mapWidth, mapPoint.Y + mapHeight - mapLapY))

      ' A single polyline is created here and reused for all neighbours by replacing PointList and
      ' calling UpdateCoordinates.
      polyTemp = New CPolyline(polyPointList)
      polyTemp.AddPolyline(False)
      polyTemp.Visible = False
      ' Every neighbour uses the same angle and centre, so the whole ring of rectangles turns as
      ' one around mapPoint.
      polyTemp.RotatePolyline(mapPoint, mapAngle)

      ' Read after rotating, so the stored point is already turned by mapAngle.
      actPoint = {polyTemp.GetBasePoint.X, polyTemp.GetBasePoint.Y}
      dictPoint.Add("N", actPoint)

      'ADD POLYLINE WITH POINT - COORDINATES FOR NORTH-EAST =====
      polyPointList = New List(Of CKoordinate)
      polyPointList.Add(New CKoordinate _
                        (mapPoint.X + mapWidth - mapLapX, mapPoint.Y + mapHeight - mapLapY))

      polyPointList.Add(New CKoordinate _
                        (mapPoint.X + mapWidth - mapLapX, mapPoint.Y + (mapHeight * 2) - mapLapY))

      polyPointList.Add(New CKoordinate _
                        (mapPoint.X + (mapWidth * 2) - mapLapX, mapPoint.Y + (mapHeight * 2) - mapLapY))

      polyPointList.Add(New CKoordinate _
                        (mapPoint.X + (mapWidth * 2) - mapLapX, mapPoint.Y + mapHeight - mapLapY))

      ' Each neighbour repeats this order: set PointList, call UpdateCoordinates, then rotate, and
      ' only then read the base point.
      polyTemp.PointList = polyPointList
      polyTemp.UpdateCoordinates()
      polyTemp.RotatePolyline(mapPoint, mapAngle)

      actPoint = {polyTemp.GetBasePoint.X, polyTemp.GetBasePoint.Y}
      dictPoint.Add("NO", actPoint)

      'ADD POLYLINE WITH POINT - COORDINATES FOR EAST ===========
      polyPointList = New List(Of CKoordinate)
      ' East keeps mapPoint's Y range with no vertical overlap. X moves right by the width less
      ' mapLapX.
      polyPointList.Add(New CKoordinate _
                               (mapPoint.X + mapWidth - mapLapX, mapPoint.Y))
      polyPointList.Add(New CKoordinate _
                               (mapPoint.X + mapWidth - mapLapX, mapPoint.Y + mapHeight))
      polyPointList.Add(New CKoordinate _
                               (mapPoint.X + (mapWidth * 2) - mapLapX, mapPoint.Y + mapHeight))
      polyPointList.Add(New CKoordinate _
                               (mapPoint.X + (mapWidth * 2) - mapLapX, mapPoint.Y))

      polyTemp.PointList = polyPointList
      polyTemp.UpdateCoordinates()
      polyTemp.RotatePolyline(mapPoint, mapAngle)

      actPoint = {polyTemp.GetBasePoint.X, polyTemp.GetBasePoint.Y}
      dictPoint.Add("O", actPoint)

      'ADD POLYLINE WITH POINT - COORDINATES FOR SOUTH-EAST =====
      polyPointList = New List(Of CKoordinate)
      ' Southern rows move down by the height less mapLapY. For example, height 50 and overlap 5
      ' span Y from -45 to 5.
      polyPointList.Add(New CKoordinate _
                            (mapPoint.X + mapWidth - mapLapX, mapPoint.Y - mapHeight + mapLapY))
      polyPointList.Add(New CKoordinate _
                               (mapPoint.X + mapWidth - mapLapX, mapPoint.Y + mapLapY))
      polyPointList.Add(New CKoordinate _
                               (mapPoint.X + (mapWidth * 2) - mapLapX, mapPoint.Y + mapLapY))
      polyPointList.Add(New CKoordinate _
                            (mapPoint.X + (mapWidth * 2) - mapLapX, mapPoint.Y - mapHeight + mapLapY))

      polyTemp.PointList = polyPointList
      polyTemp.UpdateCoordinates()
      polyTemp.RotatePolyline(mapPoint, mapAngle)

      actPoint = {polyTemp.GetBasePoint.X, polyTemp.GetBasePoint.Y}
      dictPoint.Add("SO", actPoint)

      'ADD POLYLINE WITH POINT - COORDINATES FOR SOUTH ==========
      polyPointList = New List(Of CKoordinate)
      polyPointList.Add(New CKoordinate _
                        (mapPoint.X, mapPoint.Y - mapHeight + mapLapY))
      polyPointList.Add(New CKoordinate _
                               (mapPoint.X, mapPoint.Y + mapLapY))
      polyPointList.Add(New CKoordinate _
                               (mapPoint.X + mapWidth, mapPoint.Y + mapLapY))
      polyPointList.Add(New CKoordinate _
                        (mapPoint.X + mapWidth, mapPoint.Y - mapHeight + mapLapY))

      polyTemp.PointList = polyPointList
      polyTemp.UpdateCoordinates()
      polyTemp.RotatePolyline(mapPoint, mapAngle)

      actPoint = {polyTemp.GetBasePoint.X, polyTemp.GetBasePoint.Y}
      dictPoint.Add("S", actPoint)

      'ADD POLYLINE WITH POINT - COORDINATES FOR SOUTH-WEST =====
      polyPointList = New List(Of CKoordinate)
      ' Western columns move left by the width less mapLapX. For example, width 100 and overlap 10
      ' span X from -90 to 10.
      polyPointList.Add(New CKoordinate _
                        (mapPoint.X - mapWidth + mapLapX, mapPoint.Y - mapHeight + mapLapY))
      polyPointList.Add(New CKoordinate _
                               (mapPoint.X - mapWidth + mapLapX, mapPoint.Y + mapLapY))
      polyPointList.Add(New CKoordinate _
                               (mapPoint.X + mapLapX, mapPoint.Y + mapLapY))
      polyPointList.Add(New CKoordinate _
                        (mapPoint.X + mapLapX, mapPoint.Y - mapHeight + mapLapY))

      polyTemp.PointList = polyPointList
      polyTemp.UpdateCoordinates()
      polyTemp.RotatePolyline(mapPoint, mapAngle)

      actPoint = {polyTemp.GetBasePoint.X, polyTemp.GetBasePoint.Y}
      dictPoint.Add("SW", actPoint)

      'ADD POLYLINE WITH POINT - COORDINATES FOR WEST ===========
      polyPointList = New List(Of CKoordinate)
      polyPointList.Add(New CKoordinate _
                       (mapPoint.X - mapWidth + mapLapX, mapPoint.Y))
      polyPointList.Add(New CKoordinate _
                               (mapPoint.X - mapWidth + mapLapX, mapPoint.Y + mapHeight))
      polyPointList.Add(New CKoordinate _
                               (mapPoint.X + mapLapX, mapPoint.Y + mapHeight))
      polyPointList.Add(New CKoordinate _
                       (mapPoint.X + mapLapX, mapPoint.Y))

      polyTemp.PointList = polyPointList
      polyTemp.UpdateCoordinates()
      polyTemp.RotatePolyline(mapPoint, mapAngle)

      actPoint = {polyTemp.GetBasePoint.X, polyTemp.GetBasePoint.Y}
      dictPoint.Add("W", actPoint)

      'ADD POLYLINE WITH POINT - COORDINATES FOR NORTH-WEST =====
      polyPointList = New List(Of CKoordinate)
      polyPointList.Add(New CKoordinate _
                        (mapPoint.X - mapWidth + mapLapX, mapPoint.Y + mapHeight - mapLapY))
      polyPointList.Add(New CKoordinate _
                        (mapPoint.X - mapWidth + mapLapX, mapPoint.Y + (mapHeight * 2) - mapLapY))
      polyPointList.Add(New CKoordinate _
                        (mapPoint.X + mapLapX, mapPoint.Y + (mapHeight * 2) - mapLapY))
      polyPointList.Add(New CKoordinate _
                        (mapPoint.X + mapLapX, mapPoint.Y + mapHeight - mapLapY))

      polyTemp.PointList = polyPointList
      polyTemp.UpdateCoordinates()
      polyTemp.RotatePolyline(mapPoint, mapAngle)

      actPoint = {polyTemp.GetBasePoint.X, polyTemp.GetBasePoint.Y}
      dictPoint.Add("NW", actPoint)

    Catch ex As Exception
      dictPoint = Nothing
    End Try

    ' Placed after the Try block, so the temporary polyline is deleted both on success and after
    ' an exception.
    If polyTemp IsNot Nothing Then
      polyTemp.DeletePolyline()
      polyTemp = Nothing
    End If

    Return dictPoint
  End Function

  ''' <summary>
  ''' Maps the tag of each attribute definition in model space, with or without PMplus xdata, to its
  ''' prompt. Two definitions with the same tag, compared case-sensitively, make Add throw and the
  ''' result becomes Nothing.
  ''' </summary>
  Public Function GetAttributeList() As Dictionary(Of String, String)
    GetAttributeList = New Dictionary(Of String, String)

    Try
      Dim filterPattern(1) As Int16
      Dim filterData(1) As Object
      Dim selAttributes As CSelection = New CSelection("_PMPLUS_ALLATTRIBDEFS_")
      Dim objAttDef As AcadAttribute

      filterPattern(0) = 0 'group code for object type
      filterPattern(1) = 410 'group code for space
      filterData(0) = "ATTDEF"
      filterData(1) = "Model"

      selAttributes.FilterTypeObject = filterPattern
      selAttributes.FilterDataObject = filterData
      selAttributes.SelectMode = CSelection.SelectionMode.None
      selAttributes.SelectAc = AcSelect.acSelectionSetAll

      selAttributes.SelectObjects()

      For Each objAttDef In selAttributes.SelectionSet
        GetAttributeList.Add(objAttDef.TagString, objAttDef.PromptString)
      Next
    Catch ex As Exception
      GetAttributeList = Nothing
    End Try
  End Function

  ''' <summary>
  ''' Maps handle to tag for model-space attribute definitions; with appFilter only those carrying
  ''' PMplus xdata are included. Keys ignore case. Returns Nothing on exception.
  ''' </summary>
  Public Function GetAttributeHandles(ByVal appFilter As Boolean) As Dictionary(Of String, String)
    GetAttributeHandles = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Try
      Dim selAttributes As CSelection = New CSelection("_PMPLUS_ATTRIBDEF_HANDLES_")

      If appFilter Then
        'FILTER PMplus ARGUMENTS =====================================================================
        Dim filterPattern(2) As Int16
        Dim filterData(2) As Object

        filterPattern(0) = 1001 'group code for appication name
        filterPattern(1) = 0 'group code for object type
        filterPattern(2) = 410 'group code for space
        filterData(0) = "PMplus" 'data type for application. name
        filterData(1) = "ATTDEF" 'data Type for object type
        filterData(2) = "Model"

        selAttributes.FilterTypeObject = filterPattern
        selAttributes.FilterDataObject = filterData
        '=============================================================================================
      Else
        Dim filterPattern(1) As Int16
        Dim filterData(1) As Object

        filterPattern(0) = 0 'group code for object type
        filterPattern(1) = 410 'group code for space
        filterData(0) = "ATTDEF" 'data Type for object type
        filterData(1) = "Model"

        selAttributes.FilterTypeObject = filterPattern
        selAttributes.FilterDataObject = filterData
      End If

      selAttributes.SelectMode = CSelection.SelectionMode.None
      selAttributes.SelectAc = AcSelect.acSelectionSetAll

      selAttributes.SelectObjects()

      Dim attDef As AcadAttribute

      For Each attDef In selAttributes.SelectionSet
        GetAttributeHandles.Add(attDef.Handle, attDef.TagString)
      Next
    Catch ex As Exception
      GetAttributeHandles = Nothing
    End Try
  End Function

  ''' <summary>
  ''' Maps handle to object name for PMplus entities whose group-1000 xdata value equals eType, in
  ''' any space. The set name contains a new GUID, so each call uses its own selection set name.
  ''' Returns Nothing on exception.
  ''' </summary>
  Public Function GetAppObjectHandles(ByVal eType As CXData.EEDType) As Dictionary(Of String, String)
    GetAppObjectHandles = New Dictionary(Of String, String)(System.StringComparer.OrdinalIgnoreCase)

    Try
      'FILTER PMplus arguments =====================================================================
      Dim selAppObjects As New CSelection("_PMPLUS_" + Guid.NewGuid.ToString + "_HANDLES_")
      Dim filterPattern(1) As Int16
      Dim filterData(1) As Object

      filterPattern(0) = 1001 'group code for appication name
      filterPattern(1) = 1000 'group code for EED type
      filterData(0) = "PMplus" 'data type for application. name
      filterData(1) = eType 'data Type for EED type

      selAppObjects.FilterTypeObject = filterPattern
      selAppObjects.FilterDataObject = filterData
      '=============================================================================================

      selAppObjects.SelectMode = CSelection.SelectionMode.None
      selAppObjects.SelectAc = AcSelect.acSelectionSetAll

      selAppObjects.SelectObjects()

      Dim appObject As AcadObject

      For Each appObject In selAppObjects.SelectionSet
        GetAppObjectHandles.Add(appObject.Handle, appObject.ObjectName)
      Next
    Catch ex As Exception
      GetAppObjectHandles = Nothing
    End Try
  End Function

  ''' <summary>
  ''' Maps handle to block name for all PMplus block references in any space. Returns Nothing on
  ''' exception.
  ''' </summary>
  Public Function GetAllBlockReferenceHandles() As Dictionary(Of String, String)
    GetAllBlockReferenceHandles = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Try
      'FILTER PMplus ARGUMENTS =====================================================================
      Dim filterType(1) As Int16
      Dim filterData(1) As Object

      filterType(0) = 1001 'group code for appication name
      filterType(1) = 0 'group code for object type
      filterData(0) = "PMplus" 'data type for application. name
      filterData(1) = "INSERT" 'data Type for object type
      '=============================================================================================

      Dim selBlockRefs As New CSelection("_PMPLUS_" + Guid.NewGuid.ToString + "_HANDLES_")

      selBlockRefs.FilterTypeObject = filterType
      selBlockRefs.FilterDataObject = filterData
      selBlockRefs.SelectMode = CSelection.SelectionMode.None
      selBlockRefs.SelectAc = AcSelect.acSelectionSetAll

      selBlockRefs.SelectObjects()

      Dim blockRef As AcadBlockReference

      ' The loop variable is typed AcadBlockReference, which every item satisfies because the
      ' filter admits only INSERT entities.
      For Each blockRef In selBlockRefs.SelectionSet
        GetAllBlockReferenceHandles.Add(blockRef.Handle, blockRef.Name)
      Next
    Catch ex As Exception
      GetAllBlockReferenceHandles = Nothing
    End Try
  End Function

#End Region 'Private Methods

End Class
