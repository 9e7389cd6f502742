' Wraps one AutoCAD lightweight polyline or multiline together with an in-memory list of
' CKoordinate vertices and a set of reference strings. Vertices are built in memory from a
' rectangle, two corners or a midpoint with width and height. They are flattened by the
' vertex-list functions into the flat Double arrays AutoCAD expects, then drawn by the Add methods
' or written back by the Update methods. Read-back functions parse the entity's Coordinates array
' into points and derive corners and angle from its first and fourth vertices.
' GetPlanPolylineByViewports combines all of this: it projects a detail viewport's frame into an
' overview viewport and clips it against that frame into edge pieces collected in PlanPolylines.
' Most Boolean methods return False on success and True once an exception was caught.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Libraries.PMplus.Common
Imports Belnotor.Libraries.PMplus.Data

Public Class CPolyline
    Private m_objId As Long
    Private m_layout As AcadLayout
    ''' <summary>
    ''' Drawing entities backing this object; each constructor fills one of the two, and the Handle
    ''' getter looks at the polyline before the multiline.
    ''' </summary>
    Private m_polyline As AcadLWPolyline
    Private m_multiline As AcadMLine
    Private m_eedType As CXData.EEDType
    ''' <summary>
    ''' Starts as an empty list so Count checks work. Several constructors set it to Nothing when
    ''' they fail, and the PointList getter refills it from the entity's corners whenever it is
    ''' empty.
    ''' </summary>
    Private m_pointList As New List(Of CKoordinate)
    Private m_parentRef As String = String.Empty
    Private m_viewportRef As String = String.Empty
    Private m_secondViewportRef As String = String.Empty
    Private m_textRef As String = String.Empty
    ''' <summary>
    ''' Two-point segment used only by the line vertex lists and the line Add and Update methods,
    ''' for example the clipped edge pieces in GetPlanPolylineByViewports.
    ''' </summary>
    Private m_linePoints As CKoordinaten
    ''' <summary>
    ''' Edge or frame pieces keyed by entity handle. GetPlanPolylineByViewports rebuilds this
    ''' dictionary on each call, and DeletePolyline removes this object's own entry.
    ''' </summary>
    Private m_planPolylines As Generic.Dictionary(Of String, CPolyline)
    Private m_bezeichnung As String = String.Empty
    Private m_mapName As String = String.Empty
    Private m_mapNr As Integer = 0

    Sub New()

    End Sub

    ''' <summary>
    ''' A handle that cannot be resolved leaves m_polyline as Nothing instead of throwing, so
    ''' callers must check Polyline before use.
    ''' </summary>
    Sub New(ByVal handle As String)
        Try
            m_polyline = VbHandleToObject(handle)
        Catch ex As Exception
            m_polyline = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The flag decides which field receives the resolved object; on failure only that field is
    ''' cleared.
    ''' </summary>
    Sub New(ByVal handle As String, ByVal multiline As Boolean)
        Try
            If Not multiline Then
                m_polyline = VbHandleToObject(handle)
            Else
                m_multiline = VbHandleToObject(handle)
            End If
        Catch ex As Exception
            If Not multiline Then
                m_polyline = Nothing
            Else
                m_multiline = Nothing
            End If
        End Try
    End Sub

    Sub New(ByVal polylineObj As AcadLWPolyline)
        Try
            m_polyline = polylineObj
        Catch ex As Exception
            m_polyline = Nothing
        End Try
    End Sub

    Sub New(ByVal multilineObj As AcadMLine)
        Try
            m_multiline = multilineObj
        Catch ex As Exception
            m_polyline = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds the four corners from the minimum corner in the order bottom-left, top-left,
    ''' top-right, bottom-right. For example, min (0,0) with width 10 and height 5 gives (0,0),
    ''' (0,5), (10,5), (10,0). Z is copied from the minimum point.
    ''' </summary>
    Sub New(ByVal rectMinPoint As CKoordinate, ByVal rectWidth As Double, ByVal rectHeight As Double)
        Try
            m_pointList = New List(Of CKoordinate)
            m_pointList.Add(New CKoordinate(rectMinPoint.X, rectMinPoint.Y, rectMinPoint.Z))
            m_pointList.Add(New CKoordinate(rectMinPoint.X, rectMinPoint.Y + rectHeight, rectMinPoint.Z))
            m_pointList.Add(New CKoordinate(rectMinPoint.X + rectWidth, rectMinPoint.Y + rectHeight, rectMinPoint.Z))
            m_pointList.Add(New CKoordinate(rectMinPoint.X + rectWidth, rectMinPoint.Y, rectMinPoint.Z))
        Catch ex As Exception
            m_pointList = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The list reference is stored, not copied, so PointListOffset later moves the caller's
    ''' CKoordinate objects too.
    ''' </summary>
    Sub New(ByVal points As List(Of CKoordinate))
        Try
            m_pointList = points
        Catch ex As Exception
            m_pointList = Nothing
        End Try
    End Sub

    Sub New(ByVal pointValues As List(Of Double), ByVal zValue As Boolean)
        Try
            m_pointList = VbGetKoordinatenbyDoubleValues(pointValues, zValue)
        Catch ex As Exception
            m_pointList = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Uses KoordinateA and KoordinateB as opposite corners, giving A, (A.X,B.Y), B, (B.X,A.Y). The
    ''' two-argument CKoordinate constructor is used, so no Z is taken from the inputs.
    ''' </summary>
    Sub New(ByVal cornerPoints As CKoordinaten)
        Try
            'Punktliste für Eckpunktpolyline erstellen
            m_pointList = New List(Of CKoordinate)
            m_pointList.Add(New CKoordinate(cornerPoints.KoordinateA.X, cornerPoints.KoordinateA.Y))
            m_pointList.Add(New CKoordinate(cornerPoints.KoordinateA.X, cornerPoints.KoordinateB.Y))
            m_pointList.Add(New CKoordinate(cornerPoints.KoordinateB.X, cornerPoints.KoordinateB.Y))
            m_pointList.Add(New CKoordinate(cornerPoints.KoordinateB.X, cornerPoints.KoordinateA.Y))
        Catch ex As Exception
            m_pointList = Nothing
        End Try
    End Sub

    Public Property ObjId() As Long
        Get
            Return m_objId
        End Get

        Set(ByVal value As Long)
            m_objId = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns an empty string when neither entity exists. The setter always resolves
    ''' into m_polyline, even for an object that was built around a multiline.
    ''' </summary>
    Public Property Handle() As String
        Get
            Dim retValue As String = String.Empty
            If Not m_polyline Is Nothing Then
                retValue = m_polyline.Handle
            ElseIf Not m_multiline Is Nothing Then
                retValue = m_multiline.Handle
            End If

            Return retValue
        End Get

        Set(ByVal value As String)
            m_polyline = VbHandleToObject(value)
        End Set
    End Property

    Public Property EEDType() As CXData.EEDType
        Get
            Return m_eedType
        End Get

        Set(ByVal value As CXData.EEDType)
            m_eedType = value
        End Set
    End Property

    ''' <summary>
    ''' Reads True when no polyline exists; multilines are not consulted by this or the following
    ''' style properties.
    ''' </summary>
    Public Property Visible() As Boolean
        Get
            Dim retValue As Boolean = True
            If Not m_polyline Is Nothing Then
                retValue = m_polyline.Visible
            End If

            Return retValue
        End Get

        Set(ByVal value As Boolean)
            If Not m_polyline Is Nothing Then m_polyline.Visible = value
        End Set
    End Property

    Public Property Polyline() As AcadLWPolyline
        Get
            Return m_polyline
        End Get

        Set(ByVal value As AcadLWPolyline)
            m_polyline = value
        End Set
    End Property

    Public Property Multiline() As AcadMLine
        Get
            Return m_multiline
        End Get

        Set(ByVal value As AcadMLine)
            m_multiline = value
        End Set
    End Property
    Public Property Closed() As Boolean
        Get
            Dim retVal As Boolean = False
            If Not m_polyline Is Nothing Then retVal = m_polyline.Closed
            Return retVal
        End Get

        Set(ByVal value As Boolean)
            If Not m_polyline Is Nothing Then
                m_polyline.Closed = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Setting a layer goes through VbSetLayer rather than assigning the entity's Layer directly;
    ''' without a polyline the value is dropped.
    ''' </summary>
    Public Property Layer() As String
        Get
            Dim retVal As String = String.Empty
            If Not m_polyline Is Nothing Then retVal = m_polyline.Layer
            Return retVal
        End Get

        Set(ByVal value As String)
            If Not m_polyline Is Nothing Then
                VbSetLayer(value, m_polyline)
            End If
        End Set
    End Property

    Public Property Linetype() As String
        Get
            Dim retVal As String = String.Empty
            If Not m_polyline Is Nothing Then retVal = m_polyline.Linetype
            Return retVal
        End Get

        Set(ByVal value As String)
            If Not m_polyline Is Nothing Then
                VbSetLinetype(value, m_polyline)
            End If
        End Set
    End Property

    Public Property ConstantWidth() As Double
        Get
            Dim retVal As Double = 0
            If Not m_polyline Is Nothing Then retVal = m_polyline.ConstantWidth
            Return retVal
        End Get

        Set(ByVal value As Double)
            If Not m_polyline Is Nothing Then m_polyline.ConstantWidth = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the string "0" when there is no polyline.
    ''' </summary>
    Public Property Transparency() As String
        Get
            Dim retVal As String = "0"
            If Not m_polyline Is Nothing Then retVal = m_polyline.EntityTransparency
            Return retVal
        End Get

        Set(ByVal value As String)
            If Not m_polyline Is Nothing Then
                m_polyline.EntityTransparency = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Lazy fill: an empty list is replaced by the entity's first four corners. If there is no
    ''' polyline it stays empty, and a list set to Nothing makes the Count access throw.
    ''' </summary>
    Public Property PointList() As List(Of CKoordinate)
        Get
            If m_pointList.Count = 0 Then m_pointList = GetCornerPoints()
            Return m_pointList
        End Get

        Set(ByVal value As List(Of CKoordinate))
            m_pointList = value
        End Set
    End Property

    Public Property LinePoints() As CKoordinaten
        Get
            Return m_linePoints
        End Get

        Set(ByVal value As CKoordinaten)
            m_linePoints = value
        End Set
    End Property

    Public Property PlanPolylines() As Generic.Dictionary(Of String, CPolyline)
        Get
            Return m_planPolylines
        End Get

        Set(ByVal value As Generic.Dictionary(Of String, CPolyline))
            m_planPolylines = value
        End Set
    End Property

    Public Property ParentRef() As String
        Get
            Return m_parentRef
        End Get

        Set(ByVal value As String)
            m_parentRef = value
        End Set
    End Property

    Public Property ViewportRef() As String
        Get
            Return m_viewportRef
        End Get

        Set(ByVal value As String)
            m_viewportRef = value
        End Set
    End Property

    Public Property SecondViewportRef() As String
        Get
            Return m_secondViewportRef
        End Get

        Set(ByVal value As String)
            m_secondViewportRef = value
        End Set
    End Property

    Public Property TextRef() As String
        Get
            Return m_textRef
        End Get

        Set(ByVal value As String)
            m_textRef = value
        End Set
    End Property

    ''' <summary>
    ''' Without a polyline an empty CKoordinaten is returned instead of Nothing.
    ''' </summary>
    Public ReadOnly Property Bounding() As CKoordinaten
        Get
            Dim retValue As New CKoordinaten

            If Not m_polyline Is Nothing Then
                retValue = basCommon.VbGetBoundingData(m_polyline.Handle)
            End If

            Return retValue
        End Get
    End Property

    ''' <summary>
    ''' Center of the entity's bounding box as computed by VbGetBoundingData; a new empty
    ''' CKoordinate when there is no polyline.
    ''' </summary>
    Public ReadOnly Property MidPoint() As CKoordinate
        Get
            Dim retValue As New CKoordinate

            If Not m_polyline Is Nothing Then
                retValue = basCommon.VbGetBoundingData(m_polyline.Handle).GetMidPoint
            End If

            Return retValue
        End Get
    End Property

    Public Property Bezeichnung() As String
        Get
            Return m_bezeichnung
        End Get

        Set(ByVal value As String)
            m_bezeichnung = value
        End Set
    End Property

    Public Property MapName() As String
        Get
            Return m_mapName
        End Get

        Set(ByVal value As String)
            m_mapName = value
        End Set
    End Property

    Public Property MapNr() As Integer
        Get
            Return m_mapNr
        End Get

        Set(ByVal value As Integer)
            m_mapNr = value
        End Set
    End Property

    ''' <summary>
    ''' Passing Nothing makes the copy keep the original's coordinates unchanged.
    ''' </summary>
    Public Function GetRefFromCopyPolyline() As String
        Return GetRefFromCopyPolyline(Nothing)
    End Function

    ''' <summary>
    ''' Copies the entity and returns the handle of the copy. When copyPoints has entries, they are
    ''' flattened into X,Y pairs and replace the copy's vertices; Z values are dropped.
    ''' </summary>
    Public Function GetRefFromCopyPolyline(ByVal copyPoints As List(Of CKoordinate)) As String
        Dim retVal As String = String.Empty

        Try
            Dim copyPl As AcadLWPolyline = m_polyline.Copy
            retVal = copyPl.Handle

            Dim pointList As Object = Nothing
            If Not copyPoints Is Nothing Then
                If copyPoints.Count > 0 Then
                    ' The upper bound is Count*2-1, so 4 points give indices 0 to 7, with X at
                    ' even and Y at odd positions.
                    Dim myArray(copyPoints.Count * 2 - 1) As Double
                    Dim intCounter As Integer = 0
                    For Each copyPnt As CKoordinate In copyPoints
                        myArray(intCounter) = copyPnt.X
                        intCounter = intCounter + 1
                        myArray(intCounter) = copyPnt.Y
                        intCounter = intCounter + 1
                    Next

                    pointList = myArray
                End If

                copyPl.Coordinates = pointList
            End If
        Catch ex As Exception
            retVal = String.Empty
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Draws the current point list into whichever space is active in the document, replacing the
    ''' m_polyline reference.
    ''' </summary>
    Public Function AddPolyline() As Boolean
        Dim retVal As Boolean

        Try

            If basMain.AcadDoc.ActiveSpace = AcActiveSpace.acModelSpace Then
                m_polyline = basMain.AcadDoc.ModelSpace.AddLightWeightPolyline(GetVertexList)
            Else
                m_polyline = basMain.AcadDoc.PaperSpace.AddLightWeightPolyline(GetVertexList)
            End If

        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Multilines take X,Y,Z triples, so this uses Get3dVertexList rather than the 2D pairs that
    ''' lightweight polylines take.
    ''' </summary>
    Public Function AddMultiline() As Boolean
        Dim retVal As Boolean

        Try

            If basMain.AcadDoc.ActiveSpace = AcActiveSpace.acModelSpace Then
                m_multiline = basMain.AcadDoc.ModelSpace.AddMLine(Get3dVertexList)
            Else
                m_multiline = basMain.AcadDoc.PaperSpace.AddMLine(Get3dVertexList)
            End If

        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Same as the parameterless overload, except the caller chooses the space instead of the
    ''' document's active space.
    ''' </summary>
    Public Function AddMultiline(ByVal paperSpace As Boolean) As Boolean
        Dim retVal As Boolean

        Try

            If Not paperSpace Then
                m_multiline = basMain.AcadDoc.ModelSpace.AddMLine(Get3dVertexList)
            Else
                m_multiline = basMain.AcadDoc.PaperSpace.AddMLine(Get3dVertexList)
            End If

        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Draws only the two-point m_linePoints segment as a multiline.
    ''' </summary>
    Public Function AddLineMultiline(ByVal paperSpace As Boolean) As Boolean
        Dim retVal As Boolean

        Try

            If Not paperSpace Then
                m_multiline = basMain.AcadDoc.ModelSpace.AddMLine(Get3dLineVertexList)
            Else
                m_multiline = basMain.AcadDoc.PaperSpace.AddMLine(Get3dLineVertexList)
            End If

        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Explicit-space variant of AddPolyline; True selects paper space.
    ''' </summary>
    Public Function AddPolyline(ByVal paperSpace As Boolean) As Boolean
        Dim retVal As Boolean

        Try
            If paperSpace Then
                m_polyline = basMain.AcadDoc.PaperSpace.AddLightWeightPolyline(GetVertexList)
            Else
                m_polyline = basMain.AcadDoc.ModelSpace.AddLightWeightPolyline(GetVertexList)
            End If

        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Draws the m_linePoints segment as a lightweight polyline, which is how the clipped edge
    ''' pieces are created.
    ''' </summary>
    Public Function AddLinePolyline(ByVal paperSpace As Boolean) As Boolean
        Dim retVal As Boolean

        Try
            If paperSpace Then
                m_polyline = basMain.AcadDoc.PaperSpace.AddLightWeightPolyline(GetLineVertexList)
            Else
                m_polyline = basMain.AcadDoc.ModelSpace.AddLightWeightPolyline(GetLineVertexList)
            End If

        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' The dictionary entry is removed before the entity is deleted and the field cleared, because
    ''' its handle is the key. Without a polyline nothing happens and False is returned.
    ''' </summary>
    Public Function DeletePolyline() As Boolean
        Dim retVal As Boolean

        Try
            If Not m_polyline Is Nothing Then
                If Not m_planPolylines Is Nothing Then
                    If m_planPolylines.ContainsKey(m_polyline.Handle) Then m_planPolylines.Remove(m_polyline.Handle)
                End If
                m_polyline.Delete()
                m_polyline = Nothing
            End If
        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Pushes the in-memory point list onto the existing entity; an empty list yields Nothing as
    ''' coordinates.
    ''' </summary>
    Public Function UpdateCoordinates() As Boolean
        Dim retVal As Boolean

        Try
            If Not m_polyline Is Nothing Then
                m_polyline.Coordinates = GetVertexList()
            End If
        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Replaces the entity's vertices with the two m_linePoints endpoints; used after a clipped
    ''' edge's LinePoints were changed.
    ''' </summary>
    Public Function UpdateLineCoordinates() As Boolean
        Dim retVal As Boolean

        Try
            If Not m_polyline Is Nothing Then
                m_polyline.Coordinates = GetLineVertexList()
            End If
        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Rotates the entity about rotPoint by rotAngle, which AutoCAD's Rotate takes in radians.
    ''' </summary>
    Public Function RotatePolyline(ByVal rotPoint As CKoordinate, ByVal rotAngle As Double) As Boolean
        Dim retVal As Boolean

        Try
            If Not m_polyline Is Nothing Then
                m_polyline.Rotate(rotPoint.Point, rotAngle)
            End If
        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    Public Function PointListOffset(ByVal offsetX As Double, ByVal offsetY As Double) As Boolean
        Return PointListOffset(offsetX, offsetY, 0)
    End Function

    ''' <summary>
    ''' Shifts every stored point in place; a point list of Nothing is a no-op that still returns
    ''' False.
    ''' </summary>
    Public Function PointListOffset(ByVal offsetX As Double, ByVal offsetY As Double, ByVal offsetZ As Double) As Boolean
        Dim retVal As Boolean = False

        Try
            If Not m_pointList Is Nothing Then
                For Each pointObj As CKoordinate In m_pointList
                    pointObj.PointOffset(offsetX, offsetY, offsetZ)
                Next
            End If
        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Flattens m_pointList into X,Y pairs for AddLightWeightPolyline and Coordinates. An empty
    ''' list returns Nothing, and Z is ignored.
    ''' </summary>
    Public Function GetVertexList() As Object
        Dim vertexList As Object = Nothing

        Try
            If m_pointList.Count > 0 Then
                Dim myArray(m_pointList.Count * 2 - 1) As Double
                Dim intCounter As Integer = 0
                Dim pointObj As CKoordinate
                For Each pointObj In m_pointList
                    myArray(intCounter) = pointObj.X
                    intCounter = intCounter + 1
                    myArray(intCounter) = pointObj.Y
                    intCounter = intCounter + 1
                Next

                vertexList = myArray
            End If
        Catch ex As Exception
            vertexList = Nothing
        End Try

        Return vertexList
    End Function

    ''' <summary>
    ''' Three Doubles per point: 4 points give an array with indices 0 to 11 in X,Y,Z order.
    ''' </summary>
    Public Function Get3dVertexList() As Object
        Dim vertexList As Object = Nothing

        Try
            If m_pointList.Count > 0 Then
                Dim myArray(m_pointList.Count * 3 - 1) As Double
                Dim intCounter As Integer = 0
                Dim pointObj As CKoordinate
                For Each pointObj In m_pointList
                    myArray(intCounter) = pointObj.X
                    intCounter = intCounter + 1
                    myArray(intCounter) = pointObj.Y
                    intCounter = intCounter + 1
                    myArray(intCounter) = pointObj.Z
                    intCounter = intCounter + 1
                Next

                vertexList = myArray
            End If
        Catch ex As Exception
            vertexList = Nothing
        End Try

        Return vertexList
    End Function

    ''' <summary>
    ''' Fixed four-element array: A.X, A.Y, B.X, B.Y. It returns Nothing when no segment is set.
    ''' </summary>
    Public Function GetLineVertexList() As Object
        Dim vertexList As Object = Nothing

        Try
            If Not m_linePoints Is Nothing Then
                Dim newArray(3) As Double
                newArray(0) = m_linePoints.KoordinateA.X
                newArray(1) = m_linePoints.KoordinateA.Y
                newArray(2) = m_linePoints.KoordinateB.X
                newArray(3) = m_linePoints.KoordinateB.Y

                vertexList = newArray
            End If
        Catch ex As Exception
            vertexList = Nothing
        End Try

        Return vertexList
    End Function

    ''' <summary>
    ''' Six-element X,Y,Z array for both segment endpoints, as needed by AddMLine.
    ''' </summary>
    Public Function Get3dLineVertexList() As Object
        Dim vertexList As Object = Nothing

        Try
            If Not m_linePoints Is Nothing Then
                Dim newArray(5) As Double
                newArray(0) = m_linePoints.KoordinateA.X
                newArray(1) = m_linePoints.KoordinateA.Y
                newArray(2) = m_linePoints.KoordinateA.Z
                newArray(3) = m_linePoints.KoordinateB.X
                newArray(4) = m_linePoints.KoordinateB.Y
                newArray(5) = m_linePoints.KoordinateB.Z

                vertexList = newArray
            End If
        Catch ex As Exception
            vertexList = Nothing
        End Try

        Return vertexList
    End Function

    ''' <summary>
    ''' Reads the entity's flat coordinate array two values at a time; 8 values give 4 points. It
    ''' returns an empty list without a polyline and Nothing on an exception.
    ''' </summary>
    Public Function GetPolylinePoints() As List(Of CKoordinate)
        Dim pointList As New List(Of CKoordinate)

        Try
            If Not m_polyline Is Nothing Then
                Dim pointListObj As Object = m_polyline.Coordinates
                Dim pointObj As CKoordinate
                Dim i As Integer = 0
                Do While i <= UBound(pointListObj)
                    pointObj = New CKoordinate(pointListObj(i), pointListObj(i + 1))
                    pointList.Add(pointObj)
                    i = i + 2
                Loop
            End If
        Catch ex As Exception
            pointList = Nothing
        End Try

        Return pointList
    End Function

    ''' <summary>
    ''' Takes exactly the first four vertices, which needs at least 8 values (upper bound 7 or
    ''' more). Shorter polylines give an empty list, and any further vertices are ignored.
    ''' </summary>
    Public Function GetCornerPoints() As List(Of CKoordinate)
        Dim pointList As New List(Of CKoordinate)

        Try
            If Not m_polyline Is Nothing Then
                Dim pointListObj As Object = m_polyline.Coordinates
                If UBound(pointListObj) >= 7 Then
                    Dim pointObj As CKoordinate
                    pointObj = New CKoordinate(pointListObj(0), pointListObj(1))
                    pointList.Add(pointObj)
                    pointObj = New CKoordinate(pointListObj(2), pointListObj(3))
                    pointList.Add(pointObj)
                    pointObj = New CKoordinate(pointListObj(4), pointListObj(5))
                    pointList.Add(pointObj)
                    pointObj = New CKoordinate(pointListObj(6), pointListObj(7))
                    pointList.Add(pointObj)
                End If
            End If
        Catch ex As Exception
            pointList = Nothing
        End Try

        Return pointList
    End Function


    ''' <summary>
    ''' First vertex of the entity; Nothing when there is no polyline or the read fails.
    ''' </summary>
    Public Function GetBasePoint() As CKoordinate
        Try
            If Not m_polyline Is Nothing Then
                Dim pointListObj As Object = m_polyline.Coordinates
                Dim retValue As New CKoordinate(pointListObj(0), pointListObj(1))
                Return retValue
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds a rectangle around midPoint from half the width and height, converted by the scale.
    ''' Multiplying suits layout points, and dividing converts to model units. Example: width 100,
    ''' height 50, scale 2, layoutPoints False gives half-sizes 25 and 12.5, and midpoint (0,0)
    ''' yields (-25,-12.5), (-25,12.5), (25,12.5), (25,-12.5). Z is not used.
    ''' </summary>
    Public Function GeneratePolylinePoints(ByVal midPoint As CKoordinate, ByVal width As Double, ByVal height As Double, ByVal scale As Double, ByVal layoutPoints As Boolean) As Boolean
        Dim retVal As Boolean = False

        Try
            'Breite und Höhe abhängig vom Masstab ermitteln
            Dim dWidth As Double = width
            Dim dHeight As Double = height
            If layoutPoints = True Then
                dWidth = width * 0.5 * scale
                dHeight = height * 0.5 * scale
            Else
                dWidth = width * 0.5 / scale
                dHeight = height * 0.5 / scale
            End If

            'Punktliste für Modellfensterpolyline erstellen
            m_pointList = New List(Of CKoordinate)
            Dim koordinateObj As New CKoordinate(midPoint.X - dWidth, midPoint.Y - dHeight)
            m_pointList.Add(koordinateObj)
            koordinateObj = New CKoordinate(midPoint.X - dWidth, midPoint.Y + dHeight)
            m_pointList.Add(koordinateObj)
            koordinateObj = New CKoordinate(midPoint.X + dWidth, midPoint.Y + dHeight)
            m_pointList.Add(koordinateObj)
            koordinateObj = New CKoordinate(midPoint.X + dWidth, midPoint.Y - dHeight)
            m_pointList.Add(koordinateObj)

        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Adjusts an existing rectangle: it moves the rectangle to midPoint when one is given,
    ''' otherwise it uses the current bounding center. It then either scales and re-rotates the
    ''' rectangle, or rebuilds it when the width-to-height ratio no longer matches.
    ''' </summary>
    Public Function UpdateModelPolyline(ByVal width As Double, ByVal height As Double, ByVal angle As Double, ByVal scale As Double, ByVal midPoint As CKoordinate) As Boolean
        Dim retVal As Boolean = False

        Try
            'Neue Punkte übertragen
            If Not m_polyline Is Nothing Then
                'Bounding ermitteln
                Dim boundingData As CKoordinaten = basCommon.VbGetBoundingData(m_polyline.Handle)

                If midPoint Is Nothing Then
                    midPoint = boundingData.GetMidPoint
                Else
                    'Polyline auf neuen Mittelpunkt verschieben
                    Dim centerPoint As CKoordinate = boundingData.GetMidPoint
                    m_polyline.Move(centerPoint.Point, midPoint.Point)
                End If

                'Eckpunkte ermitteln
                Dim pointList As List(Of CKoordinate) = GetCornerPoints()
                ' Relies on the corner order of GeneratePolylinePoints, where corners 1 to 2 form
                ' the horizontal side and 0 to 1 the vertical side. Fewer than four corners make
                ' the index access throw, which is reported as True.
                Dim widthPoints As New CKoordinaten(pointList(1), pointList(2))
                Dim heightPoints As New CKoordinaten(pointList(0), pointList(1))

                ' Target size in model units. Example: width 200, height 100, scale 2 gives 100 by
                ' 50. A current side of 50 gives factor 2, and 25 times 2 equals 50, so the first
                ' branch applies.
                Dim newWidth As Double = width / scale
                Dim newHeight As Double = height / scale
                Dim intFactor As Double = newWidth / widthPoints.Distance

                ' Exact Double equality, so any rounding difference in the ratio takes the rebuild
                ' branch instead of scaling.
                If (heightPoints.Distance * intFactor) = newHeight Then
                    m_polyline.ScaleEntity(midPoint.Point, intFactor)
                    If Math.Round(widthPoints.Angle, 4) <> Math.Round(angle, 4) Then
                        ' Rotates back by the current side angle first, then to the target, so the
                        ' result is the absolute angle rather than a sum. Angles equal to 4
                        ' decimals skip both rotations.
                        m_polyline.Rotate(midPoint.Point, widthPoints.Angle * -1)
                        m_polyline.Rotate(midPoint.Point, angle)
                    End If
                Else
                    ' Rebuilds an unrotated rectangle at midPoint in model units, writes it onto
                    ' the entity and then applies the angle in one rotation.
                    retVal = GeneratePolylinePoints(midPoint, width, height, scale, False)
                    m_polyline.Coordinates = GetVertexList()
                    m_polyline.Rotate(midPoint.Point, angle)
                End If
            End If
        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Creates a new model-space rectangle in the plan layer. The center defaults to the midpoint
    ''' of the CKoordinaten returned by VbGetViewInformation, and the size is divided by the scale.
    ''' </summary>
    Public Function AddModelPolyline(ByVal width As Double, ByVal height As Double, ByVal angle As Double, ByVal scale As Double, ByVal midPoint As CKoordinate) As Boolean
        Dim retVal As Boolean = False

        Try
            Dim boundingData As CKoordinaten = basCommon.VbGetViewInformation

            If midPoint Is Nothing Then
                midPoint = boundingData.GetMidPoint
            End If

            retVal = GeneratePolylinePoints(midPoint, width, height, scale, False)
            If retVal = False Then
                ' Runs only if generating the points succeeded; the return value of AddPolyline is
                ' not checked before Rotate uses m_polyline.
                AddPolyline(False)
                VbSetLayer(basMain.Def.Optionen.PlanLayer, m_polyline)
                m_polyline.Rotate(midPoint.Point, angle)
            End If
        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Pairs vertex 0 with vertex 3, the same pair that GetAngle and SetAngle measure. Returns an
    ''' empty CKoordinaten for fewer than four vertices and Nothing on an exception.
    ''' </summary>
    Public Function GetAngleKoordinaten() As CKoordinaten
        Dim retVal As New CKoordinaten

        Try
            If Not m_polyline Is Nothing Then
                Dim pointListObj As Object = m_polyline.Coordinates
                If UBound(pointListObj) >= 7 Then
                    retVal = New CKoordinaten
                    retVal.AddNewKoordinate(pointListObj(0), pointListObj(1), True)
                    retVal.AddNewKoordinate(pointListObj(6), pointListObj(7), False)
                End If
            End If
        Catch ex As Exception
            retVal = Nothing
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Sets an absolute angle: the current angle measured from vertex 0 to vertex 3 is undone, then
    ''' rotAngle is applied. Zero rotations are skipped.
    ''' </summary>
    Public Function SetAngle(ByVal rotAngle As Double) As Boolean
        Dim retVal As Boolean = False

        Try
            If Not m_polyline Is Nothing Then
                Dim pointListObj As Object = m_polyline.Coordinates
                If UBound(pointListObj) >= 7 Then
                    Dim angleKoordinaten As New CKoordinaten
                    angleKoordinaten.AddNewKoordinate(pointListObj(0), pointListObj(1), True)
                    angleKoordinaten.AddNewKoordinate(pointListObj(6), pointListObj(7), False)

                    ' Dabei zu drehende Punkte ermitteln
                    Dim boundingPoints As CKoordinaten = basCommon.VbGetBoundingData(m_polyline.Handle)

                    ' Polyline auf Winkel 0 zurückdrehen
                    If angleKoordinaten.Angle < 0 Or angleKoordinaten.Angle > 0 Then
                        ' The bounding box was taken before rotating, so both rotations turn about
                        ' the same center.
                        m_polyline.Rotate(boundingPoints.GetMidPoint().Point, angleKoordinaten.Angle * (-1))
                    End If
                    ' Polyline auf Winkel rotAngle drehen
                    If rotAngle < 0 Or rotAngle > 0 Then
                        m_polyline.Rotate(boundingPoints.GetMidPoint().Point, rotAngle)
                    End If
                End If
            End If
        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Returns 0 both for fewer than four vertices and on errors, so callers cannot tell those
    ''' cases from a real angle of 0.
    ''' </summary>
    Public Function GetAngle() As Double
        Dim retVal As Double = 0

        Try
            If Not m_polyline Is Nothing Then
                Dim pointListObj As Object = m_polyline.Coordinates
                If UBound(pointListObj) >= 7 Then
                    Dim angleKoordinaten As New CKoordinaten
                    angleKoordinaten.AddNewKoordinate(pointListObj(0), pointListObj(1), True)
                    angleKoordinaten.AddNewKoordinate(pointListObj(6), pointListObj(7), False)

                    ' Winkel retour geben
                    retVal = angleKoordinaten.Angle
                End If
            End If
        Catch ex As Exception
            retVal = 0
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Projects the detail viewport vpObj as a frame into the overview viewport vpOvObj on paper. A
    ''' frame lying entirely inside is kept whole; otherwise each edge is clipped to the overview
    ''' frame. Results go to PlanPolylines, and the returned flag comes from the last step that set
    ''' it.
    ''' </summary>
    Public Function GetPlanPolylineByViewports(ByVal vpOvObj As CViewport, ByVal vpObj As CViewport) As Boolean
        Dim retVal As Boolean = False

        Try
            m_planPolylines = New Generic.Dictionary(Of String, CPolyline)

            '--------------------------------------------------------------------------------
            'ViewCenter vom PlanObjekt mit Masstab des Übersichtsfensters abtragen
            '--------------------------------------------------------------------------------
            Dim detailViewObj As CKoordinate = vpObj.GetModelCenterPoint
            Dim fullViewObj As CKoordinate = vpOvObj.GetModelCenterPoint

            'Übersichtsobjekt-Eckpunkt ermitteln
            Dim fullCenterObj As CKoordinate = vpOvObj.CenterKoordinate

            'Detailfenster zum Übersichtsobjekt zentrieren
            Dim arrNewPt(2) As Double
            ' The distance between the two view centers in model units, times the overview scale,
            ' gives a paper offset. Example: detail center (150,80), overview center (100,50),
            ' scale 0.5 gives (25,15); with the overview's paper center at (200,150) the frame
            ' center becomes (225,165).
            arrNewPt(0) = (detailViewObj.X - fullViewObj.X) * vpOvObj.CustomScale
            arrNewPt(1) = (detailViewObj.Y - fullViewObj.Y) * vpOvObj.CustomScale
            arrNewPt(2) = (detailViewObj.Z - fullViewObj.Z) * vpOvObj.CustomScale

            Dim fullRefPointObj As CKoordinate = New CKoordinate(fullCenterObj.X + arrNewPt(0), fullCenterObj.Y + arrNewPt(1), fullCenterObj.Z + arrNewPt(2))

            ' Width divided by the detail scale gives the model extent, and layoutPoints True
            ' multiplies it by the overview scale. Example: width 100, detail scale 2, overview
            ' scale 0.5 gives a half-width of 100/2*0.5*0.5 = 12.5.
            retVal = GeneratePolylinePoints(fullRefPointObj, vpObj.Width / vpObj.CustomScale, vpObj.Height / vpObj.CustomScale, vpOvObj.CustomScale, True)

            ' An existing entity is reused by overwriting its coordinates; otherwise a new one is
            ' drawn in paper space.
            If m_polyline Is Nothing Then
                retVal = AddPolyline(True)
            Else
                retVal = UpdateCoordinates()
            End If

            '--------------------------------------------------------------------------------
            'Schliessen, Breite, Farbe und Ebene zuweisen
            '--------------------------------------------------------------------------------
            m_polyline.Closed = True
            m_polyline.ConstantWidth = basMain.Def.Optionen.PlanUmrandung
            VbSetLayer(basMain.Def.Optionen.PlanUmrandLayer, m_polyline)

            ' Uses the MidPoint property, the bounding center of the entity, and turns opposite to
            ' the detail viewport's angle.
            m_polyline.Rotate(MidPoint.Point, vpObj.Angle * (-1))

            'Erste Eckpunkte ermitteln
            m_pointList = GetCornerPoints()

            'Boundaries des Übersichtsfensters
            Dim bounding As CKoordinaten = vpOvObj.PlanCorner

            ' True when the frame is only partly inside the overview frame, which selects edge
            ' clipping.
            Dim intSc As Boolean = False
            Dim intPtInArea As Short = 0

            ' Example: 2 of 4 corners inside makes the frame partial and clips it; 4 inside stores
            ' the whole frame; 0 inside deletes it.
            intPtInArea = bounding.CountPointInArea(m_pointList)
            If intPtInArea < m_pointList.Count And intPtInArea > 0 Then intSc = True

            '--------------------------------------------------------------------------------
            'Wenn gesamte Eckenliste nicht im Übersichtsfenster liegt,
            'dann Polylines auf Rahmengrenze kürzen bzw. ganze Polyline löschen
            '--------------------------------------------------------------------------------
            If intPtInArea = 0 Then
                ' No corner inside: the frame is removed entirely and nothing is added to
                ' PlanPolylines.
                retVal = DeletePolyline()
            Else
                If Not intSc Then
                    ' Fully inside: this object itself becomes the single dictionary entry.
                    retVal = AddPlanPolylineToDictionary(Me, vpObj.Handle, vpOvObj.Handle)
                End If
            End If

            If intSc Then
                '--------------------------------------------------------------------------------
                'Begrenzung durchlaufen
                For intPt As Integer = 0 To 3
                    ' Index 3 wraps to 0, so the fourth edge runs from the last corner back to the
                    ' first.
                    Dim intNextPt As Integer = intPt + 1
                    If intNextPt = 4 Then intNextPt = 0

                    '--------------------------------------------------------------------------------
                    'Partielle Polyline auf Basis der Liste erstellen
                    Dim planPl As New CPolyline
                    ' Each edge becomes its own two-point paper-space polyline, so it can be
                    ' shortened independently.
                    planPl.LinePoints = New CKoordinaten(m_pointList(intPt), m_pointList(intNextPt))
                    planPl.AddLinePolyline(True)

                    '--------------------------------------------------------------------------------
                    'Kreuzungspunkte zwischen partiellem Linienelement und Rahmen ermitteln
                    Dim trimPts As Object = vpOvObj.PViewport.IntersectWith(planPl.Polyline, AcExtendOption.acExtendNone)
                    ' IntersectWith returns flat X,Y,Z triples, so an upper bound of 2 means one
                    ' crossing and 5 means two; the check for more than 0 excludes the no-crossing
                    ' case.
                    Dim intItems As Integer = UBound(trimPts)
                    If intItems > 0 Then
                        If intItems < 5 Then
                            '--------------------------------------------------------------------------------
                            'Punkte neu setzen
                            If m_pointList(intPt).X > bounding.KoordinateA.X And m_pointList(intPt).X < bounding.KoordinateB.X _
                            And m_pointList(intPt).Y > bounding.KoordinateA.Y And m_pointList(intPt).Y < bounding.KoordinateB.Y Then
                                ' One crossing: if the start corner lies strictly inside the
                                ' bounds, the kept piece runs from it to the crossing; otherwise
                                ' from the crossing to the end corner. Example: bounds (0,0) to
                                ' (10,10), edge (5,5) to (15,5) crossing at (10,5) keeps (5,5) to
                                ' (10,5).
                                Dim dCoords As New CKoordinate(trimPts(0), trimPts(1), trimPts(2))
                                planPl.LinePoints = New CKoordinaten(m_pointList(intPt), dCoords)
                            Else
                                Dim dCoords As New CKoordinate(trimPts(0), trimPts(1), trimPts(2))
                                planPl.LinePoints = New CKoordinaten(dCoords, m_pointList(intNextPt))
                            End If

                            ' Writes the shortened LinePoints onto the piece's entity before it is
                            ' stored.
                            retVal = planPl.UpdateLineCoordinates()
                            retVal = AddPlanPolylineToDictionary(planPl, vpObj.Handle, vpOvObj.Handle)

                        Else
                            '--------------------------------------------------------------------------------
                            'Punkte der Schnittliste zuweisen
                            planPl.LinePoints = New CKoordinaten(trimPts(0), trimPts(1), trimPts(2), trimPts(3), trimPts(4), trimPts(5))
                            ' Two or more crossings: the first two triples become the piece, so an
                            ' edge passing through the frame keeps only its middle part.
                            retVal = planPl.UpdateLineCoordinates()
                            retVal = AddPlanPolylineToDictionary(planPl, vpObj.Handle, vpOvObj.Handle)
                        End If


                    Else
                        '--------------------------------------------------------------------------------
                        'Wenn Linie innerhalb Rahmen geht, dann Punkte übertragen und dazuhängen, sonst Linie löschen
                        If bounding.IsPointInArea(m_pointList(intPt)) Then
                            ' No crossing means the edge is entirely inside or outside, which the
                            ' start corner decides; inside edges keep their full length.
                            retVal = planPl.UpdateLineCoordinates()
                            retVal = AddPlanPolylineToDictionary(planPl, vpObj.Handle, vpOvObj.Handle)
                        Else
                            ' Edges entirely outside are removed from the drawing and not stored.
                            retVal = planPl.DeletePolyline()
                        End If
                    End If
                Next

                '--------------------------------------------------------------------------------
                'Temporäre Ursprungs-Polyline löschen
                retVal = DeletePolyline()
            End If
        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Tags the piece with the PlanLayout EED type, this object's ParentRef, both viewport handles,
    ''' and the plan frame width and layer before storing it. A handle already present is skipped,
    ''' so the earlier entry keeps its settings.
    ''' </summary>
    Private Function AddPlanPolylineToDictionary(ByVal plObj As CPolyline, ByVal vpRef As String, ByVal secondVpRef As String) As Boolean
        Dim retVal As Boolean = False

        Try
            ' Creates the dictionary when it is missing so the method also works outside
            ' GetPlanPolylineByViewports.
            If m_planPolylines Is Nothing Then m_planPolylines = New Generic.Dictionary(Of String, CPolyline)

            If Not m_planPolylines.ContainsKey(plObj.Handle) Then
                plObj.EEDType = CXData.EEDType.PlanLayout
                plObj.ParentRef = m_parentRef
                plObj.ViewportRef = vpRef
                plObj.SecondViewportRef = secondVpRef
                plObj.ConstantWidth = basMain.Def.Optionen.PlanUmrandung
                VbSetLayer(basMain.Def.Optionen.PlanUmrandLayer, plObj.Polyline)

                m_planPolylines.Add(plObj.Handle, plObj)
            End If
        Catch ex As Exception
            retVal = True
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Selects every LWPOLYLINE entity in the layout held in m_layout. Without a layout, or when
    ''' nothing matches, the result is False.
    ''' </summary>
    Public Function SelectPlanPolylines() As Boolean
        Dim retValue As Boolean
        Try
            If Not m_layout Is Nothing Then
                Dim polylineObj As AcadEntity
                Dim selectionObj As New CSelection("_PMPLUS_PLANPOLYLINES_")

                ' Filter codes and values are paired by index: DXF group 410 matches the layout
                ' name, and group 0 matches the entity type.
                Dim typeArray(1) As Short
                Dim dataArray(1) As Object
                typeArray(0) = 410
                dataArray(0) = m_layout.Name
                typeArray(1) = 0
                dataArray(1) = "LWPOLYLINE"
                selectionObj.FilterTypeObject = typeArray
                selectionObj.FilterDataObject = dataArray
                selectionObj.SelectMode = CSelection.SelectionMode.None
                selectionObj.SelectAc = AcSelect.acSelectionSetAll
                selectionObj.SelectObjects()

                'Events nicht möglich, da LayoutID = 0
                If selectionObj.SelectionSet.Count > 0 Then
                    For Each polylineObj In selectionObj.SelectionSet
                    Next
                Else
                    retValue = False
                End If
            Else
                retValue = False
            End If
        Catch ex As Exception
            retValue = True
        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' Reloads the corners from the entity, then returns copies rotated so that the lowest point
    ''' comes first. The list is rotated, not reversed, so the traversal direction stays that of the
    ''' entity's vertices.
    ''' </summary>
    Public Function GetSortRectanglePolygonPoints() As List(Of CKoordinate)
        Dim retVal As New List(Of CKoordinate)

        'Liste drehrichtungsneutral immer im UZS erstellen
        Try
            m_pointList = GetCornerPoints()
            Dim sortPnt As CKoordinate = m_pointList(0)

            'Tiefsten, spätesten Punkt in Liste ermitteln
            Dim intLatest As Integer = 0
            Dim intCounter As Integer = 0
            ' Lowest Y wins, and ties go to the smaller X; the strict comparisons keep the first
            ' of two identical points. Example: (0,5), (10,5), (10,0), (0,0) picks index 3.
            For intCounter = 0 To m_pointList.Count - 1
                If m_pointList(intCounter).Y < sortPnt.Y Or (m_pointList(intCounter).Y = sortPnt.Y And m_pointList(intCounter).X < sortPnt.X) Then
                    sortPnt = m_pointList(intCounter)
                    intLatest = intCounter
                End If
            Next

            'Sortierte Liste erneuern
            For intCounter = 0 To m_pointList.Count - 1

                ' Wraps the shifted index: with start 3 and 4 points, counters 0 to 3 read indices
                ' 3, 0, 1, 2, giving (0,0), (0,5), (10,5), (10,0) for the example above.
                Dim intNewCnt As Integer = intCounter + intLatest
                If intNewCnt > m_pointList.Count - 1 Then intNewCnt -= m_pointList.Count
                retVal.Add(New CKoordinate(m_pointList(intNewCnt).X, m_pointList(intNewCnt).Y, m_pointList(intNewCnt).Z))
            Next

        Catch ex As Exception
            retVal = Nothing
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Counts how many of the given points lie inside this polyline: 4 means all corners of a
    ''' rectangle are inside. An exception yields -1.
    ''' </summary>
    Public Function IsPolygonInPolygon(ByVal plPoints As List(Of CKoordinate)) As Integer
        Dim retVal As Integer = 0

        Try
            For Each objPoint As CKoordinate In plPoints
                If IsPointInPolygon(objPoint) Then
                    retVal += 1
                End If
            Next

        Catch ex As Exception
            retVal = -1
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Ray test: a temporary model-space line runs from the point to just past the polyline's right
    ''' edge, and its crossings with the polyline are counted. An odd count means inside, and the
    ''' helper line is deleted on both the normal and the error path.
    ''' </summary>
    Public Function IsPointInPolygon(ByVal pntObj As CKoordinate) As Boolean
        Dim retValue As Boolean = False
        Dim tmpLine As AcadLine = Nothing
        Dim tmpDeleted As Boolean = True

        Try
            Dim PtMinArray = Nothing
            Dim PtMaxArray = Nothing
            ' GetBoundingBox fills the two arrays with the minimum and maximum corners; only the
            ' maximum X is needed.
            m_polyline.GetBoundingBox(PtMinArray, PtMaxArray)

            '--------------------------------------------------------------------------------
            'Fiktiven Punkt in Koordinaten setzen (Punkt rechts von Bounding)
            Dim dbMaxX As Double = PtMaxArray(0)
            ' Placing the end point 1 unit beyond the box's maximum X ensures the ray passes every
            ' edge to the right of the point; it keeps the point's Y so the ray is horizontal.
            Dim objNewPoint As New CKoordinate(dbMaxX + 1, pntObj.Y, pntObj.Z)

            '--------------------------------------------------------------------------------
            'Linie von Punkt bis fiktivem Punkt erstellen
            tmpLine = basMain.AcadDoc.ModelSpace.AddLine(pntObj.Point, objNewPoint.Point)
            ' Set only once the line exists, so the cleanup code never tries to delete a line that
            ' was not created.
            tmpDeleted = False

            'Schnitt zwischen Linie und Polygon
            Dim sectPts As Object = tmpLine.IntersectWith(m_polyline, AcExtendOption.acExtendNone)

            'Wenn ungerade Anzahl an Schnittpunkten, dann Punkt im Polygon
            If Right(CStr(CInt((UBound(sectPts) + 1) / 3) * 5), 1) = "5" Then
                ' The crossing count is the number of X,Y,Z triples; multiplying by 5 ends in "5"
                ' exactly for odd counts. Example: 3 crossings give 15, which means inside; 2 give
                ' 10, and no crossings give 0, which means outside.
                retValue = True
            Else
                retValue = False
            End If

            'Kunstobjekt löschen
            If tmpDeleted = False And Not (tmpLine Is Nothing) Then
                ' Removes the helper line so the test leaves the drawing unchanged.
                tmpLine.Delete()
                tmpDeleted = True
            End If
        Catch ex As Exception
            'Kunstobjekt löschen
            If tmpDeleted = False And Not (tmpLine Is Nothing) Then
                ' The same cleanup on the error path, before the method reports True.
                tmpLine.Delete()
                tmpDeleted = True
            End If

            'Ergebnis zurückgeben
            retValue = True
        End Try

        Return retValue
    End Function

End Class
