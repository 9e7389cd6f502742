' Wraps the AutoCAD ActiveX object model behind one class. Most public members either forward to a
' Vb-prefixed helper or build a short-lived helper object (CDrawing, CLayout, CText, CBlock,
' CXData and others) for a single call and return its result or its entity handle. Shared state is
' AcadApp, the active document reached through AcadDoc(), and the cached LayoutObj, DocObj, Def,
' Config and ValidatePaperUnits fields that the properties expose. Many Boolean results are error
' flags: the code returns False on success and True when it catches an exception, and AddTable and
' SelectHatchHandleByEntityHandle read their helpers' results the same way. Entities are passed
' between calls as AutoCAD handle strings, and Option Strict Off allows the late-bound COM calls
' and implicit conversions used throughout.
Option Strict Off

Imports Belnotor.Applications.PMplus.Common.EntityProperties
Imports Belnotor.Applications.PMplus.Common
Imports autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Public Class CADApplication

#Region "Public Methods"

#Region "Initialization"
    Public Function AppCode() As String
        ' Joins the two fields with a dot, so the result has the form
        ' "<m_sAppName>.<m_sAcadProdID>"; an empty field still leaves the dot in place.
        Return (m_sAppName & "." & m_sAcadProdID)
    End Function

    Public Function CadAppName() As String
        Return "ACAD"
    End Function

    Public Function InitAcadObjects() As Boolean
        Return VbInitAcadObjects()
    End Function

    Public Function InitCivilObjects() As Boolean
        ' Runs the plain AutoCAD initialisation first. VbInitCivilObjects runs only when that call
        ' returned False, and its result then replaces the first one.
        InitCivilObjects = InitAcadObjects()
        If Not InitCivilObjects Then
            InitCivilObjects = VbInitCivilObjects()
        End If
    End Function

    Public Function GetAcadApp() As AcadApplication
        Return AcadApp
    End Function
    Public Function GetAcadDoc() As AcadDocument
        ' Reads ActiveDocument anew on every call and caches nothing, so after the user switches
        ' drawings this returns the new document.
        GetAcadDoc = AcadApp.ActiveDocument
    End Function

    Public Function GetCommonAcadVersion(acadVersion As String) As String
        Return VbGetCommonAcadVersion(acadVersion)

    End Function

    Public Function ValidateLayoutObj() As Boolean
        ' Four cases bring LayoutObj back to a usable layout: no object yet creates a new CLayout;
        ' an empty inner Layout or a layout that VbIsLayoutDeleted reports as deleted reloads the
        ' active layout; otherwise the stored handle is checked against the active document. The
        ' method sets no return value, so callers get the Boolean default and rely only on the
        ' change to LayoutObj.
        If LayoutObj Is Nothing Then
            LayoutObj = New CLayout
        ElseIf LayoutObj.Layout Is Nothing Then
            LayoutObj.GetActiveLayout()
        ElseIf VbIsLayoutDeleted() Then
            LayoutObj.GetActiveLayout()
        Else
            Dim paperRef As Boolean = False
            Try
                ' If the handle lookup throws, for example because the stored handle belongs to
                ' another drawing, the result counts as "not found" and the active layout is
                ' reloaded.
                paperRef = VbIsLayoutRefInActiveDoc(LayoutObj.Handle)
            Catch ex As Exception
                paperRef = False
            End Try
            If paperRef = False Then
                LayoutObj.GetActiveLayout()
            End If
        End If
    End Function

    ' überladene Funktion
    Public Function GetAcadDocFullname() As String
        ' Passes an empty fallback, so an unsaved drawing or a missing document yields an empty
        ' string.
        Return GetAcadDocFullname(String.Empty)
    End Function
    ' mit Parameter
    Public Function GetAcadDocFullname(unnamed As String) As String
        GetAcadDocFullname = unnamed

        Try
            ' FullName is empty for a drawing that has never been saved. In that case, or when the
            ' call throws because there is no active document, the caller's fallback stays as the
            ' result.
            Dim acDocFileFullname As String = AcadApp.ActiveDocument.FullName
            If acDocFileFullname <> String.Empty Then
                GetAcadDocFullname = acDocFileFullname
            End If

        Catch ex As Exception
        End Try
    End Function

    Public Function GetAcadDocName() As String
        Try
            ' Unlike GetAcadDocFullname, this returns only the file name without a path, and it
            ' returns an empty string when there is no active document.
            GetAcadDocName = AcadApp.ActiveDocument.Name
        Catch ex As Exception
            GetAcadDocName = String.Empty
        End Try
    End Function

    Public Function OpenAcadDoc(fileName As String, verify As Boolean) As Boolean
        Return VbOpenAcadDoc(fileName, verify)
    End Function
    Public Function OpenAcadDoc(fileName As String) As Boolean
        ' The short overload always asks VbOpenAcadDoc to verify.
        Return VbOpenAcadDoc(fileName, True)
    End Function

    'Verschieben von AutoCAD-Objekten
    Public Function MoveObjects(refValues As List(Of String), basePnt As Object, promptPnt As String) As Boolean
        Return VbMoveObjects(refValues, basePnt, promptPnt)
    End Function

    'Neue Methode zum Export als WMF
    Public Function ExportWmf(ByRef wmfFileName As String, openFile As Boolean, zoomExtents As Boolean) As Boolean
        Return VbExportWmf(wmfFileName, openFile, zoomExtents)
    End Function

    'Ausblenden von Objekten
    Public Function VisibleObjectByHandle(refValue As String, visible As Boolean) As Boolean
        Return VbVisibleObjectByHandle(refValue, visible)
    End Function

    'Ausblenden von Objekten
    Public Function VisibleObjectByHandles(refValues As List(Of String), visible As Boolean) As Boolean
        Return VbVisibleObjectByHandles(refValues, visible)
    End Function

    Public Function DeleteObjectsByRefs(refValues As List(Of String)) As Integer
        Return VbDeleteObjectsByRefs(refValues)
    End Function

    Public Function DeleteObjectByRef(refValue As String) As Boolean
        Return VbDeleteObjectByRef(refValue)
    End Function

#End Region

