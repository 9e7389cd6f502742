' Wraps one AutoCAD layout COM object and exposes its plot settings (plotter, media, plot style,
' rotation, units, custom scale, margins) as properties that write straight through to the layout,
' recording whether the last write failed. The layout can be resolved from a handle, a name, a
' LayoutItem or an existing object. Several of these paths call SelectLayoutAppObjects, which
' reloads the viewports, polylines and legends tied to the layout. The layout-management functions
' return True on failure rather than throwing. A group of jig properties holds state for an
' interactive placement step, and ClearJigData resets most of it.
Imports d = System.Drawing
Imports w = System.Windows
Imports Rx = System.Text.RegularExpressions

Imports Autodesk.AutoCAD
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports acDb = Autodesk.AutoCAD.DatabaseServices
Imports acGe = Autodesk.AutoCAD.Geometry
Imports acGi = Autodesk.AutoCAD.GraphicsInterface

Imports PMplus.Win32.win32BaseAPI
Imports PMplus.Win32.win32BaseConst


Partial Public Class CLayout
#Region "Variable and constant declarations"
    Private m_dbId As Integer
    Private m_objId As Long

    ''' <summary>
    ''' Set by the property setters: False after a successful write to the layout, True when the COM
    ''' call threw. A setter that skips its write because the value is unchanged leaves the flag as
    ''' it was.
    ''' </summary>
    Private m_errValue As Boolean

    Private m_editLayout As Boolean = False
    ''' <summary>
    ''' The wrapped layout; nearly every property reads or writes through it. The Layout getter
    ''' resolves it lazily with GetActiveLayout.
    ''' </summary>
    Private m_layout As Interop.Common.AcadLayout

    Private m_saveValue As Boolean
    ''' <summary>
    ''' True only after AddLayoutByName created this layout with active set. The other activation
    ''' paths reset it to False.
    ''' </summary>
    Private m_new As Boolean = False

    Private m_handle As String
    Private m_name As String
    Private m_configname As String
    Private m_medianame As String

    Private m_stylesheet As String
    Private m_plotrotation As Integer
    Private m_layoutUnits As Integer
    Private m_customScale() As Double

    Private m_marginLeft As CKoordinate
    Private m_marginRight As CKoordinate

    Private m_stempel As CBlock
    Private m_nordpfeil As CBlock

    Private m_legenden As New Dictionary(Of String, CBlock)
    Private m_legendeRef As String = String.Empty

    Private m_polylines As New Dictionary(Of String, CPolyline)

    Private m_viewports As New Dictionary(Of String, CViewport)
    Private m_activeViewport As String = String.Empty

    ''' <summary>
    ''' A fresh CDrawing is created for every CLayout instance, so two instances never share a
    ''' parent.
    ''' </summary>
    Private m_parent As New CDrawing
    Private m_unknownName As String

    Private m_selectionSet As Interop.AcadSelectionSet
    Private m_backupLayout As CLayout
    Private m_hiddenObjects As Dictionary(Of String, Interop.Common.AcadEntity)
    Private m_hiddenPoint As Interop.Common.AcadPoint

    Private m_legendenDt As DataTable = Nothing

    Private m_mapPolygons As SortedList(Of Integer, CPolyline)
    Private m_mapLayouts As Dictionary(Of String, CLayout)
    Private m_mapCenterPoint As CKoordinate
    ''' <summary>
    ''' Two-element array, returned by reference through MapLapValues, so callers can change its
    ''' contents.
    ''' </summary>
    Private m_mapLapValues(1) As Double

    Private m_layoutList As List(Of String) = Nothing
    Private m_viewportList As Dictionary(Of String, String) = Nothing

    Private m_jigAction As CLayout.ObjectAction = Nothing
    Private m_jigObjectHandles As List(Of String) = Nothing
    Private m_jigViewportRef As String = String.Empty
    Private m_jigCorner As CKoordinaten = Nothing
    Private m_jigPrompt As String = String.Empty
    Private m_jigPromptSecond As String = String.Empty
    ''' <summary>
    ''' -1 is the value ClearJigData restores.
    ''' </summary>
    Private m_jigWizadPage As Integer = -1
    Private m_jigIdList As List(Of Integer) = Nothing

    Private m_autoEditDetails As Boolean = False

#End Region

