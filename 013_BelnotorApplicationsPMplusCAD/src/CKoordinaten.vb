' Holds two corner points A and B of an axis-aligned rectangle or box and derives sizes, angles,
' midpoints and containment tests from them. Most geometry reads the X/Y plane only, while
' midpoints, moves, resizing and ordering also carry Z. SetPointOrder normalises the pair so that
' A holds each axis minimum and B each maximum; AddNewKoordinaten, IsAreaEnclosed and callers that
' merge areas rely on it. Angle values come from the active AutoCAD document through
' basMain.AcadDoc. Mutating methods return True on failure and False otherwise.
Imports Autodesk.AutoCAD.Interop

Public Class CKoordinaten
    Private m_koordinateA As CKoordinate
    Private m_koordinateB As CKoordinate
    Private m_format As String

    ''' <summary>
    ''' Selects how AddNewKoordinaten merges another rectangle: None replaces both corners, Bigger
    ''' keeps the larger value of each component, Smaller keeps the smaller.
    ''' </summary>
    Public Enum SizeComparison
        None = 0
        Bigger = 1
        Smaller = 2
    End Enum

    ''' <summary>
    ''' Only this constructor sets the "0.00" display format. The other constructors leave m_format
    ''' as Nothing, so StrHeight and StrWidth then fall back to the general numeric format.
    ''' </summary>
    Public Sub New()
        m_format = "0.00"
    End Sub

    Public Sub New(format As String)
        m_format = format
    End Sub

    Public Sub New(koordinateA As CKoordinate, koordinateB As CKoordinate)
        m_koordinateA = koordinateA
        m_koordinateB = koordinateB
    End Sub

    Public Sub New(aX As Double, aY As Double, aZ As Double, bX As Double, bY As Double, bZ As Double)
        m_koordinateA = New CKoordinate(aX, aY, aZ)
        m_koordinateB = New CKoordinate(bX, bY, bZ)
    End Sub

    Public Property Format As String
        Get
            Return m_format
        End Get
        Set(value As String)
            m_format = value
        End Set
    End Property

    Public Property KoordinateA As CKoordinate
        Get
            Return m_koordinateA
        End Get
        Set(ByVal Value As CKoordinate)
            m_koordinateA = Value
        End Set
    End Property

    Public Property KoordinateB As CKoordinate
        Get
            Return m_koordinateB
        End Get
        Set(ByVal Value As CKoordinate)
            m_koordinateB = Value
        End Set
    End Property

    ''' <summary>
    ''' Gives the four corners in the order A, (A.X,B.Y), B, (B.X,A.Y), all at Z=0, which traces the
    ''' outline once around. Returns Nothing, not an empty list, when either corner is missing.
    ''' </summary>
    Public ReadOnly Property PointList As List(Of CKoordinate)
        Get
            Dim koordList As List(Of CKoordinate) = Nothing

            If Not IsNothing(m_koordinateA) And Not IsNothing(m_koordinateB) Then
                koordList = New List(Of CKoordinate)

                koordList.Add(New CKoordinate(m_koordinateA.X, m_koordinateA.Y, 0))
                koordList.Add(New CKoordinate(m_koordinateA.X, m_koordinateB.Y, 0))
                koordList.Add(New CKoordinate(m_koordinateB.X, m_koordinateB.Y, 0))
                koordList.Add(New CKoordinate(m_koordinateB.X, m_koordinateA.Y, 0))
            End If

            Return koordList
        End Get
    End Property

    ''' <summary>
    ''' Unlike Area, Height and Width do not check for missing corners and throw if either one is
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property Height As Double
        Get
            Return Math.Abs(m_koordinateB.Y - m_koordinateA.Y)
        End Get
    End Property

    Public ReadOnly Property Width As Double
        Get
            Return Math.Abs(m_koordinateB.X - m_koordinateA.X)
        End Get
    End Property

    ''' <summary>
    ''' AutoCAD's AngleFromXAxis gives the angle in radians of the line from its first to its second
    ''' point. This property therefore measures from B towards A, and Angle measures from A towards
    ''' B.
    ''' </summary>
    Public ReadOnly Property AngleConverse As Double
        Get
            Return basMain.AcadDoc.Utility.AngleFromXAxis(m_koordinateB.Point, m_koordinateA.Point)
        End Get
    End Property
    Public ReadOnly Property Angle As Double
        Get
            Return basMain.AcadDoc.Utility.AngleFromXAxis(m_koordinateA.Point, m_koordinateB.Point)
        End Get
    End Property

    ''' <summary>
    ''' Planar distance with Z ignored, stored in an Integer, so CInt rounds the result. For A(0,0)
    ''' and B(3,4) it gives 5, and for B(1,1) it gives 1 instead of 1.414. Any error, such as a
    ''' missing corner, yields 0.
    ''' </summary>
    Public ReadOnly Property Distance As Double
        Get
            Dim dist As Integer = 0

            Try
                Dim x As Double = Math.Abs(m_koordinateB.X - m_koordinateA.X)
                Dim y As Double = Math.Abs(m_koordinateB.Y - m_koordinateA.Y)

                dist = CInt(Math.Sqrt(x * x + y * y))
            Catch ex As Exception
                dist = 0
            End Try

            Return dist
        End Get
    End Property

    Public Function StrHeight() As String
        ' If a corner is missing, the exception under Resume Next skips the Return, and the
        ' function yields Nothing.
        On Error Resume Next
        Return Math.Abs(m_koordinateB.Y - m_koordinateA.Y).ToString(m_format)
    End Function

    Public Function StrWidth() As String
        On Error Resume Next
        Return Math.Abs(m_koordinateB.X - m_koordinateA.X).ToString(m_format)
    End Function

    ''' <summary>
    ''' Centre of the box in all three axes, for example A(0,0,0), B(10,4,2) gives (5,2,1). Returns
    ''' Nothing when either corner is missing.
    ''' </summary>
    Public Function GetMidPoint() As CKoordinate
        Dim midPoint As CKoordinate = New CKoordinate
        Try
            midPoint.X = (m_koordinateA.X + m_koordinateB.X) * 0.5
            midPoint.Y = (m_koordinateA.Y + m_koordinateB.Y) * 0.5
            midPoint.Z = (m_koordinateA.Z + m_koordinateB.Z) * 0.5
        Catch ex As Exception
            midPoint = Nothing
        End Try
        Return midPoint
    End Function

    ''' <summary>
    ''' Uses Max/Min of Y (and of X in the Left/Right variants) rather than A or B directly, so the
    ''' edge midpoint is right even when the corners have not been put in order.
    ''' </summary>
    Public Function GetTopMidPoint() As CKoordinate
        Dim midPoint As CKoordinate = New CKoordinate
        Try
            midPoint.X = (m_koordinateA.X + m_koordinateB.X) * 0.5
            midPoint.Y = Math.Max(m_koordinateA.Y, m_koordinateB.Y)
            midPoint.Z = (m_koordinateA.Z + m_koordinateB.Z) * 0.5
        Catch ex As Exception
            midPoint = Nothing
        End Try
        Return midPoint
    End Function

    Public Function GetBottomMidPoint() As CKoordinate
        Dim midPoint As CKoordinate = New CKoordinate
        Try
            midPoint.X = (m_koordinateA.X + m_koordinateB.X) * 0.5
            midPoint.Y = Math.Min(m_koordinateA.Y, m_koordinateB.Y)
            midPoint.Z = (m_koordinateA.Z + m_koordinateB.Z) * 0.5
        Catch ex As Exception
            midPoint = Nothing
        End Try
        Return midPoint
    End Function

    Public Function GetLeftMidPoint() As CKoordinate
        Dim midPoint As CKoordinate = New CKoordinate
        Try
            midPoint.X = Math.Min(m_koordinateA.X, m_koordinateB.X)
            midPoint.Y = (m_koordinateA.Y + m_koordinateB.Y) * 0.5
            midPoint.Z = (m_koordinateA.Z + m_koordinateB.Z) * 0.5
        Catch ex As Exception
            midPoint = Nothing
        End Try
        Return midPoint
    End Function

    Public Function GetRightMidPoint() As CKoordinate
        Dim midPoint As CKoordinate = New CKoordinate
        Try
            midPoint.X = Math.Max(m_koordinateA.X, m_koordinateB.X)
            midPoint.Y = (m_koordinateA.Y + m_koordinateB.Y) * 0.5
            midPoint.Z = (m_koordinateA.Z + m_koordinateB.Z) * 0.5
        Catch ex As Exception
            midPoint = Nothing
        End Try
        Return midPoint
    End Function

    ''' <summary>
    ''' These single-axis midpoints have no guard and throw when either corner is Nothing.
    ''' </summary>
    Public ReadOnly Property MidPointX As Double
        Get
            Return (m_koordinateA.X + m_koordinateB.X) * 0.5
        End Get
    End Property

    Public ReadOnly Property MidPointY As Double
        Get
            Return (m_koordinateA.Y + m_koordinateB.Y) * 0.5
        End Get
    End Property

    Public ReadOnly Property MidPointZ As Double
        Get
            Return (m_koordinateA.Z + m_koordinateB.Z) * 0.5
        End Get
    End Property

    ''' <summary>
    ''' Absolute product of the X and Y spans, with Z ignored. A(2,1), B(6,4) gives 4*3 = 12.
    ''' Returns 0 if either corner is missing.
    ''' </summary>
    Public ReadOnly Property Area As Double
        Get
            Area = 0

            If Not IsNothing(m_koordinateA) And Not IsNothing(m_koordinateB) Then
                Area = Math.Abs(((m_koordinateB.X - m_koordinateA.X) * (m_koordinateB.Y - m_koordinateA.Y)))
            End If
        End Get
    End Property

    ''' <summary>
    ''' Sets corner A when first is True, otherwise corner B, with Z=0 in this overload. Returns
    ''' True only if construction fails.
    ''' </summary>
    Public Function AddNewKoordinate(xVal As Double, yVal As Double, first As Boolean) As Boolean
        Return AddNewKoordinate(xVal, yVal, 0, first)
    End Function

    Public Function AddNewKoordinate(xVal As Double, yVal As Double, zVal As Double, first As Boolean) As Boolean
        AddNewKoordinate = False
        Try
            If first = True Then
                m_koordinateA = New CKoordinate(xVal, yVal, zVal)
            Else
                m_koordinateB = New CKoordinate(xVal, yVal, zVal)
            End If
        Catch ex As Exception
            AddNewKoordinate = True
        End Try
    End Function

    Public Function AddNewKoordinaten(insKoords As CKoordinaten, sizeComp As SizeComparison) As Boolean
        AddNewKoordinaten = False
        Try
            ' The incoming rectangle is reordered in place before its corners are compared, so the
            ' caller's object is changed too.
            insKoords.SetPointOrder()
            If (sizeComp = 0) Then
                m_koordinateA = insKoords.KoordinateA
                m_koordinateB = insKoords.KoordinateB
            Else
                'Punkt A
                If Not IsNothing(m_koordinateA) Then
                    ' Each corner is merged component by component. With current A(0,0) B(10,10)
                    ' and incoming A(2,-1) B(12,8), Bigger gives A(2,0) B(12,10) and Smaller gives
                    ' A(0,-1) B(10,8). A missing own corner simply takes the incoming one.
                    If (sizeComp = SizeComparison.Bigger) Then
                        If (m_koordinateA.X < insKoords.KoordinateA.X) Then
                            m_koordinateA.X = insKoords.KoordinateA.X
                        End If

                        If (m_koordinateA.Y < insKoords.KoordinateA.Y) Then
                            m_koordinateA.Y = insKoords.KoordinateA.Y
                        End If

                        If (m_koordinateA.Z < insKoords.KoordinateA.Z) Then
                            m_koordinateA.Z = insKoords.KoordinateA.Z
                        End If
                    Else
                        If (m_koordinateA.X > insKoords.KoordinateA.X) Then
                            m_koordinateA.X = insKoords.KoordinateA.X
                        End If

                        If (m_koordinateA.Y > insKoords.KoordinateA.Y) Then
                            m_koordinateA.Y = insKoords.KoordinateA.Y
                        End If

                        If (m_koordinateA.Z > insKoords.KoordinateA.Z) Then
                            m_koordinateA.Z = insKoords.KoordinateA.Z
                        End If
                    End If
                Else
                    m_koordinateA = insKoords.KoordinateA
                End If

                'Punkt B
                If Not IsNothing(m_koordinateB) Then
                    If (sizeComp = SizeComparison.Bigger) Then
                        If (m_koordinateB.X < insKoords.KoordinateB.X) Then
                            m_koordinateB.X = insKoords.KoordinateB.X
                        End If

                        If (m_koordinateB.Y < insKoords.KoordinateB.Y) Then
                            m_koordinateB.Y = insKoords.KoordinateB.Y
                        End If

                        If (m_koordinateB.Z < insKoords.KoordinateB.Z) Then
                            m_koordinateB.Z = insKoords.KoordinateB.Z
                        End If
                    Else
                        If (m_koordinateB.X > insKoords.KoordinateB.X) Then
                            m_koordinateB.X = insKoords.KoordinateB.X
                        End If

                        If (m_koordinateB.Y > insKoords.KoordinateB.Y) Then
                            m_koordinateB.Y = insKoords.KoordinateB.Y
                        End If

                        If (m_koordinateB.Z > insKoords.KoordinateB.Z) Then
                            m_koordinateB.Z = insKoords.KoordinateB.Z
                        End If
                    End If
                Else
                    m_koordinateB = insKoords.KoordinateB
                End If

                ' Reorders after merging, because the independent per-component updates can leave
                ' A above B on some axis.
                SetPointOrder()
            End If
        Catch ex As Exception
            AddNewKoordinaten = True
        End Try
    End Function

    ''' <summary>
    ''' A Nothing shift throws here, before the called overload's Try can catch it.
    ''' </summary>
    Public Function MoveKoordinaten(shiftCoord As CKoordinate) As Boolean
        Return MoveKoordinaten(shiftCoord.X, shiftCoord.Y, shiftCoord.Z)
    End Function

    Public Function MoveKoordinaten(xVal As Double, yVal As Double) As Boolean
        Return MoveKoordinaten(xVal, yVal, 0)
    End Function

    ''' <summary>
    ''' Translates whichever corners exist by the given offsets and skips a missing corner. Returns
    ''' True only if an exception occurs.
    ''' </summary>
    Public Function MoveKoordinaten(xVal As Double, yVal As Double, zVal As Double) As Boolean
        Try
            If Not IsNothing(m_koordinateA) Then
                m_koordinateA.X = m_koordinateA.X + xVal
                m_koordinateA.Y = m_koordinateA.Y + yVal
                m_koordinateA.Z = m_koordinateA.Z + zVal
            End If
            If Not IsNothing(m_koordinateB) Then
                m_koordinateB.X = m_koordinateB.X + xVal
                m_koordinateB.Y = m_koordinateB.Y + yVal
                m_koordinateB.Z = m_koordinateB.Z + zVal
            End If
        Catch ex As Exception
            MoveKoordinaten = True
        End Try
    End Function

    ''' <summary>
    ''' Swaps per axis so that A ends up with the minima and B with the maxima. For example,
    ''' A(5,1,0), B(2,4,0) becomes A(2,1,0), B(5,4,0).
    ''' </summary>
    Public Function SetPointOrder() As Boolean
        Try
            ' The originals are copied first because writing A.X before reading it for B.X would
            ' lose the value being swapped.
            Dim values(5) As Double
            values(0) = m_koordinateA.X
            values(1) = m_koordinateA.Y
            values(2) = m_koordinateA.Z
            values(3) = m_koordinateB.X
            values(4) = m_koordinateB.Y
            values(5) = m_koordinateB.Z
            If values(0) > values(3) Then
                m_koordinateA.X = values(3)
                m_koordinateB.X = values(0)
            End If
            If values(1) > values(4) Then
                m_koordinateA.Y = values(4)
                m_koordinateB.Y = values(1)
            End If
            If values(2) > values(5) Then
                m_koordinateA.Z = values(5)
                m_koordinateB.Z = values(2)
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Counts the points that IsPointInArea accepts. Any exception resets the result to 0, for
    ''' example a Nothing list or an Int16 count passing 32767.
    ''' </summary>
    Public Function CountPointInArea(pointList As List(Of CKoordinate)) As Int16
        Dim count As Int16 = 0
        Dim koord As CKoordinate
        Try
            For Each koord In pointList
                If IsPointInArea(koord) Then
                    count += 1
                End If
            Next
        Catch ex As Exception
            count = 0
        End Try

        Return count

    End Function

    ''' <summary>
    ''' Works out min and max locally without reordering the stored corners, so the test works on
    ''' unordered corners. Edges count as inside, and Z is ignored. Missing corners or a failing
    ''' point give False.
    ''' </summary>
    Public Function IsPointInArea(inPoint As CKoordinate) As Boolean
        Dim myXMin As Double
        Dim myYMin As Double
        Dim myXMax As Double
        Dim myYMax As Double

        IsPointInArea = True

        Try
            If (m_koordinateA Is Nothing) Or (m_koordinateB Is Nothing) Then
                IsPointInArea = False
            Else
                myXMin = m_koordinateA.X
                myYMin = m_koordinateA.Y
                myXMax = m_koordinateB.X
                myYMax = m_koordinateB.Y

                If myXMin > myXMax Then
                    myXMin = m_koordinateB.X
                    myXMax = m_koordinateA.X
                End If

                If myYMin > myYMax Then
                    myYMin = m_koordinateB.Y
                    myYMax = m_koordinateA.Y
                End If

                If (inPoint.X < myXMin) Or (inPoint.X > myXMax) Or (inPoint.Y < myYMin) Or (inPoint.Y > myYMax) Then
                    IsPointInArea = False
                End If

            End If

        Catch ex As Exception
            IsPointInArea = False
        End Try
    End Function

    ''' <summary>
    ''' Both this rectangle and the argument are reordered in place, then the argument must lie
    ''' fully inside in X and Y, with shared edges allowed. Missing corners on either side give
    ''' False.
    ''' </summary>
    Public Function IsAreaEnclosed(area As CKoordinaten) As Boolean
        IsAreaEnclosed = True

        Try
            If (m_koordinateA Is Nothing) Or (m_koordinateB Is Nothing) Or (area.KoordinateA Is Nothing) Or (area.KoordinateB Is Nothing) Then
                IsAreaEnclosed = False
            Else
                area.SetPointOrder()
                SetPointOrder()

                If (m_koordinateA.X <= area.KoordinateA.X) And (m_koordinateA.Y <= area.KoordinateA.Y) And (m_koordinateB.X >= area.KoordinateB.X) And (m_koordinateB.Y >= area.KoordinateB.Y) Then
                    IsAreaEnclosed = True
                Else
                    IsAreaEnclosed = False
                End If
            End If

        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' Scales about the centre: each half-span is multiplied by factor. A(0,0,0), B(10,4,0) with
    ''' factor 2 has centre (5,2,0) and becomes A(-5,-2,0), B(15,6,0). For a positive factor the
    ''' corners come out ordered min/max. Returns False when either corner is missing.
    ''' </summary>
    Public Function ChangeSize(factor As Double) As Boolean
        ChangeSize = True

        Try
            If (m_koordinateA Is Nothing) Or (m_koordinateB Is Nothing) Then
                ChangeSize = False
            Else
                Dim midPoint As CKoordinate = GetMidPoint()

                Dim width As Double = Math.Abs(m_koordinateB.X - m_koordinateA.X) * 0.5 * factor
                Dim height As Double = Math.Abs(m_koordinateB.Y - m_koordinateA.Y) * 0.5 * factor
                Dim depth As Double = Math.Abs(m_koordinateB.Z - m_koordinateA.Z) * 0.5 * factor

                m_koordinateA.X = midPoint.X - width
                m_koordinateA.Y = midPoint.Y - height
                m_koordinateA.Z = midPoint.Z - depth

                m_koordinateB.X = midPoint.X + width
                m_koordinateB.Y = midPoint.Y + height
                m_koordinateB.Z = midPoint.Z + depth
            End If

        Catch ex As Exception
            ChangeSize = True
        End Try
    End Function

End Class
