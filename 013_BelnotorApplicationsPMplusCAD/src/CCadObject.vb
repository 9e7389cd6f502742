' Wraps one AutoCAD COM entity and keeps a cached copy of its common display settings, read with
' GetProperties and written back with SetProperties. GetEntityPropertyValues refreshes that cache,
' fills a dictionary keyed by EntityPropertyType with identity entries, the common settings and
' settings specific to the entity's class name, and then turns the dictionary into a text key
' through GetEntityPropertyKey. The entity reference, the cached fields and the dictionary are
' state shared by these calls, so a key reflects whatever the last GetEntityPropertyValues call
' collected. GetProperties, SetProperties and SetEntityPropertyValues catch their own errors and
' report failure by returning True.
Imports System.Math
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Common.EntityProperties
Public Class CCadObject
    ''' <summary>
    ''' Nothing when a constructor's lookup or assignment threw; methods that use the entity then
    ''' return their failure flag or end in their Catch.
    ''' </summary>
    Private m_entObj As Autodesk.AutoCAD.Interop.Common.AcadEntity = Nothing

    ''' <summary>
    ''' Set only through EntityCadObjectType; GetProperties does not fill it.
    ''' </summary>
    Private m_entCadObjectType As CadObjectType = CadObjectType.None
    Private m_entObjType As String = String.Empty
    ''' <summary>
    ''' Stays empty until GetProperties succeeds, so an object built without reading has no handle
    ''' or type.
    ''' </summary>
    Private m_entObjHandle As String = String.Empty

    Private m_visible As Boolean = True
    Private m_layer As String = "0"
    ''' <summary>
    ''' Holds "ByLayer", "ByBlock" or red;green;blue such as "255;128;0"; empty makes SetProperties
    ''' leave the entity's color alone.
    ''' </summary>
    Private m_color As String = String.Empty
    Private m_transparency As String = String.Empty
    Private m_linetypeScale As Double = 1
    Private m_linetype As String = String.Empty
    ''' <summary>
    ''' GetEntityPropertyValues shows -1 as ByLayer, -2 as ByBlock and -3 as ByLwDefault; any other
    ''' value is shown as its number.
    ''' </summary>
    Private m_linesWeight As Int32 = -1
    ''' <summary>
    ''' When not empty, GetEntityPropertyKey returns it in place of the key it would build.
    ''' </summary>
    Private m_givenKey As String = String.Empty
    Private m_additiveKey As String = String.Empty

    Private m_entProperty As EntityPropertyType = 0
    ''' <summary>
    ''' Replaced by a new dictionary on each GetEntityPropertyValues call and read by
    ''' GetEntityPropertyKey.
    ''' </summary>
    Private m_propertyValues As Dictionary(Of EntityPropertyType, Object) = Nothing

    Public Sub New()

    End Sub

    ''' <summary>
    ''' GetProperties catches its own errors, so the Catch here resets the reference only when the
    ''' handle lookup itself throws.
    ''' </summary>
    Public Sub New(ByVal handle As String)
        Try
            m_entObj = VbHandleToObject(handle)
            GetProperties()
        Catch
            m_entObj = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' With readProperties False the cached fields keep their defaults and EntObjType and
    ''' EntObjHandle stay empty until GetProperties is called.
    ''' </summary>
    Public Sub New(ByVal handle As String, ByVal readProperties As Boolean)
        Try
            m_entObj = VbHandleToObject(handle)
            If readProperties = True Then GetProperties()
        Catch
            m_entObj = Nothing
        End Try
    End Sub

    Public Sub New(ByVal entObj As Autodesk.AutoCAD.Interop.Common.AcadEntity)
        Try
            m_entObj = entObj
            GetProperties()
        Catch
            m_entObj = Nothing
        End Try
    End Sub

    Public Sub New(ByVal entObj As Autodesk.AutoCAD.Interop.Common.AcadEntity, ByVal readProperties As Boolean)
        Try
            m_entObj = entObj
            If readProperties = True Then GetProperties()
        Catch
            m_entObj = Nothing
        End Try
    End Sub

    Public Property EntityCadObjectType() As CadObjectType
        Get
            Return m_entCadObjectType
        End Get
        Set(ByVal Value As CadObjectType)
            m_entCadObjectType = Value
        End Set
    End Property

    Public Property GivenKey() As String
        Get
            Return m_givenKey
        End Get
        Set(ByVal Value As String)
            m_givenKey = Value
        End Set
    End Property

    Public Property AdditiveKey() As String
        Get
            Return m_additiveKey
        End Get
        Set(ByVal Value As String)
            m_additiveKey = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting a new entity does not refresh the cached settings; call GetProperties afterwards or
    ''' SetProperties will write the previous entity's values onto the new one.
    ''' </summary>
    Public Property EntObj() As Autodesk.AutoCAD.Interop.Common.AcadEntity
        Get
            Return m_entObj
        End Get
        Set(ByVal Value As Autodesk.AutoCAD.Interop.Common.AcadEntity)
            m_entObj = Value
        End Set
    End Property

    Public ReadOnly Property EntObjType() As String
        Get
            Return m_entObjType
        End Get
    End Property

    Public ReadOnly Property EntObjHandle() As String
        Get
            Return m_entObjHandle
        End Get
    End Property

    Public Property Visible() As Boolean
        Get
            Return m_visible
        End Get
        Set(ByVal Value As Boolean)
            m_visible = Value
        End Set
    End Property

    Public Property Layer() As String
        Get
            Return m_layer
        End Get
        Set(ByVal Value As String)
            m_layer = Value
        End Set
    End Property

    Public Property Color() As String
        Get
            Return m_color
        End Get
        Set(ByVal Value As String)
            m_color = Value
        End Set
    End Property

    Public Property Transparency() As String
        Get
            Return m_transparency
        End Get
        Set(ByVal Value As String)
            m_transparency = Value
        End Set
    End Property

    Public Property LinetypeScale() As Double
        Get
            Return m_linetypeScale
        End Get
        Set(ByVal Value As Double)
            m_linetypeScale = Value
        End Set
    End Property

    Public Property Linetype() As String
        Get
            Return m_linetype
        End Get
        Set(ByVal Value As String)
            m_linetype = Value
        End Set
    End Property

    Public Property LinesWeight() As Int32
        Get
            Return m_linesWeight
        End Get
        Set(ByVal Value As Int32)
            m_linesWeight = Value
        End Set
    End Property

    Public Property PropertyValues() As Dictionary(Of EntityPropertyType, Object)
        Get
            Return m_propertyValues
        End Get
        Set(ByVal Value As Dictionary(Of EntityPropertyType, Object))
            m_propertyValues = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds or overwrites one entry, creating the dictionary on first use. Returns True only when
    ''' an existing entry was overwritten; GetEntityPropertyValues uses it where Add would throw on
    ''' a key already present.
    ''' </summary>
    Public Function AddPropertyValue(ByVal prpType As EntityPropertyType, ByVal prpValue As Object) As Boolean

        AddPropertyValue = False
        If IsNothing(m_propertyValues) = True Then m_propertyValues = New Dictionary(Of EntityPropertyType, Object)
        If m_propertyValues.ContainsKey(prpType) = False Then
            m_propertyValues.Add(prpType, prpValue)
        Else
            m_propertyValues.Item(prpType) = prpValue
            AddPropertyValue = True
        End If
    End Function

    ''' <summary>
    ''' Returns False on success and True when there is no entity or a COM read throws; in the
    ''' throwing case fields read before the failure keep their new values and the rest keep their
    ''' old ones.
    ''' </summary>
    Public Function GetProperties() As Boolean
        GetProperties = False
        Try
            If IsNothing(m_entObj) = False Then
                m_entObjType = m_entObj.EntityName
                m_entObjHandle = m_entObj.Handle

                m_visible = m_entObj.Visible
                m_layer = m_entObj.Layer

                ' The color index is tested first: the ByLayer constant and index 0 become words,
                ' and any other value is stored from TrueColor as three numbers joined by ";".
                If m_entObj.Color = ACAD_COLOR.acByLayer Then
                    m_color = "ByLayer"
                ElseIf m_entObj.Color = 0 Then
                    m_color = "ByBlock"
                Else
                    m_color = m_entObj.TrueColor.Red.ToString + ";" + m_entObj.TrueColor.Green.ToString + ";" + m_entObj.TrueColor.Blue.ToString
                End If
                m_transparency = m_entObj.EntityTransparency
                m_linetype = m_entObj.Linetype
                m_linetypeScale = m_entObj.LinetypeScale
                m_linesWeight = m_entObj.Lineweight
            Else
                GetProperties = True
                Exit Function
            End If
        Catch
            GetProperties = True
            Exit Function
        End Try
    End Function

    Public Function SetProperties() As Boolean

        ' Passing Nothing makes the overload below write every common setting.
        Return SetProperties(Nothing)
    End Function

    ''' <summary>
    ''' Writes the cached settings selected by entPrp onto the entity. Returns False on success and
    ''' True when there is no entity or any write throws; writes happen one at a time, so settings
    ''' written before a failing one stay applied.
    ''' </summary>
    Public Function SetProperties(ByVal entPrp As Common.EntityProperties) As Boolean

        SetProperties = False
        Try
            If IsNothing(m_entObj) = False Then

                If IsNothing(entPrp) = True Then
                    entPrp = New Common.EntityProperties
                    entPrp.Visible = True
                    entPrp.Layer = True
                    entPrp.Color = True
                    entPrp.Transparency = True
                    entPrp.Linetype = True
                    entPrp.LinetypeScale = True
                    entPrp.Lineweight = True
                End If

                ' Visibility, linetype scale and lineweight are written whenever selected, while
                ' layer, color, transparency and linetype are skipped when empty, so an unread
                ' object still pushes visible, scale 1 and lineweight -1.
                If entPrp.Visible = True Then m_entObj.Visible = m_visible

                If entPrp.Layer = True And m_layer <> String.Empty Then VbSetLayer(m_layer, m_entObj)

                If entPrp.Color = True And m_color <> String.Empty Then
                    If m_color = "ByLayer" Then
                        m_entObj.Color = ACAD_COLOR.acByLayer
                    ElseIf m_color = "ByBlock" Then
                        m_entObj.Color = ACAD_COLOR.acByBlock
                    Else
                        ' A value such as "255;128;0" splits into three parts; fewer than three
                        ' parts throws here and the method returns True with the settings above
                        ' already written.
                        Dim colorRgb() As String = Split(m_color, ";")
                        Dim newColor As AcadAcCmColor = New AcadAcCmColor
                        newColor.SetRGB(colorRgb(0).ToString, colorRgb(1).ToString, colorRgb(2).ToString)
                        m_entObj.TrueColor = newColor
                    End If
                End If

                If entPrp.Transparency = True And m_transparency <> String.Empty Then m_entObj.EntityTransparency = m_transparency

                If entPrp.Linetype = True And m_linetype <> String.Empty Then VbSetLinetype(m_linetype, m_entObj)

                If entPrp.LinetypeScale = True Then m_entObj.LinetypeScale = m_linetypeScale

                If entPrp.Lineweight = True Then m_entObj.Lineweight = m_linesWeight

            Else
                SetProperties = True
                Exit Function
            End If
        Catch
            SetProperties = True
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the property dictionary for the current entity and returns GetEntityPropertyKey's
    ''' result, or an empty string after a message box on any exception. entPrp chooses the optional
    ''' entries; type, display name, handle and document are always added.
    ''' </summary>
    Public Function GetEntityPropertyValues(ByVal entPrp As EntityProperties) As String

        GetEntityPropertyValues = String.Empty
        Try
            m_propertyValues = New Dictionary(Of EntityPropertyType, Object)
            ' Read first, so Type and Handle are those of the current entity.
            Dim readFailed As Boolean = GetProperties()
            m_propertyValues.Add(EntityPropertyType.CadObjType, m_entObjType)
            If IsNothing(ObjTypeDisplays) = False Then
                If ObjTypeDisplays.ContainsKey(m_entObjType) = True Then
                    m_propertyValues.Add(EntityPropertyType.ObjTypeDisplay, ObjTypeDisplays.Item(m_entObjType))
                Else
                    ' Without a display name the first four characters are cut, so "AcDbCircle"
                    ' shows as "Circle"; a type shorter than four characters, such as the empty
                    ' type left when nothing was read, throws and ends in the Catch.
                    m_propertyValues.Add(EntityPropertyType.ObjTypeDisplay, m_entObjType.Substring(4))
                End If
            Else
                m_propertyValues.Add(EntityPropertyType.ObjTypeDisplay, m_entObjType.Substring(4))
            End If
            m_propertyValues.Add(EntityPropertyType.CadObjHandle, m_entObjHandle)
            m_propertyValues.Add(EntityPropertyType.Document, AcadDoc.FullName)

            ' After a failed read the fields hold defaults or another entity's values, so the
            ' common settings are left out of the dictionary and therefore out of the key.
            If readFailed = False Then

                If entPrp.Visible = True Then m_propertyValues.Add(EntityPropertyType.Visible, m_visible)
                If entPrp.Layer = True And m_layer <> String.Empty Then m_propertyValues.Add(EntityPropertyType.Layer, m_layer)
                If entPrp.Color = True And m_color <> String.Empty Then m_propertyValues.Add(EntityPropertyType.Color, m_color)
                If entPrp.Transparency = True And m_transparency <> String.Empty Then m_propertyValues.Add(EntityPropertyType.Transparency, m_transparency)
                If entPrp.Linetype = True And m_linetype <> String.Empty Then m_propertyValues.Add(EntityPropertyType.Linetype, m_linetype)
                If entPrp.LinetypeScale = True Then m_propertyValues.Add(EntityPropertyType.LinetypeScale, m_linetypeScale)
                If entPrp.Lineweight = True Then
                    m_propertyValues.Add(EntityPropertyType.Lineweight, m_linesWeight)
                    Select Case m_linesWeight
                        Case -3
                            m_propertyValues.Add(EntityPropertyType.LineweightDisplay, "ByLwDefault")
                        Case -2
                            m_propertyValues.Add(EntityPropertyType.LineweightDisplay, "ByBlock")
                        Case -1
                            m_propertyValues.Add(EntityPropertyType.LineweightDisplay, "ByLayer")
                        Case Else
                            m_propertyValues.Add(EntityPropertyType.LineweightDisplay, m_linesWeight.ToString)
                    End Select
                End If
            End If

            ' Adds class-specific entries; Dictionary.Add throws on a key already present, so
            ' these cases add only keys the common settings above do not.
            Select Case m_entObj.EntityName
                Case "AcDbBlockReference"
                    Dim insertion As AcadBlockReference = m_entObj
                    If entPrp.Designation = True Then m_propertyValues.Add(EntityPropertyType.Designation, insertion.Name)
                    ' For block references Scale is the X factor and Width the Y factor.
                    If entPrp.Scale = True Then m_propertyValues.Add(EntityPropertyType.Scale, insertion.XScaleFactor)
                    If entPrp.Angle = True Then m_propertyValues.Add(EntityPropertyType.Angle, insertion.Rotation)
                    If entPrp.Width = True Then m_propertyValues.Add(EntityPropertyType.Width, insertion.YScaleFactor)
                Case "AcDb2dPolyline", "AcDbPolyline"
                    ' Held As Object so both polyline kinds share the late-bound GetWidth and
                    ' Closed calls. Scale is the mean of the first segment's start and end widths:
                    ' widths 2 and 4 give 3.
                    Dim Polyline As Object = m_entObj
                    Dim widMin As Double
                    Dim widMax As Double
                    Dim widAvg As Double
                    If entPrp.Scale = True Then
                        widMin = 0
                        widMax = 0
                        Polyline.GetWidth(0, widMin, widMax)
                        widAvg = (widMin + widMax) * 0.5
                        m_propertyValues.Add(EntityPropertyType.Scale, widAvg)
                    End If
                    If entPrp.Closed = True Then m_propertyValues.Add(EntityPropertyType.Closed, Polyline.Closed)
                Case "AcDb3dPolyline"
                    Dim Polyline As Acad3DPolyline = m_entObj
                    If entPrp.Scale = True Then m_propertyValues.Add(EntityPropertyType.Scale, 0.0)
                    If entPrp.Closed = True Then m_propertyValues.Add(EntityPropertyType.Closed, Polyline.Closed)
                Case "AcDbMline"
                    Dim mLine As AcadMLine = m_entObj
                    ' Linetype may already be present from the common settings, so
                    ' AddPropertyValue replaces it with the multiline style name where Add would
                    ' throw.
                    If entPrp.Linetype = True Then AddPropertyValue(EntityPropertyType.Linetype, mLine.StyleName)
                    If entPrp.Scale = True Then m_propertyValues.Add(EntityPropertyType.Scale, mLine.MLineScale)
                Case "AcDbHatch"
                    Dim hatch As AcadHatch = m_entObj
                    If entPrp.Designation = True Then m_propertyValues.Add(EntityPropertyType.Designation, hatch.PatternName)
                    If entPrp.Scale = True Then m_propertyValues.Add(EntityPropertyType.Scale, hatch.PatternScale)
                    If entPrp.Angle = True Then m_propertyValues.Add(EntityPropertyType.Angle, hatch.PatternAngle)
                Case "AcDbText"
                    Dim singleText As AcadText = m_entObj
                    If entPrp.Designation = True Then m_propertyValues.Add(EntityPropertyType.Designation, singleText.StyleName)
                    If entPrp.Scale = True Then m_propertyValues.Add(EntityPropertyType.Scale, singleText.Height)
                    If entPrp.Angle = True Then m_propertyValues.Add(EntityPropertyType.Angle, singleText.Rotation)
                    If entPrp.Content = True Then m_propertyValues.Add(EntityPropertyType.Content, singleText.TextString)
                Case "AcDbMText"
                    Dim multiText As AcadMText = m_entObj
                    If entPrp.Designation = True Then m_propertyValues.Add(EntityPropertyType.Designation, multiText.StyleName)
                    If entPrp.Scale = True Then m_propertyValues.Add(EntityPropertyType.Scale, multiText.Height)
                    If entPrp.Angle = True Then m_propertyValues.Add(EntityPropertyType.Angle, multiText.Rotation)
                    If entPrp.Width = True Then m_propertyValues.Add(EntityPropertyType.Width, multiText.Width)
                    If entPrp.Content = True Then m_propertyValues.Add(EntityPropertyType.Content, multiText.TextString)
                Case "AcDbCircle"
                    Dim circle As AcadCircle = m_entObj
                    If entPrp.Scale = True Then m_propertyValues.Add(EntityPropertyType.Scale, circle.Radius)
                Case "AcDbEllipse"
                    Dim ellipse As AcadEllipse = m_entObj
                    If entPrp.Scale = True Then m_propertyValues.Add(EntityPropertyType.Scale, ellipse.MajorRadius)
                    ' The angle is measured from the center to the start point through the
                    ' document's utility object.
                    If entPrp.Angle = True Then m_propertyValues.Add(EntityPropertyType.Angle, AcadDoc.Utility.AngleFromXAxis(ellipse.Center, ellipse.StartPoint))
                    If entPrp.Width = True Then m_propertyValues.Add(EntityPropertyType.Width, ellipse.MinorRadius)
                Case "AcDbArc"
                    Dim arc As AcadArc = m_entObj
                    If entPrp.Scale = True Then m_propertyValues.Add(EntityPropertyType.Scale, arc.Radius)
                    If entPrp.Angle = True Then m_propertyValues.Add(EntityPropertyType.Angle, AcadDoc.Utility.AngleFromXAxis(arc.Center, arc.StartPoint))
                    ' Width is the straight chord between the arc's end points in X and Y only:
                    ' ends (0,0) and (3,4) give 5.
                    If entPrp.Width = True Then m_propertyValues.Add(EntityPropertyType.Width, Math.Sqrt(((arc.StartPoint(0) - arc.EndPoint(0)) * (arc.StartPoint(0) - arc.EndPoint(0))) + ((arc.StartPoint(1) - arc.EndPoint(1)) * (arc.StartPoint(1) - arc.EndPoint(1)))))
                Case "AcDbRadialDimension", "AcDbDiametricDimension", "AcDbRadialDimensionLarge", "AcDbArcDimension", "AcDbRotatedDimension", "AcDbOrdinateDimension", "AcDbAlignedDimension", "AcDb2LineAngularDimension"
                    Dim dimension As AcadDimension = m_entObj
                    If entPrp.Designation = True Then m_propertyValues.Add(EntityPropertyType.Designation, dimension.StyleName)
                    If entPrp.Scale = True Then m_propertyValues.Add(EntityPropertyType.Scale, dimension.TextHeight)
                    If entPrp.Angle = True Then m_propertyValues.Add(EntityPropertyType.Angle, dimension.TextRotation)
            End Select

            ' The display text is derived from the numeric angle, whichever class case supplied
            ' it.
            If m_propertyValues.ContainsKey(EntityPropertyType.Angle) = True Then m_propertyValues.Add(EntityPropertyType.AngleDisplay, VbConvertToAngle(CType(m_propertyValues.Item(EntityPropertyType.Angle), Double)))

            GetEntityPropertyValues = GetEntityPropertyKey()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            GetEntityPropertyValues = String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Writes back only polyline width and closure, 3D polyline closure and multiline scale; the
    ''' other listed classes are accepted but change nothing. Returns True after a message box on
    ''' any exception, including a missing entity.
    ''' </summary>
    Public Function SetEntityPropertyValues(ByVal propertyValues As Dictionary(Of EntityPropertyType, Object)) As Boolean
        SetEntityPropertyValues = False
        Try

            Select Case m_entObj.EntityName
                Case "AcDbBlockReference"

                Case "AcDb2dPolyline", "AcDbPolyline"
                    Dim polyline As Object = m_entObj
                    If propertyValues.ContainsKey(EntityPropertyType.Scale) = True Then
                        ' A missing Scale resets the width to 0. Because the read side stores the
                        ' mean of the first segment's widths, a polyline read with widths 2 and 4
                        ' is written back with a constant width of 3.
                        polyline.ConstantWidth = propertyValues.Item(EntityPropertyType.Scale)
                    Else
                        polyline.ConstantWidth = 0.0
                    End If
                    If propertyValues.ContainsKey(EntityPropertyType.Closed) = True Then polyline.Closed = CType(propertyValues.Item(EntityPropertyType.Closed), Boolean)
                Case "AcDb3dPolyline"
                    ' A 3D polyline has no width; its Scale is read as a fixed 0.0.
                    Dim polyline As Acad3DPolyline = m_entObj
                    If propertyValues.ContainsKey(EntityPropertyType.Closed) = True Then polyline.Closed = CType(propertyValues.Item(EntityPropertyType.Closed), Boolean)
                Case "AcDbMline"
                    Dim mLine As AcadMLine = m_entObj
                    If propertyValues.ContainsKey(EntityPropertyType.Scale) = True Then
                        mLine.MLineScale = propertyValues.Item(EntityPropertyType.Scale)
                    Else
                        ' Without a Scale entry the multiline scale is reset to 1.
                        mLine.MLineScale = 1.0
                    End If
                Case "AcDbHatch"
                Case "AcDbText"
                Case "AcDbMText"
                Case "AcDbCircle"
                Case "AcDbEllipse"
                Case "AcDbArc"
                Case "AcDbRadialDimension", "AcDbDiametricDimension", "AcDbRadialDimensionLarge", "AcDbArcDimension", "AcDbRotatedDimension", "AcDbOrdinateDimension", "AcDbAlignedDimension", "AcDb2LineAngularDimension"

            End Select

        Catch ex As Exception
            SetEntityPropertyValues = True
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' A given key replaces the built one; otherwise the key starts with the class name and adds
    ''' one "|"-separated part per dictionary entry in the dictionary's enumeration order. Returns
    ''' empty if the dictionary was never filled, lacks the type entry, or holds a value that cannot
    ''' be converted.
    ''' </summary>
    Public Function GetEntityPropertyKey() As String

        Dim propValue As Double
        GetEntityPropertyKey = String.Empty
        Try
            If m_givenKey <> String.Empty Then
                GetEntityPropertyKey = m_givenKey
            Else
                GetEntityPropertyKey = m_propertyValues.Item(EntityPropertyType.CadObjType)
                For Each keyValuePair As KeyValuePair(Of EntityPropertyType, Object) In m_propertyValues
                    Select Case keyValuePair.Key
                        Case EntityPropertyType.Layer, EntityPropertyType.Color, EntityPropertyType.Transparency, EntityPropertyType.Linetype, EntityPropertyType.Designation, EntityPropertyType.Content
                            ' Text values are upper-cased, so layers "Walls" and "WALLS" give the
                            ' same part.
                            GetEntityPropertyKey += "|" + keyValuePair.Value.ToString.ToUpper
                        Case EntityPropertyType.Visible, EntityPropertyType.Lineweight, EntityPropertyType.Closed
                            ' Booleans and the lineweight keep their plain text, such as "True" or
                            ' "-1".
                            GetEntityPropertyKey += "|" + keyValuePair.Value.ToString
                        ' Handle, drawing, display name, lineweight text and angle text are left out so
                        ' that entities differing only in identity or in derived text still share
                        ' a key.
                        Case EntityPropertyType.CadObjType, EntityPropertyType.ObjTypeDisplay, EntityPropertyType.CadObjHandle, EntityPropertyType.Document, EntityPropertyType.LineweightDisplay, EntityPropertyType.AngleDisplay
                        Case Else
                            ' Every remaining entry is taken as a number and rounded to four
                            ' places, so radii 2.50004 and 2.5 both give "2.5"; the text follows
                            ' the current culture's number format.
                            propValue = CDbl(keyValuePair.Value)
                            GetEntityPropertyKey += "|" + Math.Round(propValue, 4).ToString
                    End Select
                Next
            End If
            ' Appended to a given key and to a built key alike.
            If Not m_additiveKey = String.Empty Then GetEntityPropertyKey += "|" + m_additiveKey
        Catch
            GetEntityPropertyKey = String.Empty
        End Try
    End Function

End Class
