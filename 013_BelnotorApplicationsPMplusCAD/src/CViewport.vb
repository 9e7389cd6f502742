' Wraps an AutoCAD paper-space viewport together with a model-space polyline (CPolyline) and a
' label text (CText) that belong to it. Properties read and write the live viewport and fall back
' to fixed defaults when none is attached. They convert between paper and model quantities through
' CustomScale and a mirrored twist angle. Model objects are tied to the viewport by handle. The
' Validate methods drop or delete objects whose ViewportRef no longer matches, and
' SetModelPolyline and SetModelText create or refresh them. The zoom methods enter model space
' through the viewport and then rebuild the polyline. Boolean results held in flgError or lError
' report an error with True.
Imports Acad = Autodesk.AutoCAD.Interop.Common

Public Class CViewport
    Private m_objId As Long
    Private m_pviewportName As String
    ''' <summary>
    ''' In overview mode the model polyline and text are hidden, and adding a viewport touches at
    ''' most the label layer default; see ModelObjectsVisibleState and AddViewportWithLayerDefault.
    ''' </summary>
    Private m_overview As Boolean = False
    Private m_pviewport As Acad.AcadPViewport
    ''' <summary>
    ''' Must be non-empty before AddModelPolyline, SetModelPolyline or SetModelText do anything; it
    ''' is copied into the ParentRef of the model objects they tag.
    ''' </summary>
    Private m_parentRef As String = String.Empty
    ''' <summary>
    ''' Three-element X, Y, Z cache of the viewport centre. Getters refresh it from the live
    ''' viewport and AddViewport fills it before insertion, but the CenterPoint setter changes only
    ''' this cache, not the viewport.
    ''' </summary>
    Private m_centerPoint(2) As Double
    ''' <summary>
    ''' Starts True, is replaced by Def.Optionen.PlanBezAnzeige in the constructors, and by
    ''' Def.Optionen.PlanUmrandAnzeige after AddViewport inserts a viewport.
    ''' </summary>
    Private m_planBorder As Boolean = True
    ''' <summary>
    ''' Model polyline and label text are linked to this viewport through their ViewportRef; either
    ''' may be Nothing, and the Validate methods clear them when that reference points elsewhere.
    ''' </summary>
    Private m_polylineModel As CPolyline
    Private m_textModel As CText
    '
    Public Sub New()
        ' Creates a wrapper with no viewport; properties then return their defaults and setters do
        ' nothing until PViewport is assigned or AddViewport runs.
        m_planBorder = Def.Optionen.PlanBezAnzeige
    End Sub
    '
    Public Sub New(ByVal handle As String)
        ' If the handle cannot be resolved or cast, the exception is swallowed and the wrapper
        ' stays without a viewport; m_planBorder then keeps its initial True because the option
        ' read is skipped.
        Try
            ' object from handle 
            m_pviewport = CType(VbHandleToObject(handle), Acad.AcadPViewport)
            m_planBorder = Def.Optionen.PlanBezAnzeige
        Catch ex As Exception
            m_pviewport = Nothing
        End Try
    End Sub
    ' Object ID
    Public Property ObjId As Long
        Get
            Return m_objId
        End Get
        Set(ByVal value As Long)
            m_objId = value
        End Set
    End Property
    ' AutoCAD.Handle
    Public ReadOnly Property Handle As String
        Get
            ' Empty string when no viewport is attached; the Validate methods compare each model
            ' object's ViewportRef against this value.
            Dim lHandle As String = String.Empty
            If (m_pviewport Is Nothing) = False Then lHandle = m_pviewport.Handle
            Return lHandle
        End Get
    End Property
    ' Parent ID
    Public Property ParentRef() As String
        Get
            Return m_parentRef
        End Get
        Set(value As String)
            m_parentRef = value
        End Set
    End Property
    ' Sichtbarkeit (True/False)
    Public Property Visible() As Boolean
        Get
            ' Without a viewport this reports visible and the setter does nothing; the other live
            ' properties below follow the same pattern with their own defaults.
            Dim showViewport As Boolean = True
            If Not (m_pviewport Is Nothing) Then
                showViewport = m_pviewport.Visible
            End If
            Return showViewport
        End Get
        Set
            If Not (m_pviewport Is Nothing) Then
                m_pviewport.Visible = Value
            End If
        End Set
    End Property
    ' AutoCAD.PViewport Name
    Public Property PViewportName() As String
        Get
            Return m_pviewportName
        End Get
        Set(value As String)
            m_pviewportName = value
        End Set
    End Property
    ' PViewport Overview
    Public Property Overview() As Boolean
        Get
            Return m_overview
        End Get
        Set(value As Boolean)
            m_overview = value
        End Set
    End Property
    ' PViewport Planborder
    Public Property PlanBorder() As Boolean
        Get
            Return m_planBorder
        End Get
        Set(value As Boolean)
            m_planBorder = value
        End Set
    End Property
    ' AutoCAD.PViewport
    Public Property PViewport As Acad.AcadPViewport
        Get
            Return m_pviewport
        End Get
        Set(ByVal value As Acad.AcadPViewport)
            m_pviewport = value
        End Set
    End Property
    ' Layer 
    Public Property Layer() As String
        Get
            Dim objektLayer As String = String.Empty
            If Not (m_pviewport Is Nothing) Then
                objektLayer = m_pviewport.Layer
            End If
            Return objektLayer
        End Get
        Set(ByVal value As String)
            If Not (m_pviewport Is Nothing) Then
                Call VbSetLayer(Value, m_pviewport)
            End If
        End Set
    End Property
    ' Customscale
    Public Property CustomScale() As Double
        Get
            ' AutoCAD stores CustomScale as paper units per model unit; 1.0 stands in when no
            ' viewport is attached, so dependent arithmetic still has a divisor.
            Dim scaleValue As Double = 1.0
            If Not m_pviewport Is Nothing Then
                scaleValue = m_pviewport.CustomScale
            Else
                scaleValue = 1.0
            End If
            Return scaleValue
        End Get
        Set(ByVal value As Double)
            If Not (m_pviewport Is Nothing) Then
                m_pviewport.CustomScale = value
            End If
        End Set
    End Property
    ' SCALE
    Public Property Scale() As Double
        Get
            ' Converts the stored CustomScale into a scale value as ScaleFactor divided by
            ' CustomScale; the setter applies the inverse, so writing S and reading back gives S
            ' again.
            Dim scaleValue As Double = 1.0
            If Not m_pviewport Is Nothing Then
                scaleValue = GetScaleByCustomScale(m_pviewport.CustomScale)
            Else
                scaleValue = 1.0
            End If
            Return scaleValue
        End Get
        Set(ByVal value As Double)
            If Not (m_pviewport Is Nothing) Then
                m_pviewport.CustomScale = GetCustomScaleByScale(Value)
            End If
        End Set
    End Property
    ' ANGLE
    Public Property Angle() As Double
        Get
            ' TwistAngle is kept by AutoCAD in radians; 0.0 is reported when no viewport is
            ' attached.
            Dim angleValue As Double = 0.0
            If Not m_pviewport Is Nothing Then
                angleValue = m_pviewport.TwistAngle
            Else
                angleValue = 0.0
            End If
            Return angleValue
        End Get
        Set(ByVal value As Double)
            If Not (m_pviewport Is Nothing) Then
                m_pviewport.TwistAngle = Value
            End If
        End Set
    End Property
    ' ANGLEMODEL
    Public Property AngleModel() As Double
        Get
            ' The model angle is the twist mirrored by GetOppositeAngle, a mapping that is its own
            ' inverse, so getter and setter round-trip. Example: a twist of π/2 reads as 3π/2, and
            ' writing 3π/2 stores π/2.
            Dim angleValue As Double = 0.0
            If Not m_pviewport Is Nothing Then
                angleValue = GetOppositeAngle(m_pviewport.TwistAngle)
            Else
                angleValue = 0.0
            End If
            Return angleValue
        End Get
        Set(ByVal value As Double)
            If Not (m_pviewport Is Nothing) Then
                m_pviewport.TwistAngle = GetOppositeAngle(Value)
            End If
        End Set
    End Property
    ' ANGLETEXT
    Public ReadOnly Property AngleText() As String
        Get
            ' Falls back to the text "0" without a viewport; otherwise the raw radian twist is
            ' formatted by VbConvertToAngle.
            Dim angleTextValue As String = "0"
            If Not m_pviewport Is Nothing Then
                angleTextValue = VbConvertToAngle(m_pviewport.TwistAngle)
            End If
            Return angleTextValue
        End Get
    End Property
    ' CENTER
    Public Property CenterPoint() As Double()
        Get
            ' Reading refreshes the cache from the viewport; without one, the last cached or
            ' assigned array is returned unchanged.
            If Not (m_pviewport Is Nothing) Then
                m_centerPoint = m_pviewport.Center
            End If
            Return m_centerPoint
        End Get
        Set(ByVal value As Double())
            m_centerPoint = value
        End Set
    End Property
    ' CENTER KOORDINATE
    Public ReadOnly Property CenterKoordinate() As CKoordinate
        Get
            ' Also refreshes the centre cache; without a viewport a new CKoordinate is returned
            ' with whatever values its constructor sets.
            Dim pVCenter As New CKoordinate
            If Not (m_pviewport Is Nothing) Then
                m_centerPoint = m_pviewport.Center
                pVCenter.X = m_centerPoint(0)
                pVCenter.Y = m_centerPoint(1)
                pVCenter.Z = m_centerPoint(2)
            End If
            Return pVCenter
        End Get
    End Property
    ' Plan-Eckpunkte
    Public ReadOnly Property PlanCorner() As CKoordinaten
        Get
            ' Corners are the centre plus and minus half the paper-space size, both at the
            ' centre's Z. Example: centre (100, 50, 0), width 80, height 40 give (60, 30, 0) and
            ' (140, 70, 0). Without a viewport an empty CKoordinaten is returned.
            Dim planCornerValue As New CKoordinaten
            If Not (m_pviewport Is Nothing) Then
                m_centerPoint = m_pviewport.Center
                Dim planWidth As Double = m_pviewport.Width * 0.5
                Dim planHeight As Double = m_pviewport.Height * 0.5
                planCornerValue = New CKoordinaten(m_centerPoint(0) - planWidth, _
                                                   m_centerPoint(1) - planHeight, _
                                                   m_centerPoint(2), _
                                                   m_centerPoint(0) + planWidth, _
                                                   m_centerPoint(1) + planHeight, _
                                                   m_centerPoint(2))
            End If
            Return planCornerValue
        End Get
    End Property
    ' ON OFF
    Public Property ViewportOn As Boolean
        Get
            ' Defaults to on when no viewport is attached.
            Dim vpOnValue As Boolean = True
            If Not (m_pviewport Is Nothing) Then
                vpOnValue = m_pviewport.ViewportOn
            End If
            Return vpOnValue
        End Get
        Set(ByVal value As Boolean)
            If Not (m_pviewport Is Nothing) Then
                m_pviewport.ViewportOn = value
            End If
        End Set
    End Property
    ' HEIGHT
    Public Property Height() As Double
        Get
            Dim heightValue As Double = 0.0
            If Not m_pviewport Is Nothing Then
                heightValue = m_pviewport.Height
            End If
            Return heightValue
        End Get
        Set(ByVal value As Double)
            If Not (m_pviewport Is Nothing) Then
                m_pviewport.Height = value
            End If
        End Set
    End Property
    ' WIDTH
    Public Property Width() As Double
        Get
            Dim widthValue As Double = 0.0
            If Not m_pviewport Is Nothing Then
                widthValue = m_pviewport.Width
            End If
            Return widthValue
        End Get
        Set(ByVal value As Double)
            If Not (m_pviewport Is Nothing) Then
                m_pviewport.Width = value
            End If
        End Set
    End Property
    ' HEIGHTTMODEL
    Public Property HeightModel() As Double
        Get
            Dim heightModelValue As Double = 0.0
            If Not m_pviewport Is Nothing Then
                ' The model extent is the paper height divided by CustomScale. Example: height 200
                ' at CustomScale 0.01 gives 20000, and the setter multiplies back, so the same
                ' values round-trip.
                heightModelValue = m_pviewport.Height / m_pviewport.CustomScale
            End If
            Return heightModelValue
        End Get
        Set(ByVal value As Double)
            If Not (m_pviewport Is Nothing) Then
                m_pviewport.Height = Value * m_pviewport.CustomScale
            End If
        End Set
    End Property
    ' WIDTHMODEL
    Public Property WidthModel() As Double
        Get
            ' Same conversion as HeightModel for the width: width 150 at CustomScale 0.05 reads as
            ' 3000.
            Dim widthValue As Double = 0.0
            If Not m_pviewport Is Nothing Then
                widthValue = m_pviewport.Width / m_pviewport.CustomScale
            End If
            Return widthValue
        End Get
        Set(ByVal value As Double)
            If Not (m_pviewport Is Nothing) Then
                m_pviewport.Width = Value * m_pviewport.CustomScale
            End If
        End Set
    End Property
    ' AREA
    Public ReadOnly Property Area() As Double
        Get
            ' Area of the viewport rectangle in paper units, not model units, and without regard
            ' to twist; 80 by 60 gives 4800.
            Dim planArea As Double = 0.0
            If Not (m_pviewport Is Nothing) Then
                planArea = m_pviewport.Width * m_pviewport.Height
            Else
                planArea = 0.0
            End If
            Return planArea
        End Get
    End Property
    ' POLYLINE MODEL
    Public Property PolylineModel() As CPolyline
        Get
            Return m_polylineModel
        End Get
        Set(ByVal value As CPolyline)
            ' Assigning validates at once, so with a viewport attached, a polyline without a
            ' handle or whose ViewportRef names another viewport is dropped and the property reads
            ' back Nothing.
            m_polylineModel = value
            ' cleanup 
            ValidateModelPolyline()
        End Set
    End Property
    ' POLYLINE MODEL TEST
    Public ReadOnly Property IsPolylineModel() As Boolean
        Get
            ' True only when both the wrapper and its AutoCAD entity exist; a CPolyline without an
            ' entity counts as absent.
            Dim isPolylineModelValue As Boolean = False
            If Not (m_polylineModel Is Nothing) Then
                If Not (m_polylineModel.Polyline Is Nothing) Then
                    isPolylineModelValue = True
                End If
            End If
            Return isPolylineModelValue
        End Get
    End Property
    ' MODEL TEXT
    Public Property TextModel() As CText
        Get
            Return m_textModel
        End Get
        Set(ByVal value As CText)
            ' Validation runs on assignment with the same rules as for the polyline, so a text
            ' tied to another viewport is not kept.
            m_textModel = value
            ' cleanup 
            ValidateModelText()
        End Set
    End Property
    ' MODEL TEXT TEST
    Public ReadOnly Property IsTextModel() As Boolean
        Get
            ' A CText wrapper without a text entity counts as absent.
            Dim isTextModelValue As Boolean = False
            If Not (m_textModel Is Nothing) Then
                If Not (m_textModel.TextObj Is Nothing) Then
                    isTextModelValue = True
                End If
            End If
            Return isTextModelValue
        End Get
    End Property
    ' GET CUSTOMSCALE VALUE by SCALE VALUE
    Private Function GetCustomScaleByScale(ByVal scaleValue As Double) As Double
        ' Inverse of GetScaleByCustomScale: scale S becomes ScaleFactor / S, and converting that
        ' back yields S.
        Dim cScaleValue As Double = 1.0
        Try
            cScaleValue = ScaleFactor / scaleValue
        Catch ex As Exception
            cScaleValue = 1.0
        End Try
        Return cScaleValue
    End Function
    ' GET SCALE VALUE by CUSTOMSCALE VALUE
    Private Function GetScaleByCustomScale(ByVal cscaleValue As Double) As Double
        ' Scale is ScaleFactor divided by CustomScale. With CustomScale = ScaleFactor / S this
        ' gives ScaleFactor / (ScaleFactor / S) = S, so both conversions round-trip.
        Dim scaleValue As Double = Config.ScaleFactor
        Try
            scaleValue = ScaleFactor / cscaleValue
        Catch ex As Exception
            scaleValue = 1000.0
        End Try
        Return scaleValue
    End Function
    ' GET Opposite ANGLE VALUE
    Private Function GetOppositeAngle(ByVal angleValue As Double) As Double
        ' Maps a non-zero angle a to 2π − a and leaves zero as zero rather than 2π. Applying it
        ' twice returns the input: π/3 becomes 5π/3 and then π/3 again. It converts between the
        ' model polyline angle and the viewport twist in both directions.
        If Not angleValue = 0.0 Then
            angleValue = -angleValue + (2 * Math.PI)
        End If
        Return angleValue
    End Function
    ' INSERT ViewPort by LayerDefault
    Public Function AddViewportWithLayerDefault(ByVal pointList As List(Of CKoordinate)) As Boolean
        ' Brackets AddViewport with VbSetLayerDefault calls, True before insertion and False
        ' afterwards, for the same layers. A plan viewport uses both PlanLayer and PlanBezLayer.
        ' An overview uses only PlanBezLayer, and only when PlanTextAnzeige is False; otherwise no
        ' layer call is made.
        Dim flgError As Boolean = False
        Try
            If m_overview = False Then
                flgError = VbSetLayerDefault(Def.Optionen.PlanLayer, True)
                flgError = VbSetLayerDefault(Def.Optionen.PlanBezLayer, True)
            Else
                If Def.Optionen.PlanTextAnzeige = False Then
                    flgError = VbSetLayerDefault(Def.Optionen.PlanBezLayer, True)
                End If
            End If
            ' Each layer call overwrites flgError, so the result is True when the viewport could
            ' not be added, else that of the last layer call, or True on an exception.
            Dim addError As Boolean = AddViewport(pointList)
            ' These conditions mirror the first block, so every layer that received True before
            ' insertion receives False afterwards.
            If m_overview = False Then
                flgError = VbSetLayerDefault(Def.Optionen.PlanLayer, False)
                flgError = VbSetLayerDefault(Def.Optionen.PlanBezLayer, False)
            Else
                If Def.Optionen.PlanTextAnzeige = False Then
                    flgError = VbSetLayerDefault(Def.Optionen.PlanBezLayer, False)
                End If
            End If
            If addError Then flgError = True
        Catch ex As Exception
            flgError = True
        End Try
        Return flgError
    End Function
    ' INSERT ViewPort
    Public Function AddViewport(ByVal pointList As List(Of CKoordinate)) As Boolean
        ' Inserts only while paper space is active; in any other space nothing is created and
        ' False is still returned. pointList needs at least two opposite corners in any order;
        ' fewer raise an exception and the result is True.
        Try
            Dim pVWidth As Double = 0.0      ' PV-WIDTH
            Dim pVHeight As Double = 0.0      ' PV-HEIGHT
            '
            If AcadDoc().ActiveSpace = Acad.AcActiveSpace.acPaperSpace Then
                ' The centre is the midpoint of the two corners and the size is their absolute
                ' difference. Example: (10, 20) and (90, 80) give centre (50, 50, 0), width 80 and
                ' height 60.
                m_centerPoint(0) = (pointList(0).X + pointList(1).X) * 0.5
                m_centerPoint(1) = (pointList(0).Y + pointList(1).Y) * 0.5
                m_centerPoint(2) = 0.0
                ' calculate PV-WIDTH
                pVWidth = Math.Abs(pointList(1).X - pointList(0).X)
                ' calculate PV-HEIGHT
                pVHeight = Math.Abs(pointList(1).Y - pointList(0).Y)
                ' INSERT PVIEWPORT
                m_pviewport = AcadDoc().PaperSpace.AddPViewport(m_centerPoint, pVWidth, pVHeight)
                m_pviewport.ViewportOn = True
                ' save planborder settings 
                m_planBorder = Def.Optionen.PlanUmrandAnzeige
            End If
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function
    ' DELETE ViewPort
    Public Function DeleteViewport() As Boolean
        ' Deletes the label text first, then the model polyline, then the viewport itself; the
        ' viewport is deleted even when a model-object delete reports an error. Without a viewport
        ' nothing is deleted and False is returned.
        Dim lError As Boolean = False
        Try
            If (m_pviewport Is Nothing) = False Then
                ' delete text
                If (m_textModel Is Nothing) = False Then
                    lError = m_textModel.DeleteText()
                End If
                ' delete polyline
                If (m_polylineModel Is Nothing) = False Then
                    lError = m_polylineModel.DeletePolyline()
                End If
                ' delete viewport
                m_pviewport.Delete()
            End If
        Catch ex As Exception
            lError = True
        End Try
        Return lError
    End Function
    '
    ' GET CENTERPOINT AUTOCAD-VARIABLE "VIEWCTR"
    Public Function GetModelCenterPoint() As CKoordinate
        ' Reads the AutoCAD system variable VIEWCTR, which reports the view centre of the active
        ' viewport. This viewport is therefore made active in model space first, and paper space
        ' is restored afterwards. Returns Nothing without a viewport or on failure; the catch also
        ' drops back to paper space.
        Dim centerPoint As New CKoordinate
        Try
            If (m_pviewport Is Nothing) = False Then
                AcadDoc().MSpace = True              ' aktiviert den ModelSpace
                AcadDoc().ActivePViewport = m_pviewport
                Dim centerPoints = AcadDoc().GetVariable("VIEWCTR")
                centerPoint.X = centerPoints(0)
                centerPoint.Y = centerPoints(1)
                centerPoint.Z = centerPoints(2)
                AcadDoc().MSpace = False
            Else
                centerPoint = Nothing
            End If
        Catch ex As Exception
            AcadDoc().MSpace = False
            centerPoint = Nothing
        End Try
        Return centerPoint
    End Function
    '
    Public Function SetModelAreaByPViewport(ByVal vpOjRef As String, ByVal layRf As String, ByVal cntPnt As CKoordinate) As Boolean
        ' Re-centres the model area of the viewport stored in the extended data of vpOjRef onto
        ' cntPnt. It reads that viewport through CXData and activates the layout with handle layRf
        ' both in AutoCAD and in CLayout. It then pans that viewport to the point at this
        ' instance's CustomScale, rebuilds its model polyline there, and lets CLayout refresh the
        ' plan polylines for vpOjRef. This instance only supplies the scale, but it must hold a
        ' viewport, otherwise True is returned.
        Dim flgError As Boolean = False
        Try
            If (m_pviewport Is Nothing) = False Then
                ' GET XEED-DATA
                Dim xData As New CXData(vpOjRef)
                Dim aViewport As CViewport = xData.GetViewportXDataValues
                ' SET ACTIVE LAYOUT 
                Dim planLayout As Acad.AcadLayout = VbHandleToObject(layRf)
                AcadDoc().ActiveLayout = planLayout
                ' RESET POLYLINE/TEXT
                Dim aLayout As New CLayout
                aLayout.SetActiveLayoutByHandle(layRf)
                ' PAN MSPACE-AREA
                aViewport.PanMSpaceAreaByPoint(cntPnt, m_pviewport.CustomScale)
                ' SET MODEL POLYLINE
                aViewport.SetModelPolyline(cntPnt)
                ' SET VIEWPORT PLAN-POLYLINES
                aLayout.SetViewportPlanPolylines(vpOjRef)
                aViewport = Nothing
            Else
                flgError = True
            End If
        Catch ex As Exception
            AcadDoc().MSpace = False
            flgError = True
        End Try
        Return flgError
    End Function
    ''' <summary>
    ''' Centres the viewport's model view on cntPnt. A window of 10 units each way around the point
    ''' is zoomed, which fixes the view centre, and cScale is then written back so the zoom's own
    ''' magnification is replaced. Example: point (500, 300, 0) zooms (490, 290) to (510, 310).
    ''' Without an As clause the function returns an Object holding the Boolean flag.
    ''' </summary>
    Public Function PanMSpaceAreaByPoint(ByVal cntPnt As CKoordinate, ByVal cScale As Double)
        Dim flgError As Boolean
        Try
            m_pviewport.Display(True)
            m_pviewport.ViewportOn = True
            AcadDoc().MSpace = True                 ' modelspace
            AcadDoc().ActivePViewport = m_pviewport
            flgError = VbZoomWindow(New CKoordinaten(New CKoordinate(cntPnt.X - 10.0,
                                                                     cntPnt.Y - 10.0,
                                                                     cntPnt.Z),
                                                     New CKoordinate(cntPnt.X + 10.0,
                                                                     cntPnt.Y + 10.0,
                                                                     cntPnt.Z)))
            AcadDoc().MSpace = False
            ' set customscale
            m_pviewport.CustomScale = cScale
        Catch ex As Exception
            flgError = True
        End Try
        Return flgError
    End Function
    ' VALIDATE MODEL OBJECTS 
    Public Function ValidateModelObjects() As Boolean
        ' Runs both validations; the text check runs even when the polyline check failed, and an
        ' error in either makes the result True.
        Dim flgError As Boolean = False
        Try
            ' reset polyline *********************
            flgError = ValidateModelPolyline()
            ' reset text ************************
            If ValidateModelText() Then flgError = True
        Catch ex As Exception
            flgError = True
        End Try
        Return flgError
    End Function
    ' VALIDATE MODEL POLYLINE
    Public Function ValidateModelPolyline() As Boolean
        ' Keeps the polyline only when it has a handle and its ViewportRef equals this viewport's
        ' handle; otherwise the reference is dropped. If ViewportRef names a viewport that no
        ' longer resolves, the entity is deleted first, but a polyline belonging to another
        ' existing viewport stays in the drawing. With no viewport attached, reading its handle
        ' throws and True is returned.
        Dim flgError As Boolean = False
        Try
            ' reset polyline *********************
            If (m_polylineModel Is Nothing) = False Then
                If m_polylineModel.Handle <> String.Empty Then
                    If m_polylineModel.ViewportRef <> m_pviewport.Handle Then
                        If m_polylineModel.ViewportRef <> String.Empty Then
                            If VbHandleToObject(m_polylineModel.ViewportRef) Is Nothing Then
                                ' DELETE POLYLINEMODEL
                                Call m_polylineModel.DeletePolyline()
                            End If
                        End If
                        m_polylineModel = Nothing
                    End If
                Else
                    m_polylineModel = Nothing
                End If
            End If
        Catch ex As Exception
            flgError = True
        End Try
        Return flgError
    End Function
    ' VALIDATE MODEL TEXT
    Public Function ValidateModelText() As Boolean
        ' Same rules as ValidateModelPolyline for the label text: kept only when its ViewportRef
        ' matches this viewport, and deleted only when the referenced viewport no longer resolves.
        Dim flgError As Boolean = False
        Try
            ' reset text ************************
            If (m_textModel Is Nothing) = False Then
                If m_textModel.Handle <> String.Empty Then
                    If m_textModel.ViewportRef <> m_pviewport.Handle Then
                        If m_textModel.ViewportRef <> String.Empty Then
                            If VbHandleToObject(m_textModel.ViewportRef) Is Nothing Then
                                ' DELETE TEXTMODEL
                                Call m_textModel.DeleteText()
                            End If
                        End If
                        m_textModel = Nothing
                    End If
                Else
                    m_textModel = Nothing
                End If
            End If
        Catch ex As Exception
            flgError = True
        End Try
        Return flgError
    End Function
    ' ADD MODEL POLYLINE
    Public Function AddModelPolyline(ByVal plModel As CPolyline) As Boolean
        ' Adopts an existing polyline as this viewport's model polyline. It puts the polyline on
        ' PlanLayer, closes it, and stamps ParentRef, ViewportRef and EEDType.PlanModell. It then
        ' creates or updates the label and records its handle in TextRef before building a CXData
        ' from the polyline. Without a parent reference or viewport nothing is adopted and False
        ' is returned. Visibility is reapplied outside the Try, even after a failure.
        Dim flgError As Boolean = False
        Try
            If m_parentRef <> String.Empty And (m_pviewport Is Nothing) = False Then
                m_polylineModel = plModel
                Call VbSetLayer(Def.Optionen.PlanLayer, m_polylineModel.Polyline)
                m_polylineModel.Closed = True
                m_polylineModel.ParentRef = m_parentRef
                m_polylineModel.ViewportRef = m_pviewport.Handle
                m_polylineModel.EEDType = CXData.EEDType.PlanModell
                ' SET MODEL TEXT
                m_polylineModel.TextRef = SetModelText()
                ' The CXData instance is not kept; it is built only after every tag above is set
                ' on the polyline.
                Dim xDataModelPlan As New CXData(m_polylineModel)
            End If
        Catch ex As Exception
            flgError = True
        End Try
        ' SET MODEL OBJECTS VISIBLE
        Call VisibleModelObjects()
        Return flgError
    End Function
    ' SET MODEL POLYLINE
    Public Function SetModelPolyline(midPoint As CKoordinate) As Boolean
        ' Creates or refreshes the model polyline for the current viewport geometry. After
        ' validation, a missing wrapper leads to a new CPolyline built through AddModelPolyline,
        ' and one with an entity is resized by UpdateModelPolyline. A wrapper without an entity is
        ' rebuilt, taking midPoint from GetModelCenterPoint when none was given. Width, height and
        ' CustomScale come from the viewport, and the angle is the twist mirrored by
        ' GetOppositeAngle.
        Dim flgError As Boolean = False
        Dim created As Boolean
        Try
            If m_parentRef <> String.Empty And (m_pviewport Is Nothing) = False Then
                created = False
                ' VALIDATE POLYLINEMODEL
                Call ValidateModelPolyline()
                If (m_polylineModel Is Nothing) Then
                    m_polylineModel = New CPolyline()
                Else
                    If Not (m_polylineModel.Polyline Is Nothing) Then
                        created = True
                    Else
                        If midPoint Is Nothing = True Then
                            midPoint = GetModelCenterPoint()
                        End If
                    End If
                End If
                If created = True Then
                    ' UPDATE POLYLINE 
                    flgError = m_polylineModel.UpdateModelPolyline(m_pviewport.Width, m_pviewport.Height, GetOppositeAngle(m_pviewport.TwistAngle), m_pviewport.CustomScale, midPoint)
                    ' After an update the error flag reflects whether SetModelText returned a
                    ' handle, with an empty string counting as an error.
                    flgError = (SetModelText() = String.Empty)
                Else
                    ' NEW POLYLINE
                    flgError = m_polylineModel.AddModelPolyline(m_pviewport.Width, _
                                                               m_pviewport.Height, _
                                                               GetOppositeAngle(m_pviewport.TwistAngle), _
                                                               m_pviewport.CustomScale, _
                                                               midPoint)
                    ' Tagging happens only when an entity was produced; the steps match those in
                    ' AddModelPolyline of this class.
                    If Not (m_polylineModel.Polyline Is Nothing) Then
                        ' INSERT POLYLINE 
                        Call VbSetLayer(Def.Optionen.PlanLayer, m_polylineModel.Polyline)
                        m_polylineModel.Closed = True
                        m_polylineModel.ParentRef = m_parentRef
                        m_polylineModel.ViewportRef = m_pviewport.Handle
                        m_polylineModel.EEDType = CXData.EEDType.PlanModell
                        ' SET MODEL TEXT
                        m_polylineModel.TextRef = SetModelText()
                        ' Built only after the polyline carries its ParentRef, ViewportRef,
                        ' EEDType and TextRef.
                        Dim xDataModelPlan As New CXData(m_polylineModel)
                    End If
                End If
            Else
                ' A missing parent reference or viewport is reported as an error here, unlike in
                ' AddModelPolyline.
                flgError = True
            End If
        Catch ex As Exception
            flgError = True
        End Try
        ' SET MODEL OBJECTS VISIBLE
        Call VisibleModelObjects()
        Return flgError
    End Function
    ' GET MODEL TEXT-KOORDINATE
    Public Function GetModelTextKoordinate() As CKoordinate
        ' Anchor for the label inside the polyline's bounding box. With PlanBezPos 0 it is the box
        ' midpoint; otherwise X comes from KoordinateB and Y from KoordinateA. Example: A (0, 0)
        ' and B (100, 50) give (50, 25) or (100, 0). Returns Nothing when no polyline is held or
        ' on failure.
        Dim modelTextKoordinate As CKoordinate = Nothing
        Try
            If (m_polylineModel Is Nothing) = False Then
                Dim modelBoundings As CKoordinaten
                modelBoundings = m_polylineModel.Bounding
                If Def.Optionen.PlanBezPos = 0 Then
                    ' MIDDLE
                    modelTextKoordinate = modelBoundings.GetMidPoint()
                Else
                    ' BOTTOM-RIGHT
                    modelTextKoordinate = New CKoordinate(modelBoundings.KoordinateB.X, _
                                                          modelBoundings.KoordinateA.Y)
                End If
            End If
        Catch ex As Exception
            modelTextKoordinate = Nothing
        End Try
        Return modelTextKoordinate
    End Function
    ' SET MODEL TEXT
    Public Function SetModelText() As String
        ' Returns the label text's handle, which callers store as the polyline's TextRef. It
        ' returns an empty string when the parent reference, viewport or polyline is missing, no
        ' text entity exists afterwards, or an exception occurs. The text shows m_pviewportName at
        ' GetModelTextKoordinate. A new entity is put on PlanLayer and tagged with
        ' EEDType.TextModell, while an existing one is only relabelled and moved.
        Dim flgError As String = String.Empty
        Try
            If m_parentRef <> String.Empty And (m_pviewport Is Nothing) = False And (m_polylineModel Is Nothing) = False Then
                Dim created As Boolean = False
                ' VALIDIEREM TEXTMODEL
                ValidateModelText()
                If (m_textModel Is Nothing) Then
                    ' NEW TEXTMODEL
                    m_textModel = New CText()
                Else
                    If Not (m_textModel.TextObj Is Nothing) Then
                        created = True
                    End If
                End If
                ' GET TEXT POINT
                Dim modelTextKoordinate As CKoordinate = GetModelTextKoordinate()
                ' CREATE TEXTOBJ
                If Not created Then
                    Call m_textModel.AddText(m_pviewportName, modelTextKoordinate, True)
                    If (m_textModel.TextObj Is Nothing) = False Then
                        Call VbSetLayer(Def.Optionen.PlanLayer, m_textModel.TextObj)
                        m_textModel.ParentRef = m_parentRef
                        m_textModel.ViewportRef = m_pviewport.Handle
                        m_textModel.EEDType = CXData.EEDType.TextModell
                        Dim xDataModelText As New CXData(m_textModel)
                    End If
                Else
                    ' UPDATE TEXTOBJ
                    m_textModel.UpdateText(m_pviewportName, modelTextKoordinate)
                End If
                ' SET HANDLE
                If Not (m_textModel.TextObj Is Nothing) = True Then
                    ' Writing TextRef here keeps the polyline pointing at the current text even
                    ' when a new text entity replaced an earlier one.
                    flgError = m_textModel.Handle
                    If (m_polylineModel Is Nothing) = False Then
                        m_polylineModel.TextRef = m_textModel.Handle
                    End If
                End If
            Else
                flgError = String.Empty
            End If
            ' SET MODEL OBJECTS VISIBLE
            Call VisibleModelObjects()
        Catch ex As Exception
            flgError = String.Empty
        End Try
        Return flgError
    End Function
    ' SET PVIEWPORTAREA 
    Public Function SetPViewportArea(ByVal methode As AreaMethode) As Boolean
        ' Overload without a rectangle; only AreaMethode.Area reads one, so that method needs the
        ' two-argument form.
        Return SetPViewportArea(methode, Nothing)
    End Function
    ' SET MODEL OBJECTS VISIBLE
    Public Function VisibleModelObjects() As Boolean
        ' Applies the normal, not forced, visibility state to both model objects.
        Return VisibleModelObjects(False)
    End Function
    ' SET MODEL OBJECTS VISIBLE
    Public Function VisibleModelObjects(visibleOn As Boolean) As Boolean
        ' Sets each held model object's visibility by handle from ModelObjectsVisibleState, and
        ' when visibleOn is True also turns its layer on. The result is that of the last
        ' VbVisibleObjectByHandle call made.
        Dim flgError As Boolean = False
        ' POLYLINE VISIBLE
        If Not (m_polylineModel Is Nothing) Then
            flgError = VbVisibleObjectByHandle(m_polylineModel.Handle, _
                                               ModelObjectsVisibleState(visibleOn, False))
            If visibleOn Then
                Call VbLayerOn(Me.m_polylineModel.Layer, True)
            End If
        End If
        ' TEXT VISIBLE
        If Not (m_textModel Is Nothing) Then
            flgError = VbVisibleObjectByHandle(m_textModel.Handle, _
                                               ModelObjectsVisibleState(visibleOn, True))
            If visibleOn Then
                Call VbLayerOn(m_textModel.Layer, True)
            End If
        End If
        Return flgError
    End Function
    '
    ' MODEL OBJECTS VISIBLE STATE FOR VIEWPORT / OVERVIEW
    Public Function ModelObjectsVisibleState(ByVal visibleOn As Boolean, _
                                             ByVal txtObj As Boolean) As Boolean
        ' Despite its variable name, the value is a visibility flag. Forced on gives True;
        ' otherwise an overview hides both objects, and a plan viewport shows the polyline and
        ' shows the text only when Def.Optionen.PlanBezAnzeige is set. Example: visibleOn False,
        ' m_overview False and txtObj True return PlanBezAnzeige.
        Dim flgError As Boolean = False
        If visibleOn = True Then
            flgError = True
        Else
            If m_overview = True Then
                flgError = False
            Else
                If txtObj Then
                    flgError = Def.Optionen.PlanBezAnzeige
                Else
                    flgError = True
                End If
            End If
        End If
        Return flgError
    End Function
    ' SET PVIEWPORTAREA 
    Public Function SetPViewportArea(ByVal methode As AreaMethode, _
                               ByVal rectangle As CKoordinaten) As Boolean
        ' Sets what the viewport shows in model space, then rebuilds the model polyline to match.
        ' It enters model space through this viewport and zooms by the chosen method. It then
        ' reads the model centre with VbGetViewportCenter and passes it to SetModelPolyline before
        ' returning to paper space. The result is SetModelPolyline's flag, which replaces the zoom
        ' result.
        Dim flgError As Boolean = False
        Try
            If (m_pviewport Is Nothing) = False Then
                ' set active space
                AcadDoc().ActiveSpace = Acad.AcActiveSpace.acPaperSpace
                ' the display the ViewPort
                m_pviewport.Display(True)
                AcadDoc().MSpace = True                 ' modelspace
                AcadDoc().ActivePViewport = m_pviewport
                ' mode 
                Select Case methode
                    Case AreaMethode.Area
                        flgError = VbZoomWindow(rectangle)
                    Case AreaMethode.Extents
                        flgError = VbZoomExtents()
                    Case AreaMethode.MapExtents
                        Dim aLayout As New CDrawing
                        flgError = aLayout.ZoomWindowByPolylineModelExtensions()
                    ' Polyline and ModelCenter do not zoom; the current view stays and only the
                    ' model polyline is rebuilt around its centre.
                    Case AreaMethode.Polyline
                    Case AreaMethode.ModelCenter
                End Select
                ' get moodelCenter by paperspace 
                Dim modelCenter As CKoordinate
                modelCenter = VbGetViewportCenter(True)
                ' set modelpolyline
                flgError = SetModelPolyline(modelCenter)
                ' set autocad space
                AcadDoc().MSpace = False
            End If
        Catch ex As Exception
            flgError = True
        End Try
        Return flgError
    End Function
    ' SET POLYLINE-Area in Modell
    Public Function SetPolylineArea() As Boolean
        ' Rebuilds the model polyline around the current view without zooming.
        Dim flgError As Boolean = False
        Try
            flgError = SetPViewportArea(AreaMethode.Polyline)
        Catch ex As Exception
            flgError = True
        End Try
        Return flgError
    End Function
    ' SET MAPEXTENTS-Area in Modell
    Public Function SetMapExtentsArea() As Boolean
        ' Zooms to the extents CDrawing derives from the model polylines, then rebuilds this
        ' viewport's polyline.
        Dim flgError As Boolean = False
        Try
            flgError = SetPViewportArea(AreaMethode.MapExtents)
        Catch ex As Exception
            flgError = True
        End Try
        Return flgError
    End Function
    ' SET EXTENTS-Area in Modell
    Public Function SetExtentsArea() As Boolean
        ' Zooms to the drawing extents, then rebuilds the model polyline.
        Dim flgError As Boolean = False
        Try
            flgError = SetPViewportArea(AreaMethode.Extents)
        Catch ex As Exception
            flgError = True
        End Try
        Return flgError
    End Function
    ' SET AREA in Modell
    Public Function SetArea(ByVal rectangle As CKoordinaten) As Boolean
        ' Zooms to the given model-space rectangle, then rebuilds the model polyline.
        Dim flgError As Boolean = False
        Try
            flgError = SetPViewportArea(AreaMethode.Area, rectangle)
        Catch ex As Exception
            flgError = True
        End Try
        Return flgError
    End Function
    ' UPDATE PVIEWPORT 
    Public Function UpdateByPolyline() As Boolean
        ' Fits the viewport to its polyline while keeping the current CustomScale and angle.
        Return UpdateByPolyline(False)
    End Function
    ' SET ANGLE BY POLYLINEMODEL
    Private Function SetAngleByPolylineModel() As Boolean
        ' Derives the twist from the model polyline's angle by negating it and adding 2π when the
        ' result is negative. Example: a polyline angle of π/6 gives −π/6, stored as 11π/6. Both
        ' polyline and viewport are updated afterwards. Without a polyline or viewport the access
        ' throws and True is returned.
        Dim flgError As Boolean = False
        Try
            Dim mAngle As Double = m_polylineModel.GetAngleKoordinaten().Angle * -1
            ' check angle
            If (mAngle < 0.0) Then
                mAngle += (2 * Math.PI)
            End If
            m_polylineModel.Polyline.Update()
            ' set viewport twist-angle
            m_pviewport.TwistAngle = mAngle
            m_pviewport.Update()
        Catch ex As Exception
            flgError = True
        End Try
        Return flgError
    End Function
    ' UPDATE PVIEWPORT 
    Public Function UpdateByPolyline(autoScale As Boolean) As Boolean
        ' Fits the viewport to the polyline without setting a new angle.
        Return UpdateByPolyline(autoScale, False, 0.0)
    End Function
    ' UPDATE PVIEWPORT 
    Public Function UpdateByPolyline(ByVal autoScale As Boolean, _
                                     ByVal updateAngle As Boolean, _
                                     ByVal newAngle As Double) As Boolean
        ' Makes the viewport follow its model polyline. It optionally rotates the polyline to
        ' newAngle, derives the twist from it, refreshes the label, and then zooms the model view
        ' to the polyline's bounding data. The zoom alters CustomScale, so the earlier value is
        ' restored unless autoScale lets the fitted scale stand. It needs both a viewport and a
        ' polyline entity, otherwise True is returned.
        Dim flgError As Boolean = False
        Try
            If (m_polylineModel Is Nothing) = False And (m_pviewport Is Nothing) = False Then
                If (m_polylineModel.Polyline Is Nothing) = False Then
                    ' set active space
                    AcadDoc().ActiveSpace = Acad.AcActiveSpace.acPaperSpace
                    ' SCALEMODEL
                    ' update angle
                    If updateAngle = True Then
                        m_polylineModel.SetAngle(newAngle)
                    End If
                    flgError = SetAngleByPolylineModel()
                    ' save TextRef
                    Dim aTextRef As String = m_polylineModel.TextRef
                    ' update ModelText
                    SetModelText()
                    ' check TestRef
                    If aTextRef <> m_textModel.Handle Then
                        ' When SetModelText produced a different text handle, the polyline's
                        ' extended data is built again so it carries the new TextRef.
                        Dim xDataModelPlan As New CXData(m_polylineModel)
                    End If
                    ' get autocad customscale
                    Dim cScale As Double = m_pviewport.CustomScale
                    AcadDoc().MSpace = True                 ' modelspace
                    AcadDoc().ActivePViewport = m_pviewport
                    flgError = VbZoomWindow(VbGetBoundingData(m_polylineModel.Handle))
                    AcadDoc().MSpace = False
                    If autoScale = False Then
                        ' set autocad customscale
                        m_pviewport.CustomScale = cScale
                    End If
                    ' set visibility if overview
                    If m_overview Then
                        ' For an overview, ModelObjectsVisibleState with visibleOn False yields
                        ' False for both objects, so polyline and text are hidden.
                        m_polylineModel.Polyline.Visible = ModelObjectsVisibleState(False, False)
                        If m_textModel Is Nothing = False AndAlso Not m_textModel.TextObj Is Nothing Then
                            m_textModel.TextObj.Visible = ModelObjectsVisibleState(False, True)
                        End If
                    End If
                Else
                    flgError = True
                End If
            Else
                flgError = True
            End If
        Catch ex As Exception
            flgError = True
        End Try
        Return flgError
    End Function
    ' UPDATE PVIEWPORT -NAME
    Public Function UpdateByName(ByVal nameValue As String) As Boolean
        ' Stores the new name and relabels an existing text entity without moving it. Success ends
        ' without a Return, so the function yields the default False.
        Try
            m_pviewportName = nameValue
            If Not m_textModel Is Nothing Then
                If Not m_textModel.TextObj Is Nothing Then
                    m_textModel.TextString = nameValue
                End If
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function
    ' UPDATE PVIEWPORT -ANGLE
    Public Function UpdateByAngle(ByVal angleValue As Double) As Boolean
        Try
            ' With a model polyline the angle goes through UpdateByPolyline, so polyline, twist
            ' and label change together; without one the twist is set directly to the mirrored
            ' model angle. Returns True on failure, otherwise the UpdateByPolyline result or the
            ' default False.
            Dim angelModel As Double = VbConvertToRadiansAngle(angleValue)
            If Not m_polylineModel Is Nothing Then
                Return UpdateByPolyline(False, True, angelModel)
            Else
                ' set active space
                AcadDoc().ActiveSpace = Acad.AcActiveSpace.acPaperSpace
                m_pviewport.TwistAngle = GetOppositeAngle(angelModel)
                m_pviewport.Update()
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function
    ' UPDATE PVIEWPORT -SCALE
    Public Function UpdateByScale(ByVal scaleValue As Double) As Boolean
        Try
            ' Sets CustomScale from the scale value, then resizes the model polyline to the new
            ' scale, passing Nothing as the midpoint. Returns the polyline update's result, the
            ' default False when no polyline exists, or True on failure.
            m_pviewport.CustomScale = GetCustomScaleByScale(scaleValue)
            If Not m_polylineModel Is Nothing Then
                If Not m_polylineModel Is Nothing Then
                    Return m_polylineModel.UpdateModelPolyline(m_pviewport.Width, _
                                                m_pviewport.Height, _
                                                GetOppositeAngle(m_pviewport.TwistAngle), _
                                                m_pviewport.CustomScale, _
                                                Nothing)
                End If
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function
    ' SET AREA 
    Public Enum AreaMethode
        ''' <summary>
        ''' Zoom methods for SetPViewportArea: Area uses a rectangle, Extents and MapExtents zoom to
        ''' extents, and Polyline and ModelCenter keep the current view.
        ''' </summary>
        Polyline        ' PLINE
        Area            ' UDEFINIERTE FLÄCHE
        Extents         ' Extents
        MapExtents      ' MapExtents
        ModelCenter
    End Enum
End Class