#Region "Constructors"
    Public Sub New()
    End Sub

    ''' <summary>
    ''' layoutKey is read as a handle when handle is True, otherwise as a layout name. Any exception
    ''' leaves the instance without a layout and with its layout objects reinitialised.
    ''' </summary>
    Public Sub New(ByVal layoutKey As String, ByVal handle As Boolean)
        Try
            If basMain.AcadDoc() IsNot Nothing Then
                If handle Then
                    m_layout = basCommon.VbHandleToObject(layoutKey)
                Else  'Bezeichnung
                    ' A lookup by name goes through SetActiveLayoutByName, which already loads the
                    ' app objects. The check below runs the load again whenever a layout was
                    ' found.
                    SetActiveLayoutByName(layoutKey)
                End If

                If m_layout IsNot Nothing Then
                    SelectLayoutAppObjects()
                End If
            End If
        Catch ex As Exception
            m_layout = Nothing
            InitLayoutObjects()
        End Try
    End Sub

    ''' <summary>
    ''' Only binds the layout object; the viewports and other app objects are not loaded here. On
    ''' failure m_layout stays Nothing, so later property reads fall back to GetActiveLayout.
    ''' </summary>
    Public Sub New(ByVal handle As String)
        Try
            If basMain.AcadDoc() IsNot Nothing Then
                m_layout = basCommon.VbHandleToObject(handle)
            End If
        Catch ex As Exception
            m_layout = Nothing
        End Try
    End Sub

    Public Sub New(ByVal ltItem As Common.LayoutItem)
        Try
            If basMain.AcadDoc() IsNot Nothing Then
                m_layout = basCommon.VbHandleToObject(ltItem.Handle)
            End If
        Catch ex As Exception
            m_layout = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try block, so an exception from SelectLayoutAppObjects reaches the caller.
    ''' </summary>
    Public Sub New(ByVal layout As Interop.Common.AcadLayout)
        m_layout = layout
        SelectLayoutAppObjects()
    End Sub
#End Region

#Region "Layout Properties"

    Public Property Layout() As Interop.Common.AcadLayout
        Get
            ' Lazy resolution: with no bound layout, GetActiveLayout picks the document's current
            ' paper-space layout or a fallback.
            If m_layout Is Nothing Then GetActiveLayout()
            Return m_layout
        End Get
        Set(ByVal Value As Interop.Common.AcadLayout)
            m_layout = Value
            ' Assigning a layout reloads its dependent objects, keeping the viewport and legend
            ' collections in step with m_layout.
            SelectLayoutAppObjects()
        End Set
    End Property

    Public Property NewLayout() As Boolean
        Get
            Return m_new
        End Get
        Set(ByVal Value As Boolean)
            m_new = Value
        End Set
    End Property

    Public ReadOnly Property SaveValues() As Boolean
        Get
            Return m_saveValue
        End Get
    End Property

    Public ReadOnly Property IsActiveLayout() As Boolean
        Get
            ' Reports only whether a layout object is bound. It does not compare against the
            ' document's active layout.
            If m_layout Is Nothing Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property


    Public Property DbId() As Integer
        Get
            Return m_dbId
        End Get
        Set(ByVal Value As Integer)
            m_dbId = Value
        End Set
    End Property

    Public Property ObjId() As Long
        Get
            Return m_objId
        End Get
        Set(ByVal Value As Long)
            m_objId = Value
        End Set
    End Property

    Public ReadOnly Property Handle() As String
        Get
            Return m_layout.Handle
        End Get
    End Property

    Public Property Bezeichnung() As String
        Get
            Return m_layout.Name
        End Get
        Set(ByVal Value As String)
            ' Renames only when the value differs. The outcome is recorded in m_errValue rather
            ' than thrown.
            If Value <> m_layout.Name Then
                Try
                    m_layout.Name = Value
                    m_errValue = False
                Catch ex As Exception
                    m_errValue = True
                End Try
            End If
        End Set
    End Property

    Public WriteOnly Property UnknownName() As String
        Set(ByVal Value As String)
            m_unknownName = Value
        End Set
    End Property

    Public Property SelectionSet() As Interop.AcadSelectionSet
        Get
            ' The selection set is built on first access and then cached until it is replaced
            ' through the setter.
            If m_selectionSet Is Nothing Then
                SelectLayoutObjects()
            End If
            Return m_selectionSet
        End Get
        Set(ByVal value As Interop.AcadSelectionSet)
            m_selectionSet = value
        End Set
    End Property

    Public Property MapPolygons() As SortedList(Of Integer, CPolyline)
        Get
            Return m_mapPolygons
        End Get
        Set(ByVal value As SortedList(Of Integer, CPolyline))
            m_mapPolygons = value
        End Set
    End Property

    Public ReadOnly Property MapLapValues() As Double()
        Get
            Return m_mapLapValues
        End Get
    End Property

#End Region

#Region "Layout Jig Properties"

    Public Property JigAction() As ObjectAction
        Get
            Return m_jigAction
        End Get
        Set(ByVal value As ObjectAction)
            m_jigAction = value
        End Set
    End Property

    Public Property JigObjectHandles() As List(Of String)
        Get
            Return m_jigObjectHandles
        End Get
        Set(ByVal value As List(Of String))
            m_jigObjectHandles = value
        End Set
    End Property

    Public Property JigViewportRef() As String
        Get
            Return m_jigViewportRef
        End Get
        Set(ByVal value As String)
            m_jigViewportRef = value
        End Set
    End Property

    Public Property JigObjectHandle() As String
        Get
            ' Returns the first stored handle, or an empty string when the list is missing or
            ' empty.
            Dim strReturn As String = String.Empty
            If m_jigObjectHandles IsNot Nothing Then
                If m_jigObjectHandles.Count > 0 Then
                    strReturn = m_jigObjectHandles.Item(0)
                End If
            End If
            Return strReturn
        End Get
        Set(ByVal value As String)
            ' The setter appends rather than replaces. Empty strings are ignored, and the list is
            ' created on first use, so repeated assignments build up a list.
            If value <> String.Empty Then
                If m_jigObjectHandles Is Nothing Then
                    m_jigObjectHandles = New List(Of String)
                End If
                m_jigObjectHandles.Add(value)
            End If
        End Set
    End Property

    Public ReadOnly Property JigObjects() As Interop.AcadSelectionSet
        Get
            ' A new CSelection with this fixed name is built on every read and filled from the
            ' stored handles. An empty or missing list gives an empty selection set.
            Dim selSet As New CSelection("_JIG_OBJECTS_FROM_HANDLES_")
            If m_jigObjectHandles IsNot Nothing Then
                For Each objHandle As String In m_jigObjectHandles
                    selSet.AddObjectToSelectionSetByHandle(objHandle)
                Next
            End If
            Return selSet.SelectionSet
        End Get
    End Property

    Public Property JigCorner() As CKoordinaten
        Get
            Return m_jigCorner
        End Get
        Set(ByVal value As CKoordinaten)
            m_jigCorner = value
        End Set
    End Property

    Public ReadOnly Property JigMidpoint() As Double()
        Get
            ' Starts as (0,0,0). The array is only overwritten when the first jig handle yields
            ' bounding data, so callers get the origin when there is nothing to measure.
            Dim midPoint(2) As Double
            If m_jigObjectHandles IsNot Nothing Then
                If m_jigObjectHandles.Count > 0 Then
                    Dim koos As CKoordinaten = basCommon.VbGetBoundingData(m_jigObjectHandles.Item(0))
                    If koos IsNot Nothing Then
                        midPoint(0) = koos.MidPointX
                        midPoint(1) = koos.MidPointY
                        midPoint(2) = koos.MidPointZ
                    End If
                End If
            End If
            Return midPoint
        End Get
    End Property

    Public Property JigPrompt() As String
        Get
            Return m_jigPrompt
        End Get
        Set(value As String)
            m_jigPrompt = value
        End Set
    End Property

    Public Property JigPromptSecond() As String
        Get
            Return m_jigPromptSecond
        End Get
        Set(value As String)
            m_jigPromptSecond = value
        End Set
    End Property

    Public Property JigWizadPage() As Integer
        Get
            Return m_jigWizadPage
        End Get
        Set(ByVal value As Integer)
            m_jigWizadPage = value
        End Set
    End Property

    Public Property JigIdList() As List(Of Integer)
        Get
            Return m_jigIdList
        End Get
        Set(ByVal value As List(Of Integer))
            m_jigIdList = value
        End Set
    End Property

    ''' <summary>
    ''' Resets the action, corner, viewport reference, handles and wizard page. The prompts, the id
    ''' list and AutoEditDetails keep their values.
    ''' </summary>
    Public Function ClearJigData() As Boolean
        m_jigAction = ObjectAction.none
        m_jigCorner = Nothing
        m_jigViewportRef = String.Empty
        m_jigObjectHandles = Nothing
        m_jigWizadPage = -1
    End Function

    Public Property AutoEditDetails() As Boolean
        Get
            Return m_autoEditDetails
        End Get
        Set(ByVal value As Boolean)
            m_autoEditDetails = value
        End Set
    End Property

    Public Property BackupLayout() As CLayout
        Get
            Return m_backupLayout
        End Get
        Set(ByVal value As CLayout)
            m_backupLayout = value
        End Set
    End Property

    Public Property EditLayout() As Boolean
        Get
            Return m_editLayout
        End Get
        Set(ByVal value As Boolean)
            m_editLayout = value
        End Set
    End Property

    Public ReadOnly Property Parent() As CDrawing
        Get
            Return m_parent
        End Get
    End Property

    Public Property Plotter() As String
        Get
            ' Returns an empty string when no layout is bound, whereas the setter dereferences
            ' m_layout directly.
            Dim p As String = String.Empty
            If m_layout IsNot Nothing Then
                p = m_layout.ConfigName
            End If
            Return p
        End Get
        Set(ByVal Value As String)
            If Value <> m_layout.ConfigName Then
                Try
                    m_layout.ConfigName = Value
                    m_errValue = False
                Catch ex As Exception
                    m_errValue = True
                End Try
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns an empty string when the layout's plot configuration is among the values of
    ''' basCommon.VbPlotterList. Otherwise it returns defaultMsg with "#1" replaced by the
    ''' configuration name. For example, "Plotter #1 missing" becomes "Plotter X missing" for
    ''' configuration X. Exceptions also produce an empty string.
    ''' </summary>
    Public Function ValidatePlotter(ByVal defaultMsg As String) As String
        Dim strMsg As String = String.Empty

        Try
            If Not basCommon.VbPlotterList.ContainsValue(m_layout.ConfigName) Then
                If defaultMsg.Contains("#1") Then
                    defaultMsg = defaultMsg.Replace("#1", m_layout.ConfigName)
                End If
                strMsg = defaultMsg
            End If
        Catch ex As Exception
        End Try
        Return strMsg
    End Function

    Public Property Format() As String
        Get
            Return GetFormatByLayout()
        End Get
        Set(ByVal Value As String)
            ' The format is first translated to a canonical media name. When no media name is
            ' found, nothing is written and m_errValue keeps its previous value.
            Dim name As String = String.Empty
            name = GetMedianameByFormat(Value)
            If name <> String.Empty Then
                Try
                    m_layout.CanonicalMediaName = name
                    m_errValue = False
                Catch ex As Exception
                    m_errValue = True
                End Try
            End If
        End Set
    End Property

    Public Property Medianame() As String
        Get
            Return m_layout.CanonicalMediaName
        End Get
        Set(ByVal Value As String)
            If Value <> m_layout.CanonicalMediaName Then
                Try
                    m_layout.CanonicalMediaName = Value
                    m_errValue = False
                Catch ex As Exception
                    m_errValue = True
                End Try
            End If
        End Set
    End Property

    Public Property Plotstil() As String
        Get
            Return m_layout.StyleSheet
        End Get
        Set(ByVal Value As String)
            If Value <> m_layout.StyleSheet Then
                Try
                    m_layout.StyleSheet = Value
                    m_errValue = False
                Catch ex As Exception
                    m_errValue = True
                End Try
            End If
        End Set
    End Property

    Public Property PlotrotationValue() As Integer
        Get
            Return m_layout.PlotRotation
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_layout.PlotRotation Then
                Try
                    m_layout.PlotRotation = Value
                    m_errValue = False
                Catch ex As Exception
                    m_errValue = True
                End Try
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike PlotrotationValue, this pair folds AutoCAD's four rotation codes into 0/1 and adjusts
    ''' for paper shape.
    ''' </summary>
    Public Property Plotrotation() As Integer
        Get
            Return GetPlotRotationByPaperSize()
        End Get
        Set(ByVal value As Integer)
            SetPlotRotationByPaperSize(value)
        End Set
    End Property

    ''' <summary>
    ''' The reversed codes are first folded onto their base codes (2 becomes 0, 3 becomes 1). If the
    ''' paper is wider than tall, the result is flipped between 0 and 1. Example: rotation 3 on 420
    ''' x 297 paper folds to 1, then flips to 0; rotation 2 on 297 x 420 paper folds to 0 and stays
    ''' 0.
    ''' </summary>
    Private Function GetPlotRotationByPaperSize() As Integer
        ' Read before the Try, so a failure here is not turned into the fallback value of 1.
        Dim paperRotation As Integer = m_layout.PlotRotation

        Try
            'Paper orientation
            'A.	Portrait: ausrichtung 0 und 2 sind nur Portrait-Länge und Breite
            'B.	Landscape: ausrichtung  1 und 3 sind nur Landscape: Länge und Breite vertauscht

            'Plot Rotation
            'a.	Portrait: Ausrichtung 0 = Normale (0Grad) und Ausrichtung 2 = Reversed Portrait (180 Grad:  umgedreht)
            'b.	Landscape: Ausrichtung 1 = Rechts ( 90 Grad) und Ausrichtung 3 = Reversed Landscape (270 Grad) The Probleme:

            'Wenn ich alte Zeichnungen mit PMplus3 aufmache und wenn sie mit Ausrichtung =0 sind, muss ich es zu 1 umwandeln und  daher umgedreht.
            '(z B wenn wir A3 Portrait papier mit Ausrichtung=0 bekommen, beim 'Drehung' im PMplus3 benötigen wir A3 Landscape, die 90
            '(aber Ausrichtung =0). Ich ändere paperRotation zu 1.


            If paperRotation > 1 Then
                If paperRotation = 2 Then
                    paperRotation = 0
                Else
                    paperRotation = 1
                End If
            End If

            'Abfrage ob Portait oder Landscape. Portrait: Breite kleiner als Länge
            Dim w As Double
            Dim h As Double
            m_layout.GetPaperSize(w, h)
            ' Landscape paper: the stored rotation is relative to the paper's long side, so the
            ' 0/1 meaning is swapped.
            If w > h Then
                If paperRotation = 0 Then
                    paperRotation = 1
                Else
                    paperRotation = 0
                End If
            End If
        Catch ex As Exception
            ' On any failure a message box is shown and 1 is returned.
            MsgBox(ex.Message)
            paperRotation = 1
        End Try

        Return paperRotation
    End Function

    ''' <summary>
    ''' Applies the same fold and landscape flip as GetPlotRotationByPaperSize, so a value read
    ''' through Plotrotation and written back gives the same plot rotation code. Returns True if
    ''' reading the paper size or writing the rotation failed.
    ''' </summary>
    Private Function SetPlotRotationByPaperSize(ByVal rotationValue As Integer) As Boolean
        Dim errValue As Boolean = False

        Try
            'Paper orientation
            'A.	Portrait: ausrichtung 0 und 2 sind nur Portrait-Länge und Breite
            'B.	Landscape: ausrichtung  1 und 3 sind nur Landscape: Länge und Breite vertauscht

            'Plot Rotation
            'a.	Portrait: Ausrichtung 0 = Normale (0Grad) und Ausrichtung 2 = Reversed Portrait (180 Grad:  umgedreht)
            'b.	Landscape: Ausrichtung 1 = Rechts ( 90 Grad) und Ausrichtung 3 = Reversed Landscape (270 Grad) The Probleme:

            'Wenn ich alte Zeichnungen mit PMplus3 aufmache und wenn sie mit Ausrichtung =0 sind, muss ich es zu 1 umwandeln und  daher umgedreht.
            '(z B wenn wir A3 Portrait papier mit Ausrichtung=0 bekommen, beim 'Drehung' im PMplus3 benötigen wir A3 Landscape, die 90
            '(aber Ausrichtung =0). Ich ändere paperRotation zu 1.

            If rotationValue > 1 Then
                If rotationValue = 2 Then
                    rotationValue = 0
                Else
                    rotationValue = 1
                End If
            End If

            'Abfrage ob Portrait oder Landscape. Portrait: Breite kleiner als Länge
            Dim w As Double
            Dim h As Double
            ' The paper size must already reflect the final media name, because the flip depends
            ' on width versus height.
            m_layout.GetPaperSize(w, h)
            If w > h Then
                If rotationValue = 0 Then
                    rotationValue = 1
                Else
                    rotationValue = 0
                End If
            End If

            m_layout.PlotRotation = rotationValue
        Catch ex As Exception
            errValue = True
        End Try

        Return errValue
    End Function

    Public ReadOnly Property Papiergroesse() As CKoordinate
        Get
            Return GetPaperSizeKoordinate()
        End Get
    End Property

    Public ReadOnly Property PapiergroessenText() As String
        Get
            Return GetPaperSizeKoordinatenText()
        End Get
    End Property

    Public ReadOnly Property Druckbereich() As CKoordinate
        Get
            Return GetPlotAreaKoordinate()
        End Get
    End Property

    Public ReadOnly Property PaperUnits() As String
        Get
            Dim ret As String = String.Empty
            If m_layout IsNot Nothing Then
                ' The paper-units enum is returned as its integer text. An empty string means no
                ' layout is bound.
                ret = CInt(m_layout.PaperUnits).ToString
            End If
            Return ret
        End Get
    End Property

    Public Property LayoutUnits() As Integer
        Get
            Return m_layout.PaperUnits
        End Get
        Set(value As Integer)
            m_layout.PaperUnits = value
        End Set
    End Property

    ''' <summary>
    ''' Returns {numerator, denominator} and defaults to {1, 1} when the layout call fails.
    ''' </summary>
    Public Function GetCustomScale() As Double()
        Dim scaleVal(1) As Double

        scaleVal(0) = 1
        scaleVal(1) = 1

        Try
            m_layout.GetCustomScale(scaleVal(0), scaleVal(1))
        Catch ex As Exception
        End Try

        Return scaleVal
    End Function

    ''' <summary>
    ''' Returns True if AutoCAD rejected the scale, False on success.
    ''' </summary>
    Public Function SetCustomScale(ByVal numeratorValue As Double, ByVal denominatorValue As Double) As Boolean
        Try
            m_layout.SetCustomScale(numeratorValue, denominatorValue)
        Catch ex As Exception
            Return True
        End Try
        Return False
    End Function

    Public Function GetCustomScaleFactor() As Double
        Dim ret As Double = 1

        Try
            Dim num As Double = 1
            Dim den As Double = 1
            m_layout.GetCustomScale(num, den)
            ' For example, 1 and 100 give 0.01. A zero denominator gives Infinity in Double
            ' division rather than an exception. If the layout call fails, a message box is shown
            ' and 1 is returned.
            ret = num / den
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return ret
    End Function

    Public Property MarginLeft() As CKoordinate
        Get
            Return m_marginLeft
        End Get
        Set(ByVal Value As CKoordinate)
            m_marginLeft = Value
        End Set
    End Property

    Public Property MarginRight() As CKoordinate
        Get
            Return m_marginRight
        End Get
        Set(ByVal Value As CKoordinate)
            m_marginRight = Value
        End Set
    End Property

    ''' <summary>
    ''' Fills MarginLeft and MarginRight with the x/y pairs AutoCAD returns as untyped arrays,
    ''' replacing any previous margin objects. Returns True when no layout is bound or the call
    ''' fails.
    ''' </summary>
    Public Function GetPaperMargins() As Boolean
        Dim errValue As Boolean

        Try
            If m_layout IsNot Nothing Then
                Dim left As Object = Nothing
                Dim right As Object = Nothing
                m_layout.GetPaperMargins(left, right)

                m_marginLeft = New CKoordinate()
                m_marginLeft.X = left(0)
                m_marginLeft.Y = left(1)

                m_marginRight = New CKoordinate()
                m_marginRight.X = right(0)
                m_marginRight.Y = right(1)
            Else
                errValue = True
            End If
        Catch ex As Exception
            errValue = True
        End Try

        Return errValue
    End Function

#End Region

#Region "Select Autocad GeoDaten and Locklayer"

    ''' <summary>
    ''' Remembers the current layout's name, then switches to the document's active layout if it is
    ''' a paper-space layout. When model space is active, it keeps the bound layout unless none is
    ''' bound or it belongs to another document; in that case it takes the first entry of the
    ''' Layouts collection. App objects are reloaded only when the name changed.
    ''' </summary>
    Public Function GetActiveLayout() As Boolean
        Dim errValue As Boolean
        Dim name As String = String.Empty

        Try
            Dim deleted As Boolean = False

            If m_layout IsNot Nothing Then
                ' A layout deleted in the drawing cannot be read, so its name is left empty. That
                ' forces the reload below for whatever layout is chosen.
                deleted = basCommon.VbIsLayoutDeleted()
            End If

            If Not deleted AndAlso m_layout IsNot Nothing Then
                name = m_layout.Name
            End If

            If basMain.AcadDoc IsNot Nothing Then
                If basMain.AcadDoc().ActiveLayout.ModelType = False Then
                    m_layout = basMain.AcadDoc().ActiveLayout
                    m_new = False
                Else
                    If m_layout Is Nothing Then
                        m_layout = basMain.AcadDoc.Layouts.Item(0)
                        m_new = False
                    Else
                        If m_layout.Document IsNot basMain.AcadDoc() Then
                            m_layout = basMain.AcadDoc.Layouts.Item(0)
                            m_new = False
                        End If
                    End If
                End If
            End If

            If m_layout IsNot Nothing Then
                ' If the resolved layout has the same name as before, the already loaded viewports
                ' and legends are kept.
                If name <> m_layout.Name Then
                    SelectLayoutAppObjects()
                End If
            End If

        Catch ex As Exception
            errValue = True
        End Try

        Return errValue
    End Function

    ''' <summary>
    ''' Returns True if no layout with that name exists or loading its objects fails. In that case
    ''' m_layout may already have been replaced.
    ''' </summary>
    Public Function SetActiveLayoutByName(ByVal bezeichnung As String) As Boolean
        Dim errValue As Boolean

        Try
            If basMain.AcadDoc() IsNot Nothing Then
                m_layout = basMain.AcadDoc.Layouts.Item(bezeichnung)
                m_new = False
                SelectLayoutAppObjects()
            End If
        Catch ex As Exception
            errValue = True
        End Try

        Return errValue
    End Function

    Public Function SetActiveLayoutByHandle(ByVal handle As String) As Boolean
        Dim errValue As Boolean

        Try
            If basMain.AcadDoc() IsNot Nothing Then
                ' The raw handle is kept in m_handle even if resolving it fails below.
                m_handle = handle
                m_layout = basCommon.VbHandleToObject(handle)
                m_new = False
                SelectLayoutAppObjects()
            End If
        Catch ex As Exception
            errValue = True
        End Try

        Return errValue
    End Function

    Public Function SetActiveLayout() As Boolean
        Dim errValue As Boolean

        Try
            ' Names are compared case-insensitively, so the document's active layout is only
            ' reassigned when it is a different layout.
            If basMain.AcadDoc().ActiveLayout.Name.ToUpper <> m_layout.Name.ToUpper Then
                basMain.AcadDoc().ActiveLayout = m_layout
            End If
        Catch ex As Exception
            errValue = True
        End Try

        Return errValue
    End Function

#End Region

#Region "Delete Autocad GeoDaten and Locklayer"

    ''' <summary>
    ''' The lookup is case-insensitive. Returns False when no document is open or the list cannot be
    ''' read.
    ''' </summary>
    Public Function LayoutExists(ByVal bezeichnung As String) As Boolean
        Dim retValue As Boolean

        Try
            If basMain.AcadDoc IsNot Nothing Then
                Dim layoutlist As New List(Of String)
                layoutlist = basCommon.VbLayoutListe()
                retValue = layoutlist.Contains(bezeichnung, StringComparer.OrdinalIgnoreCase)
            End If
        Catch ex As Exception
            retValue = False
        End Try

        Return retValue
    End Function

    ''' <summary>
    ''' With validate set, an existing name (ignoring case) returns True and adds nothing. Without
    ''' it, a duplicate name is left for AutoCAD to reject, which lands in the Catch. Only when
    ''' active is True does the new layout become m_layout, with m_new set.
    ''' </summary>
    Public Function AddLayoutByName(ByVal bezeichnung As String, ByVal validate As Boolean, ByVal active As Boolean) As Boolean
        Dim errValue As Boolean

        Try
            If basMain.AcadDoc IsNot Nothing Then
                'Disable creating viewport for new layout
                basMain.AcadApp.Preferences.Display.LayoutCreateViewport = False

                ' Comparing the count before and after tells whether a layout was really added
                ' before defaults are applied to m_layout.
                Dim layoutCount As Integer = basMain.AcadDoc.Layouts.Count

                If validate Then
                    Dim layoutlist As New List(Of String)
                    layoutlist = basCommon.VbLayoutListe()
                    If Not layoutlist.Contains(bezeichnung, StringComparer.OrdinalIgnoreCase) Then
                        If active Then
                            m_layout = basMain.AcadDoc.Layouts.Add(bezeichnung)
                            m_new = True
                        Else
                            basMain.AcadDoc.Layouts.Add(bezeichnung)
                        End If
                    Else
                        errValue = True
                    End If
                Else
                    If active Then
                        m_layout = basMain.AcadDoc.Layouts.Add(bezeichnung)
                        m_new = True
                    Else
                        basMain.AcadDoc.Layouts.Add(bezeichnung)
                    End If
                End If

                ' Defaults are applied only to a newly added active layout. The plotter and format
                ' go first because the rotation setter reads the resulting paper size. The layout
                ' objects are reset first because the new layout has none yet.
                If basMain.AcadDoc.Layouts.Count > layoutCount And active Then
                    InitLayoutObjects()
                    'Set layout defaults
                    If basMain.Def.Optionen.IsPlotterNull = False Then Me.Plotter = basMain.Def.Optionen.Plotter
                    If basMain.Def.Optionen.IsPapierformatNull = False Then Me.Format = basMain.Def.Optionen.Papierformat
                    If basMain.Def.Optionen.IsAusrichtungNull = False Then Me.Plotrotation = basMain.Def.Optionen.Ausrichtung
                    If basMain.Def.Optionen.IsPlotstilNull = False Then Me.Plotstil = basMain.Def.Optionen.Plotstil
                End If
            End If
        Catch ex As Exception
            errValue = True
        End Try

        Return errValue
    End Function

    Private Function DeleteDefaultViewport(ByVal newLayout As Interop.Common.AcadLayout) As Boolean
        Dim errValue As Boolean

        Return errValue
    End Function

    Public Function DeleteLayout() As Boolean
        Return DeleteLayout(Nothing)
    End Function

    ''' <summary>
    ''' Removes the model-space texts and polylines of each viewport, then deletes the layout
    ''' itself. If the deleted layout was the document's active one, another is chosen: activeLayout
    ''' when supplied, otherwise through GetActiveLayout. Returns True when no layout is bound or a
    ''' step fails.
    ''' </summary>
    Public Function DeleteLayout(ByVal activeLayout As Interop.Common.AcadLayout) As Boolean
        Dim errValue As Boolean

        Try
            If m_layout IsNot Nothing Then
                ' The name is captured first because m_layout is cleared after deletion but is
                ' still needed to check whether the active layout was the one removed.
                Dim name As String = m_layout.Name

                DeleteLayoutModelObjects()

                ' The cached viewports and related objects are reset before the COM object goes
                ' away, so none of them refer to a deleted layout.
                InitLayoutObjects()
                m_layout.Delete()
                m_layout = Nothing
                m_new = False

                If basMain.AcadDoc().ActiveLayout.Name = name Then
                    If activeLayout Is Nothing Then
                        errValue = GetActiveLayout()
                    Else
                        basMain.AcadDoc().ActiveLayout = activeLayout
                    End If
                End If
            Else
                errValue = True
            End If
        Catch ex As Exception
            errValue = True
        End Try

        Return errValue
    End Function

    ''' <summary>
    ''' Walks the cached viewports and deletes each one's text and polyline model objects when
    ''' present. errValue holds the result of the most recent delete call, and any exception sets it
    ''' to True.
    ''' </summary>
    Public Function DeleteLayoutModelObjects() As Boolean
        Dim errValue As Boolean

        Try
            Dim vp As CViewport
            For Each vp In m_viewports.Values
                If vp.TextModel IsNot Nothing Then
                    errValue = vp.TextModel.DeleteText()
                End If
                If vp.PolylineModel IsNot Nothing Then
                    errValue = vp.PolylineModel.DeletePolyline()
                End If
            Next
        Catch ex As Exception
            errValue = True
        End Try

        Return errValue
    End Function

#End Region
End Class