#Region "Space"
    Public Function LayoutByTemplate() As Boolean
        Return VbLayoutByTemplate()
    End Function

    Public Function DeleteLayoutByName(layoutName As String) As Boolean
        Return VbDeleteLayoutByName(layoutName)
    End Function

    Public Property ActiveSpace() As Integer
        Get
            ActiveSpace = AcadDoc().ActiveSpace
        End Get
        Set(ByVal NewActiveSpace As Integer)
            AcadDoc().ActiveSpace = NewActiveSpace
        End Set
    End Property

    ''' <summary>
    ''' This is the Boolean counterpart of the ActiveSpace property: it goes through the helper
    ''' instead of writing the raw AcActiveSpace integer to the document.
    ''' </summary>
    Public Function SetActiveSpace(ByVal modelSpace As Boolean) As Boolean
        Return VbSetActiveSpace(modelSpace)
    End Function

    Public ReadOnly Property IsActiveSpaceModel As Boolean
        Get
            IsActiveSpaceModel = False
            ' Compares against acModelSpace only, so any other space value reports False.
            If AcadDoc().ActiveSpace = AcActiveSpace.acModelSpace Then
                IsActiveSpaceModel = True
            End If
        End Get
    End Property

#End Region

#Region "Layout und Layer"

    ''' <summary>
    ''' The getter dereferences LayoutObj without a Nothing check, so the field must be set first
    ''' through ValidateLayoutObj or the setter. When the inner Layout is empty, GetLayoutObj is
    ''' called to fill it before the object is returned.
    ''' </summary>
    Public Property Layout() As CLayout
        Get
            ' Wenn aktuelles Layout noch nicht gesetzt, hole das aktuelle Layout
            If LayoutObj.Layout Is Nothing Then
                GetLayoutObj()
            End If
            Return LayoutObj
        End Get
        Set(ByVal setLayout As CLayout)
            LayoutObj = setLayout
        End Set
    End Property

    Public Property Drawing() As CDrawing
        Get
            ' Creates the CDrawing lazily on first read and returns the same instance afterwards.
            ' Several methods below build their own fresh CDrawing instead of using this one.
            If DocObj Is Nothing Then
                DocObj = New CDrawing
            End If
            Return DocObj
        End Get
        Set(ByVal setDrawing As CDrawing)
            DocObj = setDrawing
        End Set
    End Property

    Public Property DefData() As Data.DefData
        Get
            Return Def
        End Get
        Set(ByVal setDef As Data.DefData)
            Def = setDef
        End Set
    End Property

    Public Property ConfigData() As Data.ConfigData
        Get
            Return Config
        End Get
        Set(ByVal setConfig As Data.ConfigData)
            Config = setConfig
        End Set
    End Property

    Public Property Measurement As Integer
        Get
            Return VbGetMeasurement()
        End Get
        Set(value As Integer)
            VbSetMeasurement(value)
        End Set
    End Property

    Public Function GetLayoutObj() As Boolean
        Return VbLayoutObj()
    End Function

    Public Function GetLayout() As CLayout
        ' Returns the cached field as it is, without the refresh that the Layout property getter
        ' performs.
        Return LayoutObj
    End Function

    Public Function GetActiveLayout(ByVal newActiveLayout As String) As String
        Return VbGetActiveLayout(newActiveLayout)
    End Function

    Public Function LayoutByName(bezeichnung As String) As CLayout
        ' Builds an independent CLayout for the given name on each call and leaves the cached
        ' LayoutObj untouched.
        Return New CLayout(bezeichnung, False)
    End Function

    Public Property ValidateLayoutPaperUnits As Boolean
        Get
            Return ValidatePaperUnits
        End Get
        Set(ByVal value As Boolean)
            ValidatePaperUnits = value
        End Set
    End Property

    Public Function FillLayoutNameListByRefs(ByRef layoutRefList As Dictionary(Of String, String)) As Boolean
        Return VbFillLayoutNameListByRefs(layoutRefList)
    End Function

    Public Function GetLayoutNameByRef(ByVal laytRef As String) As String
        Return VbGetLayoutNameByRef(laytRef)
    End Function

    ' Arbeitet mit aktuellem Autocad-Dokument
    Public Function LayoutList() As List(Of String)
        Return VbLayoutListe()
    End Function

    Public Function AllLayoutList() As List(Of String)
        Return VbAllLayoutListe()
    End Function

    Public Function ModelLayoutName() As String
        Return VbModelLayoutName()
    End Function

    Public Function LayoutDetailList(layRefList As List(Of String)) As Dictionary(Of String, List(Of String))
        Try
            ' A failure while building or querying the drawing helper returns Nothing, not an
            ' empty dictionary.
            Dim docApp As New CDrawing
            Return docApp.GetLayoutObjectDictionary(layRefList)

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Public Function LayoutCount() As Integer
        ' AutoCAD's Layouts collection always holds the Model entry next to the paper layouts, so
        ' subtracting one counts paper layouts only; Model plus two sheets gives 3 - 1 = 2.
        LayoutCount = AcadDoc().Layouts.Count - 1
    End Function

    Public Function UpdateLayoutByValues(layoutRf As String, nameValue As String, plotterValue As String,
               formatValue As String, plotstilValue As String, plotrotationValue As Integer) As Boolean
        ' Empty strings and -1 mean "leave unchanged". For example, "" for every text value with a
        ' rotation of 0 sets only Plotrotation, because 0 > -1. The result is False unless an
        ' exception is caught.
        UpdateLayoutByValues = False
        Try
            Dim layoutItem As New CLayout(layoutRf)
            If plotterValue <> String.Empty Then
                layoutItem.Plotter = plotterValue
            End If
            If formatValue <> String.Empty Then
                layoutItem.Format = formatValue
            End If
            If plotstilValue <> String.Empty Then
                layoutItem.Plotstil = plotstilValue
            End If
            If plotrotationValue > -1 Then
                layoutItem.Plotrotation = plotrotationValue
            End If

            ' The rename runs after all plot settings, so an exception in any setting skips it and
            ' makes the method return True.
            If nameValue <> String.Empty Then
                layoutItem.RenameLayout(nameValue)
            End If
        Catch ex As Exception
            UpdateLayoutByValues = True
        End Try
    End Function

    Public Function CopyLayout(sourceLayout As String, targetLayout As String) As Boolean
        Return VbCopyLayout(sourceLayout, targetLayout)
    End Function

    Public Function CopyLayout(sourceLayout As String, targetLayout As String, ByRef newLayout As Boolean) As Boolean
        Return VbCopyLayout(sourceLayout, targetLayout, newLayout)
    End Function

    Public Function CopyLayout(targetLayout As String) As Boolean
        Return VbCopyLayout(targetLayout)
    End Function

#End Region

#Region "Plotter- und Plot-Angaben"

    Public Function PlotterList() As Dictionary(Of String, String)
        Return VbPlotterList()
    End Function
    Public Function IsPlotterExists(plotter As String) As Boolean
        ' An empty name is rejected before the plotter list is built. The check looks at the
        ' dictionary's values, not its keys, and rebuilds the list on every call.
        If plotter = String.Empty Then
            Return False
        End If
        Return VbPlotterList.ContainsValue(plotter)
    End Function

    Public Function ValidatePlotterByActiveLayout() As Boolean
        Return VbValidatePlotterByActiveLayout()
    End Function

    ''' <summary>
    ''' Without an As clause under Option Strict Off the return type is Object, so callers receive
    ''' the helper's result late-bound.
    ''' </summary>
    Public Function PlotStyleTableNames()
        Return VbPlotStyleTableNames()
    End Function

    Public Function PlotStyleList() As List(Of String)
        Return VbPlotStyleList()
    End Function
    Public Function IsPlotStyleExists(pltStyle As String) As Boolean
        If pltStyle = String.Empty Then
            Return False
        End If
        ' The match uses List.Contains, so it is exact and case-sensitive.
        Return VbPlotStyleList().Contains(pltStyle)
    End Function

    Public Function PlotFormatListe(plotter As String) As List(Of String)
        ' The single-argument overload passes Nothing as the layout name to the helper.
        Return VbPlotFormatListe(plotter, Nothing)
    End Function

    Public Function PlotFormatListe(plotter As String, layoutName As String) As List(Of String)
        Return VbPlotFormatListe(plotter, layoutName)
    End Function

    Public Function PlotterManager() As Boolean
        Return VbPlotterManager()
    End Function

    Public Function PlotLayouts(layoutNames As List(Of String), copies As Integer, summation As Boolean) As Boolean
        Try
            ' A new COutput is built for each call with the layouts, number of copies and
            ' summation flag. Any exception, including one from the constructor, is reported as
            ' True.
            Dim outputApp As New COutput(layoutNames, copies, summation)
            Return outputApp.PlotLayouts
        Catch ex As Exception
            Return True
        End Try
    End Function

    Public Function PlotPreview() As Boolean
        Try
            ' Opens AutoCAD's full plot preview for the active document. Normal completion falls
            ' through to the default False, and an exception returns True.
            AcadDoc().Plot.DisplayPlotPreview(AcPreviewMode.acFullPreview)

        Catch ex As Exception
            Return True
        End Try
    End Function

    ' Aktualisiere Ansichtsfenster in CAD-Zeichnung mit Begrenzungslinie laut Layout-Polylinie
    Public Function UpdateViewportByPolyline() As Boolean
        ' The three CDrawing wrappers in this region and ZoomWindowByPolylineModelExtensions share
        ' one pattern: a fresh CDrawing per call, its Boolean passed through, and True on any
        ' exception.
        Try
            Dim docApp As New CDrawing
            Return docApp.UpdateViewportByPolyline
        Catch ex As Exception
            Return True
        End Try
    End Function

    ' Aktualisiere Modeltexte in CAD-Zeichnung
    Public Function UpdateAllModelTexts() As Boolean
        Try
            Dim docApp As New CDrawing
            Return docApp.UpdateAllModelTexts
        Catch ex As Exception
            Return True
        End Try
    End Function
#End Region

#Region "Layer"

    Public Function ActiveLayerList() As List(Of String)
        Dim activeLayers As New CLayer
        ' ActiveLayerList and LayerList call VbLayerList with the same arguments except the last
        ' flag, True here and False in LayerList.
        Return activeLayers.VbLayerList("", 0, False, True)
    End Function

    Public Function LayerList() As List(Of String)
        Dim activeLayers As New CLayer
        Return activeLayers.VbLayerList("", 0, False, False)
    End Function

    Public Function LayerPoperties() As SortedDictionary(Of String, List(Of Object))
        Return VbLayerPoperties()
    End Function
    Public Function AddLayer(layerName As String) As Boolean
        Dim docLayer As New CLayer
        Return docLayer.AddLayer(layerName)
    End Function

#End Region

#Region "Text"

    Public Function AddTextstyle(styleName As String) As Boolean
        Dim docText As New CText
        Return docText.AddTextstyle(styleName)
    End Function

    Public Function AddText(txtString As String, height As Double, insPoint As CKoordinate) As String
        Dim docText As New CText
        ' The handle is read from the CText after AddText has created the entity, so the returned
        ' string identifies the new drawing object.
        docText.AddText(txtString, height, insPoint)
        Return docText.Handle
    End Function

    Public Function AddMText(txtString As String, height As Double, width As Double, insPoint As CKoordinate) As String
        Dim docText As New CText
        docText.AddMText(txtString, height, width, insPoint)
        Return docText.Handle
    End Function

    Public Function AddTemplateCorner(cornerPoints As CKoordinaten, layerName As String, lineType As String, lineWidth As Double) As String
        ' The polyline is created first so that it has a handle. Layer, linetype, width and the
        ' closed flag are set next, and EEDType is set before CXData is built, because
        ' SetXDataValues writes the tag to the entity.
        Dim docLine As New CPolyline(cornerPoints)
        docLine.AddPolyline()
        docLine.Layer = layerName
        docLine.Linetype = lineType
        docLine.ConstantWidth = lineWidth
        docLine.Closed = True
        docLine.EEDType = CXData.EEDType.LegendenVorlageBereich
        Dim docXData As New CXData(docLine)
        docXData.SetXDataValues()
        Return docLine.Handle
    End Function

    Public Function AddTemplateText(txtString As String, height As Double, insPoint As CKoordinate) As String
        Dim docText As New CText
        docText.AddText(txtString, height, insPoint)
        docText.EEDType = CXData.EEDType.LegendenVorlagenText
        ' The text variants pass the handle string to CXData, while the polyline, block and
        ' attribute variants pass the object itself.
        Dim docXData As New CXData(docText.Handle)
        docXData.SetXDataValues()
        Return docText.Handle
    End Function

    Public Function AddTemplateBlock(blkname As String, insertpoint As Double(), layerName As String) As String
        Dim docBlock As New CBlock
        ' The block reference is inserted before Layer and EEDType are set on it, because those
        ' properties apply to the inserted entity.
        docBlock.InsertBlock(blkname, insertpoint)
        docBlock.Layer = layerName
        docBlock.EEDType = CXData.EEDType.LegendenVorlagenAbbildung
        Dim docXData As New CXData(docBlock)
        Return docBlock.Handle
    End Function

    Public Function AddTemplateMText(txtString As String, height As Double, width As Double, insPoint As CKoordinate) As String
        Dim docText As New CText
        docText.AddMText(txtString, height, width, insPoint)
        docText.EEDType = CXData.EEDType.LegendenVorlagenText
        Dim docXData As New CXData(docText.Handle)
        docXData.SetXDataValues()
        Return docText.Handle
    End Function

    Public Function AddTemplateAttribute(attTag As String, attPrompt As String, attHeight As Double, insPoint As CKoordinate, layerName As String, textStyle As String, insAlignment As Integer) As String
        Dim docAttribute As New CAttribute
        ' The two AddTemplateAttribute overloads differ in the seventh argument, False here and
        ' True in the overload that takes a boundary width.
        docAttribute.AddAttribute(attTag, String.Empty, attPrompt, insPoint, insAlignment, True, False, attHeight)
        docAttribute.EEDType = CXData.EEDType.LegendenVorlagenText
        docAttribute.LegendenItemType = attTag
        docAttribute.Layer = layerName
        ' An empty textStyle keeps whatever style AddAttribute applied. The other overload assigns
        ' textStyle unconditionally, even when it is empty.
        If textStyle <> String.Empty Then
            docAttribute.StyleName = textStyle
        End If
        Dim docXData As New CXData(docAttribute)
        Return docAttribute.Handle
    End Function

    Public Function AddTemplateAttribute(attTag As String, attPrompt As String, attHeight As Double, attBoundWidth As Double, insPoint As CKoordinate, layerName As String, textStyle As String, insAlignment As Integer) As String
        Dim docAttribute As New CAttribute
        ' Sets the boundary width only when it is positive, so 0.0 leaves the width chosen by
        ' AddAttribute.
        docAttribute.AddAttribute(attTag, String.Empty, attPrompt, insPoint, insAlignment, True, True, attHeight)
        If attBoundWidth > 0.0 Then
            docAttribute.MTextBoundaryWidth = attBoundWidth
        End If
        docAttribute.EEDType = CXData.EEDType.LegendenVorlagenText
        docAttribute.LegendenItemType = attTag
        docAttribute.Layer = layerName
        docAttribute.StyleName = textStyle
        Dim docXData As New CXData(docAttribute)
        Return docAttribute.Handle
    End Function
#End Region

#Region "Blöcke und XRefs"

    Public Function BlockListe() As List(Of String)
        Return VbBlockListe()
    End Function

    Public Function BlockHandleListe(handleKey As Boolean) As Dictionary(Of String, String)
        Return VbBlockHandleListe(handleKey)
    End Function

    Public Function StandardBlockListe() As List(Of String)
        Return VbStandardBlockListe()
    End Function
    Public Function BlockNameByHandle(handleValue As String) As String
        ' Resolves the handle through a CBlockDef built from it and returns that object's
        ' Blockname.
        Dim docApp As New CBlockDef(handleValue)
        Return docApp.Blockname
    End Function

    Public Function XRefListe() As List(Of String)
        Return VbXRefListe()
    End Function
    Public Function XRefListWithPath() As SortedDictionary(Of String, String)
        Return VbXRefListWithPath()
    End Function

    Public Function TextStyleListe() As List(Of String)
        Return VbTextStyleListe()
    End Function

    Public Function LinetypeListe() As List(Of String)
        Return VbLinetypeListe()
    End Function

    Public Function AttributeList() As Dictionary(Of String, String)
        Dim docApp As New CDrawing
        Return docApp.GetAttributeList()
    End Function

    Public Function AttributeHandles(appfilter As Boolean) As Dictionary(Of String, String)
        Dim docApp As New CDrawing
        Return docApp.GetAttributeHandles(appfilter)
    End Function

    Public Function AppObjectHandles(eType As CXData.EEDType) As Dictionary(Of String, String)
        Dim docApp As New CDrawing
        Return docApp.GetAppObjectHandles(eType)
    End Function
    Public Function AppBlockReferencesHandles() As Dictionary(Of String, String)
        Dim docApp As New CDrawing
        Return docApp.GetAllBlockReferenceHandles
    End Function
#End Region

#Region "Export"

    Public Function ZoomExtents() As Boolean
        Return VbZoomExtents()
    End Function

    Public Function ZoomObjectExtents(handle As String, modelSpace As Boolean) As Boolean
        Return VbZoomObjectExtents(handle, modelSpace)
    End Function
    Public Function ZoomObjectsExtents(handleVals As List(Of String), factor As Double) As Boolean
        Return VbZoomObjectsExtents(handleVals, factor)
    End Function

    Public Function HighlightObject(handleVal As String, highlight As Boolean) As Boolean
        ' Wraps the single handle in a one-element list so that both highlight methods share the
        ' same helper.
        Return VbHighlightObjects(New List(Of String) From {handleVal}, highlight)
    End Function

    Public Function HighlightObjects(handleVals As List(Of String), highlight As Boolean) As Boolean
        Return VbHighlightObjects(handleVals, highlight)
    End Function

    ' Dokumentendimension
    Public Function GetDocExtents() As List(Of Double)
        Return VbGetDocExtents()
    End Function

    Public Function GetDocExtentsAsStrings() As List(Of String)
        Return VbGetDocExtentsAsStrings()
    End Function

    ' Ansichtsdimension
    Public Function GetViewExtentsAsStrings() As List(Of String)
        Return VbGetViewInformationAsStrings()
    End Function

    Public Function GetViewExtents() As List(Of Double)
        ' Feeds the current view information through the same conversion that
        ' GetCoordinatesByPoints uses, so both return their corners as a flat list of doubles.
        Return VbGetPointsByCornerKoordinaten(VbGetViewInformation)
    End Function

    Public Function Export(fileName As String, extension As String) As Boolean
        Return Export(fileName, extension, Nothing)
    End Function
    Public Function Export(fileName As String, extension As String, selObjects As CSelection) As Boolean
        ' ToLower makes the test case-insensitive, so "PDF" and "pdf" both go to VbPlotPdf, and
        ' the selection argument is then ignored. Any other extension goes to VbExport.
        If extension.ToLower = "pdf" Then
            Return VbPlotPdf(fileName)
        Else
            ' The null-conditional operator passes Nothing when no CSelection was given, which the
            ' two-argument overload always does.
            Return VbExport(fileName, extension, selObjects?.SelectionSet)
        End If

    End Function

    Public Function ExportByHandles(fileName As String, extension As String, selObjectHandles As List(Of String)) As Boolean
        Return VbExportByHandles(fileName, extension, selObjectHandles)
    End Function
#End Region

#Region "Zoom"
    Public Function ZoomWindowByPolylineModelExtensions() As Boolean
        Try
            Dim docApp As New CDrawing
            Return docApp.ZoomWindowByPolylineModelExtensions
        Catch ex As Exception
            Return True
        End Try
    End Function
#End Region

#Region "Eingaben"
    Public Function GetPoint(promptInput As String) As CKoordinate
        Return VbGetPoint(promptInput)
    End Function

    Public Function GetCorner(promptFirst As String, promptSecond As String) As CKoordinaten
        Return VbGetCorner(promptFirst, promptSecond)
    End Function

    Public Function GetCorner(promptFirst As String, promptSecond As String, pointOrder As Boolean) As CKoordinaten
        Return VbGetCorner(promptFirst, promptSecond, pointOrder)
    End Function

    Public Function GetStrCornerPoints(promptFirst As String, promptSecond As String, pointOrder As Boolean) As List(Of String)
        Dim pointList As New List(Of String)
        Try
            ' Three outcomes are possible: six formatted strings in the order A.X, A.Y, A.Z, B.X,
            ' B.Y, B.Z; an empty list when VbGetCorner returns Nothing; and Nothing when an
            ' exception is caught.
            Dim cornerData As CKoordinaten = VbGetCorner(promptFirst, promptSecond, pointOrder)
            If cornerData IsNot Nothing Then
                pointList.Add(VbConvertDoubleToString(cornerData.KoordinateA.X))
                pointList.Add(VbConvertDoubleToString(cornerData.KoordinateA.Y))
                pointList.Add(VbConvertDoubleToString(cornerData.KoordinateA.Z))
                pointList.Add(VbConvertDoubleToString(cornerData.KoordinateB.X))
                pointList.Add(VbConvertDoubleToString(cornerData.KoordinateB.Y))
                pointList.Add(VbConvertDoubleToString(cornerData.KoordinateB.Z))
            End If
        Catch ex As Exception
            Return Nothing
        End Try
        Return pointList
    End Function

    Public Function GetCornerPoints(promptFirst As String, promptSecond As String, pointOrder As Boolean) As List(Of Double)
        Dim pointList As New List(Of Double)
        Try
            ' Same sequence and outcomes as GetStrCornerPoints, with the raw double values instead
            ' of strings.
            Dim cornerData As CKoordinaten = VbGetCorner(promptFirst, promptSecond, pointOrder)
            If cornerData IsNot Nothing Then
                pointList.Add(cornerData.KoordinateA.X)
                pointList.Add(cornerData.KoordinateA.Y)
                pointList.Add(cornerData.KoordinateA.Z)
                pointList.Add(cornerData.KoordinateB.X)
                pointList.Add(cornerData.KoordinateB.Y)
                pointList.Add(cornerData.KoordinateB.Z)
            End If
        Catch ex As System.Exception
            Return Nothing
        End Try
        Return pointList
    End Function

    Public Function GetSecondCornerPoint(firstPoint As CKoordinate, promptSecond As String) As CKoordinate
        Return VbGetSecondCornerPoint(firstPoint, promptSecond)
    End Function

    Public Function SelectCoordinatesModelObjs() As List(Of String)
        ' Asks the selection helper only for objects tagged with the Koordinatensymbol
        ' extended-data type, passing True as its flag.
        Return VbGetObjectsbySelection(CXData.EEDType.Koordinatensymbol, True)
    End Function

    Public Function GetCoordinatesByPolygon() As List(Of Double)
        Return VbGetCoordinatesByPolygon()
    End Function

    Public Function GetCoordinatesByPoints(plObjPoints As List(Of Double), yValue As Boolean) As List(Of Double)
        ' Computes a bounding area from the flat point list, using the yValue flag, and turns its
        ' corners back into a list of doubles.
        Return VbGetPointsByCornerKoordinaten(VbGetBoundingDataByPoints(plObjPoints, yValue))
    End Function
#End Region

#Region "Farben"
    Public Function GetRgbColorByIndex(colorIndex As Integer) As Integer()
        Return VbGetRgbColorByIndex(colorIndex)
    End Function

    ''' <summary>
    ''' Despite the shared name, this overload takes three colour components and returns a single
    ''' Integer, while the other one takes an index and returns an array.
    ''' </summary>
    Public Function GetRgbColorByIndex(valueR As Integer, valueG As Integer, valueB As Integer) As Integer
        Return VbGetRgbColorByIndex(valueR, valueG, valueB)
    End Function
#End Region

#Region "Variablen"

    Public Function ConvertDoubleToString(dblValue As Double) As String
        Return VbConvertDoubleToString(dblValue)
    End Function

    Public Function SetSnap(snapValue As Double, snapMode As Boolean) As Boolean
        Return VbSetSnap(snapValue, snapMode)
    End Function

    Public Function GetSnap(ByRef snapValue As Double, ByRef snapMode As Boolean) As Boolean
        Return VbGetSnap(snapValue, snapMode)
    End Function

    Public Function SetRegenmode(regenMode As Boolean) As Boolean
        Return VbSetRegenmode(regenMode)
    End Function

    Public Function GetRegenmode() As Boolean
        Return VbGetRegenmode()
    End Function

    Public Function GetTextsize() As Double
        Return VbGetTextSize()
    End Function

    Public Function GetClockwise() As Boolean
        Return VbGetClockwise()
    End Function

#End Region

#Region "Block-Operationen"

    Public Function AddBlock(blkname As String, insertpoint As Double()) As String
        Dim docBlock As New CBlock
        docBlock.InsertBlock(blkname, insertpoint)
        Return docBlock.Handle
    End Function

    ''' <summary>
    ''' Both AddBlockattribute overloads have no As clause, so they return Object under Option
    ''' Strict Off.
    ''' </summary>
    Public Function AddBlockattribute(textValue As String, textPrompt As String, defaultText As String,
                                                   textHeight As Double, textAngle As Double, promptInput As String)
        Return VbAddBlockattribute(textValue, textPrompt, defaultText, textHeight, textAngle, promptInput)
    End Function
    Public Function AddBlockattribute(textValue As String, textPrompt As String, defaultText As String,
                                                   textHeight As Double, textAngle As Double, promptInput As String,
                                                   middlePosition As String)
        Return VbAddBlockattribute(textValue, textPrompt, defaultText, textHeight, textAngle, promptInput, middlePosition)
    End Function
#End Region

#Region "Send Command"

    Public Function SendCommand(sCommand As String, waitForEnd As Boolean) As Boolean
        Return VbSendCommand(sCommand, waitForEnd)
    End Function

    Public Function WaitForAcadState() As Boolean
        Return VbWaitForAcadState()
    End Function

#End Region

#Region "Neue Variablenwerte"
    Public Function SetCadVariables() As Boolean
        Try
            ' Turns off AutoCAD's option that creates a viewport automatically in each new layout.
            ' ResetCadVariables sets it to True again, whatever its value was before this call.
            AcadApp.Preferences.Display.LayoutCreateViewport = False

        Catch ex As Exception
            Return True
        End Try
    End Function

    Public Function ResetCadVariables() As Boolean
        Try
            ' Writes True unconditionally instead of restoring a saved value; an exception returns
            ' True.
            AcadApp.Preferences.Display.LayoutCreateViewport = True

        Catch ex As Exception
            Return True
        End Try
    End Function
#End Region

#Region "Dokument-ID"
    Public Function CustomDocumentId(ByRef docId As String) As Boolean
        ' Uses a fixed custom-property key for the document id. CustomConfigId uses the same
        ' helper with a key supplied by the caller.
        Return VbCustomDocumentId("PMplusDocId", docId)
    End Function

    Public Function CustomConfigId(infoKey As String, ByRef docId As String) As Boolean
        Return VbCustomDocumentId(infoKey, docId)
    End Function

    Public Function RemoveCustomConfigId(infoKey As String) As Boolean
        Return VbRemoveCustomDocumentId(infoKey)
    End Function

#End Region

#Region "Datenumgebung"
    Public Function ImpRtf(ByVal rtfF As String) As Boolean

        ' Treats the parameter as an entity handle, shows that entity's transparency in a message
        ' box, and always returns False.
        MsgBox(CType(AcadDoc.HandleToObject(rtfF), AcadEntity).EntityTransparency())

        Return False
    End Function

#End Region

#Region "Selektion von Objekten"


    Public Function SelectEntity(promptTag As Integer, incorrectTag As Integer, nothingTag As Integer, objectName As String) As String
        Return VbGetEntity(promptTag, incorrectTag, nothingTag, objectName)
    End Function

    Public Function SelectEntity(promptTag As Integer, incorrectTag As Integer, nothingTag As Integer, objectNames As List(Of String)) As String
        Return VbGetEntity(promptTag, incorrectTag, nothingTag, objectNames)
    End Function

    Public Function SelectDrawingEntitiesByCadObjectKey(entPrpCadObjType As CadObjectType) As List(Of String)
        Return VbSelectDrawingEntitiesByCadObjectKey(entPrpCadObjType)
    End Function

    Public Function SelectDrawingEntitiesByCadObjectKey(entPrpCadObjType As CadObjectType, groupSelection As Boolean, ByRef hatchPolyline As Boolean, ByRef isValidSelection As Boolean) As List(Of String)
        Return VbSelectDrawingEntitiesByCadObjectKey(entPrpCadObjType, groupSelection, hatchPolyline, isValidSelection)
    End Function

    Public Function SelectHatchHandleByEntityHandle(objRef As String) As String
        ' The result stays empty unless GetHatchObjByEntity returns False, which is the success
        ' value here; only then is the hatch handle read.
        SelectHatchHandleByEntityHandle = String.Empty
        Dim hatchApp As New CHatch
        If hatchApp.GetHatchObjByEntity(objRef) = False Then
            SelectHatchHandleByEntityHandle = hatchApp.Handle
        End If
    End Function

    Public Function SelectDrawingEntitiesByFilter(entPrpCadObjTypes As Dictionary(Of EntityProperties.CadObjectType, EntityProperties), inValidLayer As List(Of String), inValidXRefs As List(Of String), autoSelection As Boolean) As Dictionary(Of String, DocEntityItems)
        Return VbSelectDrawingEntitiesByFilter(entPrpCadObjTypes, inValidLayer, inValidXRefs, autoSelection)
    End Function

    ' Analysiere ein ausgewähltes Objekt einer bestimmten Art nach weiteren Eigenschaften
    Public Function AnalyzeDrawingEntitiesByType(entPrp As EntityProperties, entRef As String) As Dictionary(Of String, Dictionary(Of EntityPropertyType, Object))
        ' The single-reference overloads wrap the handle in a list and pass empty strings for any
        ' key they do not receive, so all three list-based forms reach the same four-argument
        ' helper.
        Dim listEntRefs As New List(Of String)
        listEntRefs.Add(entRef)

        Return VbAnalyzeDrawingEntitiesByType(entPrp, listEntRefs, String.Empty, String.Empty)
    End Function
    Public Function AnalyzeDrawingEntitiesByType(entPrp As EntityProperties, entRef As String, givenKey As String, additiveKey As String) As Dictionary(Of String, Dictionary(Of EntityPropertyType, Object))
        Dim listEntRefs As New List(Of String)
        listEntRefs.Add(entRef)

        Return VbAnalyzeDrawingEntitiesByType(entPrp, listEntRefs, givenKey, additiveKey)
    End Function

    Public Function AnalyzeDrawingEntitiesByType(entPrp As EntityProperties, entRefs As List(Of String), additiveKey As String) As Dictionary(Of String, Dictionary(Of EntityPropertyType, Object))
        Return VbAnalyzeDrawingEntitiesByType(entPrp, entRefs, String.Empty, additiveKey)
    End Function

    Public Function AnalyzeDrawingEntitiesByType(entPrp As EntityProperties, selectedLayer As List(Of String), xrefDocs As List(Of String)) As Dictionary(Of String, Dictionary(Of EntityPropertyType, Object))
        ' This overload goes to a different helper, which is filtered by layers and xref documents
        ' instead of entity handles.
        Return VbAnalyzeDrawingEntitiesByType(entPrp, selectedLayer, xrefDocs)
    End Function

    Public Function AnalyzeDrawingXrefEntitiesByHandle(entPrp As EntityProperties, selectedLayer As List(Of String), entRef As String, xrefRef As String) As Dictionary(Of String, Dictionary(Of EntityPropertyType, Object))
        Return VbAnalyzeDrawingXrefEntitiesByHandle(entPrp, selectedLayer, entRef, xrefRef)
    End Function

    Public Function AnalyzeDrawingXrefEntitiesByHandle(entPrp As EntityProperties, selectedLayer As List(Of String), entRef As String, xrefBlkObj As AcadBlock) As Dictionary(Of String, Dictionary(Of EntityPropertyType, Object))
        Return VbAnalyzeDrawingXrefEntitiesByHandle(entPrp, selectedLayer, entRef, xrefBlkObj)

    End Function

#End Region

#Region "Figuren-Funktionen"
    Public Function AddFigures(figureItems As List(Of Data.PropertyItemData),
                                cadObjGroup As CadObjectGroup,
                                figureOptions As Dictionary(Of String, Data.PMplusPropertiesDs.PropertyOptionItemsRow)) As Dictionary(Of Integer, String)

        Dim figureList As New Dictionary(Of Integer, String)

        ' One CFigure serves the whole batch. Each block is named "<ContextId>_<ItemId>", for
        ' example context 7 and item 12 give "7_12". The result is keyed by ItemId, so a repeated
        ' ItemId makes Dictionary.Add throw and aborts the loop.
        Dim cadFigure As New CFigure(cadObjGroup, figureOptions)

        For Each figureItem As Data.PropertyItemData In figureItems
            Dim figRef = cadFigure.CreateFigureBlock(figureItem.PropertyItemRow.ContextId.ToString + "_" + figureItem.PropertyItemRow.ItemId.ToString, figureItem)
            figureList.Add(figureItem.PropertyItemRow.ItemId, figRef)
        Next

        Return figureList

    End Function

#End Region

#Region "Tabellen-Funktionen"
    Public Function AddTable(insertpoint As CKoordinate, tableData As Data.PMplusPropertiesDs.PropertyTablesRow) As String
        ' Returns the table handle only when CTable.AddTable returns False, which is the success
        ' value; otherwise it returns an empty string. The overload below also passes the
        ' model-space flag.
        AddTable = String.Empty
        Dim cadTable As New CTable
        If cadTable.AddTable(insertpoint, tableData) = False Then
            AddTable = cadTable.Handle
        End If
    End Function
    Public Function AddTable(insertpoint As CKoordinate, tableData As Data.PMplusPropertiesDs.PropertyTablesRow, modelSpace As Boolean) As String
        AddTable = String.Empty
        Dim cadTable As New CTable
        If cadTable.AddTable(insertpoint, tableData, modelSpace) = False Then
            AddTable = cadTable.Handle
        End If
    End Function
#End Region

#Region "Legendenfigurenverwaltung"
    Public Function GetLegendFigureRefs() As List(Of String)
        Return New List(Of String) From {"1234"}
    End Function
#End Region

#Region "Not AutoCAD"
    Public Function TestProp() As Boolean
        Dim builder As String = String.Empty

        ' Walks every block definition of the active drawing and shows the name of each xref.
        For Each doc As AcadBlock In AcadDoc().Blocks

            If doc.IsXRef Then
                MsgBox(doc.Name)
            End If

            ' Names that start with "*" are AutoCAD's anonymous and layout-space blocks; only
            ' named definitions are searched for hatches, whose pattern names are shown.
            If doc.Name().Substring(0, 1) <> "*" Then
                For Each entity As AcadEntity In doc
                    If entity.ObjectName = "AcDbHatch" Then
                        MsgBox(TryCast(entity, AcadHatch).PatternName())
                        MsgBox(builder)
                    End If
                Next
            End If
        Next

        Return False
    End Function


    Public Function XXX() As Boolean
        Dim entA As AcadEntity
        Dim entB As AcadEntity
        Dim entC As AcadEntity
        ' Resolves three fixed handles to entities. The bounding box of the second entity sets the
        ' insertion point of the temporary block definition.
        entA = VbHandleToObject("382")
        entB = VbHandleToObject("383")
        entC = VbHandleToObject("3ef")
        Dim acadEntities As New List(Of AcadEntity)
        acadEntities.Add(entA)
        acadEntities.Add(entB)
        acadEntities.Add(entC)

        Dim bndPnts As CKoordinaten = VbGetBoundingData(entB)

        Dim tempBlkDef As New CBlockDef
        ' The definition "_TTT_" is created at the middle point of that bounding box, and the
        ' three entities are added to it. The reference is then inserted at the origin with scale
        ' 1 and rotation 0.
        tempBlkDef.InsertBlock("_TTT_", bndPnts.GetMidPoint.Point)
        tempBlkDef.AddBlockEntities(acadEntities, False, False)

        Dim blkInsPnt As New CKoordinate(0.0, 0.0, 0.0)
        Dim tempBlkRef As New CBlock
        tempBlkRef.InsertBlock("_TTT_", blkInsPnt.Point, 1.0, 1.0, 1.0, 0.0)

        'access the objects inside the new block
        Dim explodedObjs = tempBlkRef.BlockRef.Explode()
        'The block and its definition should then be deleted
        tempBlkRef.DeleteBlock()
        ' Deleting both the reference and the definition keeps the objects returned by Explode,
        ' which are separate entities in the drawing.
        tempBlkDef.BlockDef.Delete()

        ' Each exploded lightweight polyline gets new vertices forming a rectangle centred on the
        ' origin, 60 wide from x -30 to 30 and 50 high from y -25 to 25.
        For Each explodedEnt As AcadEntity In explodedObjs
            If explodedEnt.EntityName = "AcDbPolyline" Then
                Dim pLine As AcadLWPolyline = explodedEnt

                Dim listOfPoints As New List(Of CKoordinate)
                listOfPoints.Add(New CKoordinate(-30, -25, 0))
                listOfPoints.Add(New CKoordinate(30, -25, 0))
                listOfPoints.Add(New CKoordinate(30, 25, 0))
                listOfPoints.Add(New CKoordinate(-30, 25, 0))
                Dim polyLine As New CPolyline
                polyLine.PointList = listOfPoints

                pLine.Coordinates = polyLine.GetVertexList
            End If
        Next

    End Function

    Public Function XXX_2(rfVal As String) As Boolean
        Try

            ' Any handle that cannot be resolved, or an entity that cannot be converted to a block
            ' reference, ends in a message box showing the exception text; the method returns
            ' False either way.
            Dim testElt As AcadBlockReference = VbHandleToObject(rfVal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        Return False
    End Function

    Public Function XXX_1() As Boolean
        ' Loads the hatch for a fixed handle and its loop entities. The border loop is coloured
        ' cyan, and the following steps run only when a centre loop exists.
        Dim xhObj As New CHatch("455")
        xhObj.GetHatchLoopEntities()
        If Not IsNothing(xhObj.BorderLoop) Then
            xhObj.BorderLoop.Color = ACAD_COLOR.acCyan
        End If
        If Not IsNothing(xhObj.CenterLoop) Then
            ' The centre loop's bounding box becomes the polygon for both selections. The
            ' dictionary is keyed by handle and starts with the loop itself, so nothing is
            ' recolored twice.
            Dim boundData As CKoordinaten = VbGetBoundingData(xhObj.CenterLoop)
            Dim blkDstDict As New Dictionary(Of String, AcadEntity)
            blkDstDict.Add(xhObj.CenterLoop.Handle, xhObj.CenterLoop)
            Dim selectWin As New CSelection("_HATCH_SYMB_WINDOWMODELOBJECTS_")
            selectWin.PointList = boundData.PointList
            selectWin.SelectMode = CSelection.SelectionMode.Polygon
            selectWin.SelectAc = AcSelect.acSelectionSetWindowPolygon
            ' The window polygon collects entities lying wholly inside the box, skipping the hatch
            ' and the centre loop.
            selectWin.SelectObjects()
            For Each blkEntity As AcadEntity In selectWin.SelectionSet
                If Not blkEntity.Handle = xhObj.Handle And Not blkEntity.Handle = xhObj.CenterLoop.Handle Then
                    blkDstDict.Add(blkEntity.Handle, blkEntity)
                End If
            Next
            selectWin = New CSelection("_HATCH_SYMB_CROSSINGMODELOBJECTS_")
            selectWin.PointList = boundData.PointList
            selectWin.SelectMode = CSelection.SelectionMode.Polygon
            selectWin.SelectAc = AcSelect.acSelectionSetCrossingPolygon
            ' The crossing polygon also returns entities that only touch the box. Those not
            ' collected yet are kept only if they actually intersect the centre loop.
            selectWin.SelectObjects()
            Dim hasInters As Object
            For Each blkEntity As AcadEntity In selectWin.SelectionSet
                If Not blkEntity.Handle = xhObj.Handle And Not blkEntity.Handle = xhObj.CenterLoop.Handle And Not blkDstDict.ContainsKey(blkEntity.Handle) Then
                    hasInters = blkEntity.IntersectWith(xhObj.CenterLoop, AcExtendOption.acExtendNone)
                    ' IntersectWith returns x, y, z triples in a flat array. One intersection
                    ' gives UBound 2, and no intersection gives an empty array with UBound -1, so
                    ' any value above 0 means at least one point.
                    If UBound(hasInters) > 0 Then
                        blkDstDict.Add(blkEntity.Handle, blkEntity)
                    End If
                End If
            Next
            For Each blkEntity As AcadEntity In blkDstDict.Values
                ' Every collected entity, including the centre loop, is coloured yellow.
                blkEntity.Color = ACAD_COLOR.acYellow
            Next
        End If

    End Function

    Public Function TestBlockRefs() As Boolean
        Dim seBlock As AcadBlock
        Dim seDoc As AcadDocument = Nothing
        Dim seEntity As AcadEntity = Nothing

        Dim builder As String = String.Empty

        ' Searches the block definitions for "_Schraff1". For that block it counts the entities,
        ' remembers the first one, and collects each entity's name and handle into builder.
        For Each seBlock In AcadDoc.Blocks
            If seBlock.Name = "_Schraff1" Then
                seDoc = seBlock.Document
                Dim count As Integer = 0
                For Each entity As AcadEntity In seBlock
                    count = count + 1
                    If IsNothing(seEntity) Then
                        seEntity = entity
                    End If
                    builder = builder & entity.EntityName & ": " & entity.Handle.ToString & vbCrLf
                Next
                MsgBox(seBlock.Name & ": " & count.ToString)
                ' Looks up one fixed key with Item and then scans the block for an entity with the
                ' same handle string, showing the entity name each time.
                MsgBox(seBlock.Item("293").EntityName)
                For Each entity As AcadEntity In seBlock
                    If entity.Handle = "293" Then
                        MsgBox(entity.EntityName)
                    End If
                Next
            End If

        Next

        MsgBox(builder)
        ' seDoc is assigned only when the named block was found.
        MsgBox(seDoc.FullName)
        MsgBox("a")
        MsgBox("e")
        Return False
    End Function
#End Region


#End Region

End Class
