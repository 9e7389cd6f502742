' Wraps one AutoCAD hatch so the program can create it from stored boundary loops, read its
' boundary loops back, copy formatting from another hatch, or find a hatch lying across a given
' entity. The hatch is held in m_hatchObj. It is set by a constructor, the Handle or HatchObj
' property, AddHatch or GetHatchObjByEntity. GetHatchLoopEntities and
' SetHatchPropertiesByHatchObject need it set first. AddHatch consumes the OuterLoops and
' InnerLoops dictionaries, keyed by loop number, while GetHatchLoopEntities rebuilds them from an
' existing hatch together with LoopObjects and the border and center results. The
' Boolean-returning methods return True on failure rather than on success.
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Interop

Public Class CHatch
    ''' <summary>
    ''' ObjId is only stored and returned; nothing in this class reads it.
    ''' </summary>
    Private m_objId As Long
    Private m_hatchObj As AcadHatch
    ''' <summary>
    ''' Held for callers only; nothing in this class reads it.
    ''' </summary>
    Private m_eedType As CXData.EEDType
    ''' <summary>
    ''' Boundary entities per loop number; AddHatch appends each list as one outer loop, and
    ''' GetHatchLoopEntities fills it with the entities it classifies as outer.
    ''' </summary>
    Private m_outerLoops As Dictionary(Of Int32, List(Of AcadEntity))
    ''' <summary>
    ''' Inner counterpart of m_outerLoops, appended after the outer list of the same loop number.
    ''' </summary>
    Private m_innerLoops As Dictionary(Of Int32, List(Of AcadEntity))
    ''' <summary>
    ''' Keyed by entity handle, case-insensitively once GetHatchLoopEntities builds it; stays
    ''' Nothing until that runs or a caller assigns it.
    ''' </summary>
    Private m_loopObjects As Dictionary(Of String, CHatchLoop) = Nothing
    ''' <summary>
    ''' Largest single boundary entity by bounding area, and below it the whole loop with the
    ''' largest combined area; only GetHatchLoopEntities writes these.
    ''' </summary>
    Private m_borderLoop As AcadEntity = Nothing
    Private m_borderLoops As List(Of AcadEntity) = Nothing
    ''' <summary>
    ''' Smallest entity classified Inner or Both, and below it the whole loop with the smallest
    ''' combined bounding area.
    ''' </summary>
    Private m_centerLoop As AcadEntity = Nothing
    Private m_centerLoops As List(Of AcadEntity) = Nothing

    ''' <summary>
    ''' Result of IsLoopEntity: which of two scaled test copies of a boundary entity crossed the
    ''' hatch; None means neither did or the entity is itself a hatch.
    ''' </summary>
    Public Enum LoopPosition
        None = 0
        Inner = 1
        Outer = 2
        Both = 3
    End Enum
    
    Public Sub New()
    End Sub

    ''' <summary>
    ''' If resolving the handle throws, no hatch is held and Handle then returns an empty string.
    ''' </summary>
    Public Sub New(handle As String)
        Try
            m_hatchObj = VbHandleToObject(handle)
        Catch ex As Exception
            m_hatchObj = Nothing
        End Try
    End Sub

    Public Sub New(hatchObj As AcadHatch)
        Try
            m_hatchObj = hatchObj
        Catch ex As Exception
            hatchObj = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a hatch that does not exist yet; AddHatch consumes these dictionaries later.
    ''' </summary>
    Public Sub New(outerLoops As Dictionary(Of Int32, List(Of AcadEntity)), innerLoops As Dictionary(Of Int32, List(Of AcadEntity)))
        m_outerLoops = outerLoops
        m_innerLoops = innerLoops
    End Sub

    Public Property ObjId() As Long
        Get
            Return m_objId
        End Get
        Set(value As Long)
            m_objId = value
        End Set
    End Property

    ''' <summary>
    ''' Reading gives an empty string when no hatch is held; setting resolves the handle through
    ''' VbHandleToObject with no error handling here.
    ''' </summary>
    Public Property Handle() As String
        Get
            Dim handleValue As String = String.Empty
            If m_hatchObj IsNot Nothing Then
                handleValue = m_hatchObj.Handle
            End If
            Return handleValue
        End Get
        Set(value As String)
            m_hatchObj = VbHandleToObject(value)
        End Set
    End Property

    Public Property HatchObj() As AcadHatch
        Get
            Return m_hatchObj
        End Get
        Set(value As AcadHatch)
            m_hatchObj = value
        End Set
    End Property

    Public Property EEDType() As CXData.EEDType
        Get
            Return m_eedType
        End Get
        Set(value As CXData.EEDType)
            m_eedType = value
        End Set
    End Property

    Public ReadOnly Property BorderLoop() As AcadEntity
        Get
            Return m_borderLoop
        End Get
    End Property

    Public ReadOnly Property BorderLoops() As List(Of AcadEntity)
        Get
            Return m_borderLoops
        End Get
    End Property

    Public ReadOnly Property CenterLoop() As AcadEntity
        Get
            Return m_centerLoop
        End Get
    End Property

    Public ReadOnly Property CenterLoops() As List(Of AcadEntity)
        Get
            Return m_centerLoops
        End Get
    End Property

    Public Property OuterLoops() As Dictionary(Of Int32, List(Of AcadEntity))
        Get
            Return m_outerLoops
        End Get
        Set(value As Dictionary(Of Int32, List(Of AcadEntity)))
            m_outerLoops = value
        End Set
    End Property

    Public Property InnerLoops() As Dictionary(Of Int32, List(Of AcadEntity))
        Get
            Return m_innerLoops
        End Get
        Set(value As Dictionary(Of Int32, List(Of AcadEntity)))
            m_innerLoops = value
        End Set
    End Property

    Public Property LoopObjects() As Dictionary(Of String, CHatchLoop)
        Get
            Return m_loopObjects
        End Get
        Set(value As Dictionary(Of String, CHatchLoop))
            m_loopObjects = value
        End Set
    End Property

    ''' <summary>
    ''' Overload that creates the hatch without copying formatting from a source hatch.
    ''' </summary>
    Public Function AddHatch(patternType As Int32, patternName As String, isAsso As Boolean, modelSpace As Boolean, ByRef loopError As Boolean) As Boolean
        Return AddHatch(patternType, patternName, isAsso, modelSpace, Nothing, loopError)
    End Function

    Public Function AddHatch(patternType As Int32, patternName As String, isAsso As Boolean, modelSpace As Boolean, sourceHtch As AcadHatch, ByRef loopError As Boolean) As Boolean
        ' ***************************************************************
        ' * Zeichnet eine neue Schraffur mit anschließender Formatierung
        ' * über eine Quellschraffur
        ' ***************************************************************
        Dim errFlag As Boolean = False

        Try
            ' Reset first so a True left by the caller never survives; it is raised only when
            ' appending a loop fails, which does not stop the remaining loops.
            loopError = False
            If modelSpace Then
                m_hatchObj = AcadDoc().ModelSpace.AddHatch(patternType, patternName, isAsso)
            Else
                m_hatchObj = AcadDoc().PaperSpace.AddHatch(patternType, patternName, isAsso)
            End If
            ' Schraffur-Eigenschaften setzen
            If Not IsNothing(sourceHtch) Then
                ' Schraffur-Formatierung setzen
                SetHatchPropertiesByHatchObject(sourceHtch)
            End If
            'Schleifenobjekte setzen
            Dim loopCount As Int32 = -1
            ' loopCount becomes the highest key across both dictionaries, and keys below zero are
            ' never visited. Example: outer keys {0, 2} and inner key {1} give loopCount 2, so
            ' loop 0 is appended as outer, loop 1 as inner and loop 2 as outer, in that order.
            If Not IsNothing(m_outerLoops) Then
                For Each outerLoopKey In m_outerLoops.Keys
                    If outerLoopKey > loopCount Then
                        loopCount = outerLoopKey
                    End If
                Next
            Else
                ' A missing dictionary is replaced with an empty one, so the ContainsKey checks
                ' below need no null test; the instance keeps it afterwards.
                m_outerLoops = New Dictionary(Of Integer, List(Of AcadEntity))
            End If
            If IsNothing(m_innerLoops) Then
                m_innerLoops = New Dictionary(Of Integer, List(Of AcadEntity))
            Else
                For Each innerLoopKey In m_innerLoops.Keys
                    If innerLoopKey > loopCount Then
                        loopCount = innerLoopKey
                    End If
                Next
            End If
            If loopCount >= 0 Then
                ' Within one loop number the outer list is appended before the inner one; numbers
                ' with no entry in either dictionary are skipped.
                For loopNo = 0 To loopCount
                    'Äußere Verrandungen hinzufügen
                    If m_outerLoops.ContainsKey(loopNo) Then
                        Dim outerLoops As AcadEntity() = m_outerLoops(loopNo).ToArray
                        If AddLoopEntity(outerLoops, True) Then
                            loopError = True
                        End If
                    End If
                    'Innere Verrandungen hinzufügen
                    If m_innerLoops.ContainsKey(loopNo) Then
                        Dim innerLoops As AcadEntity() = m_innerLoops(loopNo).ToArray
                        If AddLoopEntity(innerLoops, False) Then
                            loopError = True
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ' Any caught failure discards the reference, but nothing here deletes a hatch already
            ' added to the drawing.
            errFlag = True
            m_hatchObj = Nothing
        End Try
        Return errFlag
    End Function

    ''' <summary>
    ''' Appends the entities as one boundary loop of m_hatchObj, outer or inner by the flag; returns
    ''' True if the append throws.
    ''' </summary>
    Private Function AddLoopEntity(outLps() As AcadEntity, outerLp As Boolean) As Boolean
        Dim errFlag As Boolean = False

        Try
            If outerLp Then
                m_hatchObj.AppendOuterLoop(outLps)
            Else
                m_hatchObj.AppendInnerLoop(outLps)
            End If
        Catch ex As Exception
            errFlag = True
        End Try

        Return errFlag
    End Function

    Public Function GetHatchLoopEntities() As Boolean
        Dim errFlag As Boolean = False

        Try
            ' All results are rebuilt from scratch; the comparer makes handles that differ only in
            ' letter case count as one key.
            m_loopObjects = New Dictionary(Of String, CHatchLoop)(StringComparer.OrdinalIgnoreCase)
            m_centerLoop = Nothing
            m_outerLoops = New Dictionary(Of Integer, List(Of AcadEntity))
            m_innerLoops = New Dictionary(Of Integer, List(Of AcadEntity))
            ' -1 marks that nothing was found yet. Border comparisons use strict greater-than, so
            ' the first of equal areas wins; center comparisons accept any area while the marker
            ' is still -1.
            Dim borderArea As Double = -1
            Dim centerArea As Double = -1
            Dim bordersArea As Double = -1
            Dim centersArea As Double = -1

            For loopNo = 0 To m_hatchObj.NumberOfLoops - 1
                Dim loops As Object = Nothing
                ' GetLoopAt fills loops with the entity array of this boundary loop; a Nothing
                ' result skips the loop number entirely.
                m_hatchObj.GetLoopAt(loopNo, loops)
                If Not IsNothing(loops) Then
                    Dim outerLoops As New List(Of AcadEntity)
                    Dim innerLoops As New List(Of AcadEntity)
                    Dim boundingData As New CKoordinaten
                    Dim allLoops As New List(Of AcadEntity)
                    For entObjCounter = LBound(loops) To UBound(loops)
                        Dim entObj As AcadEntity = loops(entObjCounter)
                        allLoops.Add(entObj)
                        Dim isOuterLoop As LoopPosition = IsLoopEntity(m_hatchObj.Handle, entObj.Handle)
                        Dim hatchLoop As New CHatchLoop
                        hatchLoop.LoopObj = entObj
                        ' Outer and Both count as outer; Inner and None both land in the inner
                        ' list.
                        Dim loopPos As LoopPosition = IsLoopEntity(m_hatchObj.Handle, entObj.Handle)
                        If loopPos = LoopPosition.Outer Or loopPos = LoopPosition.Both Then
                            hatchLoop.IsOuter = True
                        Else
                            hatchLoop.IsOuter = False
                        End If
                        hatchLoop.LoopNo = loopNo
                        If hatchLoop.IsOuter Then
                            outerLoops.Add(entObj)
                        Else
                            innerLoops.Add(entObj)
                        End If
                        ' An entity listed by several loops keeps the CHatchLoop of the first loop
                        ' that listed it.
                        If Not m_loopObjects.ContainsKey(entObj.Handle) Then
                            m_loopObjects.Add(entObj.Handle, hatchLoop)
                        End If
                        'Die BorderLoop und die CenterLoop
                        Dim bData As CKoordinaten = VbGetBoundingData(entObj.Handle)
                        Dim actData As Double = bData.Area
                        ' Example: entities with bounding areas 50, 200 and 10 make the 200 one
                        ' the border loop; if only the 50 and 10 ones are Inner or Both, the 10
                        ' one becomes the center loop.
                        If actData > borderArea Then
                            m_borderLoop = entObj
                            borderArea = actData
                        End If
                        If (loopPos = LoopPosition.Inner Or loopPos = LoopPosition.Both) AndAlso (centerArea = -1 Or actData < centerArea) Then
                            m_centerLoop = entObj
                            centerArea = actData
                        End If

                        ' Accumulates the bounding data of every entity in this loop with
                        ' SizeComparison.Bigger, so the loop's combined area can be compared
                        ' below.
                        boundingData.AddNewKoordinaten(bData, CKoordinaten.SizeComparison.Bigger)
                    Next entObjCounter
                    Dim loopsArea As Double = boundingData.Area
                    ' Whole loops compete like single entities but regardless of position: largest
                    ' combined area for BorderLoops, smallest for CenterLoops.
                    If loopsArea > bordersArea Then
                        m_borderLoops = allLoops
                        bordersArea = loopsArea
                    End If
                    If centersArea = -1 Or loopsArea < centersArea Then
                        m_centerLoops = allLoops
                        centersArea = loopsArea
                    End If

                    ' Only non-empty lists are stored, so a loop number can appear in either
                    ' dictionary, both or neither.
                    If outerLoops.Count > 0 Then
                        m_outerLoops.Add(loopNo, outerLoops)
                    End If
                    If innerLoops.Count > 0 Then
                        m_innerLoops.Add(loopNo, innerLoops)
                    End If
                End If
            Next loopNo

        Catch ex As Exception
            ' A failure part way keeps whatever was collected for earlier loops.
            errFlag = True
        End Try

        Return errFlag
    End Function

    ''' <summary>
    ''' Copies pattern, colour, transparency, style, linetype, material and visibility from
    ''' sourceHtch onto the held hatch, and plot style through VbSetPlotStyle. The first property
    ''' that throws stops the rest and returns True, while the earlier ones stay copied.
    ''' </summary>
    Public Function SetHatchPropertiesByHatchObject(sourceHtch As AcadHatch) As Boolean
        ' ***************************************************************
        ' * Hatch-Properties von anderem Hatch übernehmen, in welchem
        ' * beionah Hatch-Properties gesetzt werden. Diese Funktion ist
        ' * original aus der Grundlage.dvb-Module und wurde von mir 
        ' * übernommen, damit ich Linetypes und Farben neu hinzufügen kann.
        ' **********************************************************
        Dim errFlag As Boolean = False

        Try
            'Eigenschaften übertragen 
            m_hatchObj.PatternScale = sourceHtch.PatternScale
            m_hatchObj.PatternAngle = sourceHtch.PatternAngle
            m_hatchObj.Color = sourceHtch.Color
            m_hatchObj.BackgroundColor = sourceHtch.BackgroundColor
            m_hatchObj.EntityTransparency = sourceHtch.EntityTransparency
            m_hatchObj.HatchStyle = sourceHtch.HatchStyle
            m_hatchObj.Linetype = sourceHtch.Linetype
            m_hatchObj.Material = sourceHtch.Material
            m_hatchObj.PatternDouble = sourceHtch.PatternDouble
            m_hatchObj.PatternSpace = sourceHtch.PatternSpace
            VbSetPlotStyle(sourceHtch, m_hatchObj)
            m_hatchObj.Visible = sourceHtch.Visible

        Catch ex As Exception
            errFlag = True
        End Try
        Return errFlag
    End Function

    ''' <summary>
    ''' Classifies a boundary entity by testing a temporary copy against the hatch. The copy is
    ''' first shrunk to 99% around its bounding-box midpoint, then scaled by 1.02 from the same
    ''' point, giving 0.99 × 1.02 = 1.0098 of the original size, about 1% larger.
    ''' </summary>
    Private Function IsLoopEntity(htchRf As String, loopRf As String) As LoopPosition
        Dim isLoopFlag As LoopPosition = LoopPosition.None
        Dim testHatchLoop As AcadEntity = Nothing

        Try
            Dim hatchObj As AcadEntity = VbHandleToObject(htchRf)
            Dim loopObj As AcadEntity = VbHandleToObject(loopRf)

            If loopObj.ObjectName <> "AcDbHatch" Then ' Höhere Muster kann man mit IntersectWith nicht testen, weil sie selbst eine Verrandung haben
                If Not IsNothing(hatchObj) And Not IsNothing(loopObj) Then
                    ' Only a copy is scaled, so the drawing's real boundary entity is never
                    ' changed.
                    testHatchLoop = loopObj.Copy
                    Dim boundingData As CKoordinaten = VbGetBoundingDataEntities(New List(Of AcadEntity) From {testHatchLoop})
                    testHatchLoop.ScaleEntity(boundingData.GetMidPoint.Point, 0.99)
                    Dim innerFlag As Boolean = False
                    Dim outerFlag As Boolean = False
                    ' One intersection point comes back as three coordinates, upper bound 2, so >
                    ' 0 means at least one point was found.
                    If UBound(testHatchLoop.IntersectWith(hatchObj, AcExtendOption.acExtendNone)) > 0 Then
                        outerFlag = True
                    Else
                        outerFlag = False
                    End If
                    ' The midpoint was taken before shrinking and is reused, so both scalings
                    ' share one centre.
                    testHatchLoop.ScaleEntity(boundingData.GetMidPoint.Point, 1.02)
                    If UBound(testHatchLoop.IntersectWith(hatchObj, AcExtendOption.acExtendNone)) > 0 Then
                        innerFlag = True
                    Else
                        innerFlag = False
                    End If
                    ' Both copies crossing gives Both, only the enlarged one gives Inner, only the
                    ' shrunk one gives Outer, and neither leaves None.
                    If innerFlag And outerFlag Then
                        isLoopFlag = LoopPosition.Both
                    ElseIf innerFlag And Not outerFlag Then
                        isLoopFlag = LoopPosition.Inner
                    ElseIf Not innerFlag And outerFlag Then
                        isLoopFlag = LoopPosition.Outer
                    End If
                End If
            Else
                isLoopFlag = LoopPosition.None
            End If

        Catch ex As Exception
            ' The error is shown to the user and the flag reached so far is returned, None if the
            ' failure came before classification.
            MsgBox(ex.Message)
        End Try

        ' Deleted outside the Try so the temporary copy is removed even when the test threw.
        If Not IsNothing(testHatchLoop) Then
            testHatchLoop.Delete()
        End If

        Return isLoopFlag
    End Function

    ''' <summary>
    ''' Resolves the handle and delegates; an unresolvable handle clears the held hatch and reports
    ''' failure.
    ''' </summary>
    Public Function GetHatchObjByEntity(entObjHandle As String) As Boolean
        Dim errFlag As Boolean
        Dim entObj As AcadEntity = VbHandleToObject(entObjHandle)

        If Not IsNothing(entObj) Then
            errFlag = GetHatchObjByEntity(entObj)
        Else
            m_hatchObj = Nothing
            errFlag = True
        End If

        Return errFlag
    End Function

    ''' <summary>
    ''' Selects with a crossing polygon over the entity's bounding area enlarged by a factor of
    ''' 1.05. When several hatches are selected, the last one in the selection set is kept; finding
    ''' none leaves HatchObj Nothing but still returns False.
    ''' </summary>
    Public Function GetHatchObjByEntity(entObj As AcadEntity) As Boolean
        Dim errFlag As Boolean

        Try
            m_hatchObj = Nothing
            If Not IsNothing(entObj) Then
                Dim bData As CKoordinaten = VbGetBoundingData(entObj)
                bData.ChangeSize(1.05)
                Dim hatchSelObjs As New CSelection("_HATCH_SYMB_REC_CROSSING_OBJECTS_")
                hatchSelObjs.PointList = bData.PointList
                hatchSelObjs.SelectMode = CSelection.SelectionMode.Polygon
                hatchSelObjs.SelectAc = AcSelect.acSelectionSetCrossingPolygon
                hatchSelObjs.SelectObjects()
                For Each selObj In hatchSelObjs.SelectionSet
                    Dim selectObj As AcadEntity = selObj
                    If selectObj.EntityName = "AcDbHatch" Then
                        m_hatchObj = selectObj
                    End If
                Next
            Else
                errFlag = True
            End If

        Catch ex As Exception
            errFlag = True
            MsgBox(ex.Message)
        End Try

        Return errFlag
    End Function
End Class

''' <summary>
''' Describes one boundary entity as filled by GetHatchLoopEntities; the defaults, outer and loop
''' -1, apply until it sets them.
''' </summary>
Public Class CHatchLoop
    Public LoopObj As AcadEntity = Nothing
    Public IsOuter As Boolean = True
    Public LoopNo As Int32 = -1
End Class
