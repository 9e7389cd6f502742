Imports Belnotor.Applications.PMplus.Common.EntityProperties

Public Class CCadObjectTypes


#Region " Properties and Types "

    Private m_elementTypeNames As Dictionary(Of CadObjectType, String) = Nothing
    ''' <summary>
    ''' Returns the same dictionary instance the lookups use; changes made through it affect all
    ''' later calls.
    ''' </summary>
    Public ReadOnly Property ElementTypeNames As Dictionary(Of CadObjectType, String)
        Get
            SetElementTypeNames()
            Return m_elementTypeNames
        End Get
    End Property

    Private m_entityTypeNames As Dictionary(Of CadObjectType, String) = Nothing
    Public ReadOnly Property EntityTypeNames As Dictionary(Of CadObjectType, String)
        Get
            SetEntityTypeNames()
            Return m_entityTypeNames
        End Get
    End Property

    Private m_entityNameTypes As Dictionary(Of String, CadObjectType) = Nothing
    Public ReadOnly Property EntityNameTypes As Dictionary(Of String, CadObjectType)
        Get
            SetEntityNameTypes()
            Return m_entityNameTypes
        End Get
    End Property

    Private m_entityTypeGroups As Dictionary(Of CadObjectType, List(Of CadObjectType)) = Nothing
    Public ReadOnly Property EntityTypeGroups As Dictionary(Of CadObjectType, List(Of CadObjectType))
        Get
            SetEntityTypeGroups()
            Return m_entityTypeGroups
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Returns an empty string for a kind not in the table, including the groups
    ''' CNC_None_Polylines and CNC_None_Lines.
    ''' </summary>
    Public Function GetElementTypeName(ByVal entPrpType As CadObjectType) As String

        Dim entTypeName As String = String.Empty

        Call SetElementTypeNames()

        If (m_elementTypeNames.ContainsKey(entPrpType)) Then
            entTypeName = m_elementTypeNames.Item(entPrpType)
        End If

        Return entTypeName

    End Function

    ''' <summary>
    ''' Builds the table once on first use; later calls leave it as is. The result is always
    ''' False and no caller reads it. Add throws on a repeated key, so each kind may appear only
    ''' once.
    ''' </summary>
    Private Function SetElementTypeNames() As Boolean                                               ' TP ST 3

        If IsNothing(m_elementTypeNames) Then

            m_elementTypeNames = New Dictionary(Of CadObjectType, String)

            m_elementTypeNames.Add(CadObjectType.CNC_None, "*")

            m_elementTypeNames.Add(CadObjectType.CNC_INSERT, "INSERT")
            m_elementTypeNames.Add(CadObjectType.CNC_Line, "LINE")
            m_elementTypeNames.Add(CadObjectType.CNC_Polyline, "POLYLINE")
            m_elementTypeNames.Add(CadObjectType.CNC_LWPolyline, "LWPOLYLINE")
            m_elementTypeNames.Add(CadObjectType.CNC_Polyline3d, "POLYLINE")            ' AcDb3dPolyline
            m_elementTypeNames.Add(CadObjectType.CNC_Mline, "MLINE")                    ' AcDbMline

            ' These values are wildcard patterns or comma lists rather than single element
            ' names, and several kinds share one name ("POLYLINE"), so this table cannot be
            ' inverted.
            m_elementTypeNames.Add(CadObjectType.CNC_AcDb_Abstract_Polyline, "*POLYLINE")
            m_elementTypeNames.Add(CadObjectType.CNC_AcDb_Abstract_Line, "*LINE")

            m_elementTypeNames.Add(CadObjectType.CNC_Hatch, "HATCH")                    ' AcDbHatch

            m_elementTypeNames.Add(CadObjectType.CNC_Point, "POINT")                    ' AcDbPoint
            m_elementTypeNames.Add(CadObjectType.CNC_Circle, "CIRCLE")                  ' AcDbCircle
            m_elementTypeNames.Add(CadObjectType.CNC_Ellipse, "ELLIPSE")                ' AcDbEllipse
            m_elementTypeNames.Add(CadObjectType.CNC_Arc, "ARC")                        ' AcDbArc

            m_elementTypeNames.Add(CadObjectType.CNC_None_CircleArcEllipse, "CIRCLE,ARC,ELLIPSE,POINT")

            m_elementTypeNames.Add(CadObjectType.CNC_Text, "TEXT")                      ' AcDbText
            m_elementTypeNames.Add(CadObjectType.CNC_MText, "MTEXT")                    ' AcDbMText

            m_elementTypeNames.Add(CadObjectType.CNC_None_Texts, "*TEXT")
            m_elementTypeNames.Add(CadObjectType.CNC_None_Dimensions, "*DIMENSION")

        End If

        Return False

    End Function


    ''' <summary>
    ''' Returns an empty string for kinds not listed, CNC_None among them.
    ''' </summary>
    Public Function GetEntityTypeName(ByVal entPrpType As CadObjectType) As String

        Dim entTypeName As String = String.Empty

        Call SetEntityTypeNames()

        If (m_entityTypeNames.ContainsKey(entPrpType)) Then
            entTypeName = m_entityTypeNames.Item(entPrpType)
        End If

        Return entTypeName

    End Function

    Private Function SetEntityTypeNames() As Boolean                ' TP ST 7

        If IsNothing(m_entityTypeNames) Then

            m_entityTypeNames = New Dictionary(Of CadObjectType, String)

            m_entityTypeNames.Add(CadObjectType.CNC_INSERT, "AcDbBlockReference")
            m_entityTypeNames.Add(CadObjectType.CNC_Line, "AcDbLine")
            m_entityTypeNames.Add(CadObjectType.CNC_Polyline, "AcDbPolyline")           ' 3 / 4 dimesional
            m_entityTypeNames.Add(CadObjectType.CNC_LWPolyline, "AcDb2dPolyline")       ' 2 dimesional
            m_entityTypeNames.Add(CadObjectType.CNC_Polyline3d, "AcDb3dPolyline")       ' 3 dimesional
            m_entityTypeNames.Add(CadObjectType.CNC_Mline, "AcDbMLine")

            ' Pattern entries for the abstract kinds; they have no counterpart in the reverse
            ' table, so only concrete class names round-trip.
            m_entityTypeNames.Add(CadObjectType.CNC_AcDb_Abstract_Line, "AcDb*line")
            m_entityTypeNames.Add(CadObjectType.CNC_AcDb_Abstract_Polyline, "AcDb*Polyline")

            m_entityTypeNames.Add(CadObjectType.CNC_Hatch, "AcDbHatch")

            m_entityTypeNames.Add(CadObjectType.CNC_Point, "AcDbPoint")
            m_entityTypeNames.Add(CadObjectType.CNC_Circle, "AcDbCircle")
            m_entityTypeNames.Add(CadObjectType.CNC_Ellipse, "AcDbEllipse")
            m_entityTypeNames.Add(CadObjectType.CNC_Arc, "AcDbArc")

            m_entityTypeNames.Add(CadObjectType.CNC_Text, "AcDbText")
            m_entityTypeNames.Add(CadObjectType.CNC_MText, "AcDbMText")

            m_entityTypeNames.Add(CadObjectType.CNC_AcDb_Abstract_Texts, "AcDb*Text")

            m_entityTypeNames.Add(CadObjectType.CNC_None_Dimensions, "AcDb*Dimension*")

            m_entityTypeNames.Add(CadObjectType.CNC_RadialDimension, "AcDbRadialDimension")
            m_entityTypeNames.Add(CadObjectType.CNC_DiametricDimension, "AcDbDiametricDimension")
            m_entityTypeNames.Add(CadObjectType.CNC_RadialDimensionLarge, "AcDbRadialDimensionLarge")
            m_entityTypeNames.Add(CadObjectType.CNC_ArcDimension, "AcDbArcDimension")
            m_entityTypeNames.Add(CadObjectType.CNC_RotatedDimension, "AcDbRotatedDimension")
            m_entityTypeNames.Add(CadObjectType.CNC_OrdinateDimension, "AcDbOrdinateDimension")
            m_entityTypeNames.Add(CadObjectType.CNC_AlignedDimension, "AcDbAlignedDimension")
            m_entityTypeNames.Add(CadObjectType.CNC_2LineAngularDimension, "AcDb2LineAngularDimension")
            m_entityTypeNames.Add(CadObjectType.CNC_3LineAngularDimension, "AcDb3LineAngularDimension")

        End If

        Return False

    End Function

    ''' <summary>
    ''' The match is exact and case-sensitive, so "AcDbMLine" matches but "AcDbMline" does not.
    ''' Unknown names, including the patterns, give CNC_None. A name of Nothing throws, since
    ''' the dictionary does not accept a null key.
    ''' </summary>
    Public Function GetEntityNameType(ByVal entName As String) As CadObjectType

        Dim entType As CadObjectType = CadObjectType.CNC_None

        Call SetEntityNameTypes()

        If (m_entityNameTypes.ContainsKey(entName)) Then
            entType = m_entityNameTypes.Item(entName)
        End If

        Return entType

    End Function

    ''' <summary>
    ''' Must stay in step with SetEntityTypeNames for every concrete kind, or a class name read
    ''' back will not map to the kind it was written from.
    ''' </summary>
    Private Function SetEntityNameTypes() As Boolean                ' TP ST 7

        If IsNothing(m_entityNameTypes) Then

            m_entityNameTypes = New Dictionary(Of String, CadObjectType)

            m_entityNameTypes.Add("AcDbBlockReference", CadObjectType.CNC_INSERT)
            m_entityNameTypes.Add("AcDbLine", CadObjectType.CNC_Line)

            m_entityNameTypes.Add("AcDbPolyline", CadObjectType.CNC_Polyline)
            m_entityNameTypes.Add("AcDb2dPolyline", CadObjectType.CNC_LWPolyline)
            m_entityNameTypes.Add("AcDb3dPolyline", CadObjectType.CNC_Polyline3d)

            m_entityNameTypes.Add("AcDbMLine", CadObjectType.CNC_Mline)

            m_entityNameTypes.Add("AcDbHatch", CadObjectType.CNC_Hatch)

            m_entityNameTypes.Add("AcDbPoint", CadObjectType.CNC_Point)
            m_entityNameTypes.Add("AcDbCircle", CadObjectType.CNC_Circle)
            m_entityNameTypes.Add("AcDbEllipse", CadObjectType.CNC_Ellipse)
            m_entityNameTypes.Add("AcDbArc", CadObjectType.CNC_Arc)

            m_entityNameTypes.Add("AcDbText", CadObjectType.CNC_Text)
            m_entityNameTypes.Add("AcDbMText", CadObjectType.CNC_MText)

            m_entityNameTypes.Add("AcDbRadialDimension", CadObjectType.CNC_RadialDimension)
            m_entityNameTypes.Add("AcDbDiametricDimension", CadObjectType.CNC_DiametricDimension)
            m_entityNameTypes.Add("AcDbRadialDimensionLarge", CadObjectType.CNC_RadialDimensionLarge)
            m_entityNameTypes.Add("AcDbArcDimension", CadObjectType.CNC_ArcDimension)
            m_entityNameTypes.Add("AcDbRotatedDimension", CadObjectType.CNC_RotatedDimension)
            m_entityNameTypes.Add("AcDbOrdinateDimension", CadObjectType.CNC_OrdinateDimension)
            m_entityNameTypes.Add("AcDbAlignedDimension", CadObjectType.CNC_AlignedDimension)
            m_entityNameTypes.Add("AcDb2LineAngularDimension", CadObjectType.CNC_2LineAngularDimension)
            m_entityNameTypes.Add("AcDb3LineAngularDimension", CadObjectType.CNC_3LineAngularDimension)

        End If

        Return False

    End Function


    ''' <summary>
    ''' False when the group is not a known key; a kind is not in its own group unless listed
    ''' there.
    ''' </summary>
    Public Function IsEntityTypeInGroup(ByVal entType As CadObjectType, ByVal entTypeGroup As CadObjectType) As Boolean

        Dim isOk As Boolean = False

        Call SetEntityTypeGroups()

        If (m_entityTypeGroups.ContainsKey(entTypeGroup)) Then
            isOk = (m_entityTypeGroups.Item(entTypeGroup).Contains(entType))
        End If

        Return isOk

    End Function

    Public Function GetEntityTypesByGroup(ByVal entTypeGroup As CadObjectType) As List(Of CadObjectType)

        Return GetEntityTypesByGroup(entTypeGroup, False)

    End Function

    ''' <summary>
    ''' Returns the table's own list for a known group, so changes to it alter every later
    ''' lookup. For an unknown group it returns Nothing, unless forceGroup is set; then it
    ''' returns a new list holding only the given kind, so a single kind can be treated like a
    ''' group.
    ''' </summary>
    Public Function GetEntityTypesByGroup(ByVal entTypeGroup As CadObjectType, ByVal forceGroup As Boolean) As List(Of CadObjectType)

        Dim entTypes As List(Of CadObjectType) = Nothing

        Call SetEntityTypeGroups()

        If (m_entityTypeGroups.ContainsKey(entTypeGroup)) Then
            entTypes = m_entityTypeGroups.Item(entTypeGroup)

        ElseIf (forceGroup) Then
            entTypes = New List(Of CadObjectType)
            entTypes.Add(entTypeGroup)

        End If

        Return entTypes

    End Function

    ''' <summary>
    ''' Returns every group whose members include the kind, so a polyline yields two groups. The
    ''' result is an empty list, not Nothing, when no group matches.
    ''' </summary>
    Public Function GetEntityGroupsByType(ByVal entType As CadObjectType) As List(Of CadObjectType)

        Dim entTypeGroups As New List(Of CadObjectType)

        Call SetEntityTypeGroups()

        For Each entTypeGroup In m_entityTypeGroups

            If (entTypeGroup.Value.Contains(entType) = True) Then
                entTypeGroups.Add(entTypeGroup.Key)
            End If

        Next


        Return entTypeGroups

    End Function

    ''' <summary>
    ''' Picks the kind to sort an object under: the kind itself if entTypes lists it, otherwise
    ''' the first enumerated group key that entTypes lists and whose members include the kind.
    ''' Example: CNC_Line with entTypes {CNC_None_Lines, CNC_Text} gives CNC_None_Lines. If
    ''' nothing matches, the default value of CadObjectType is returned. entTypes must not be
    ''' Nothing.
    ''' </summary>
    Public Function GetEntityGroupByType(ByVal entType As CadObjectType, ByVal entTypes As List(Of CadObjectType)) As CadObjectType

        Dim entTypeGroup As CadObjectType = Nothing, myObjType As CadObjectType
        Dim groupFound As Boolean = False

        Call SetEntityTypeGroups()

        If (entTypes.Contains(entType)) Then
            entTypeGroup = entType

        Else
            For Each myTypeGroup In m_entityTypeGroups

                myObjType = myTypeGroup.Key

                ' groupFound keeps the first match; later groups that also fit, such as
                ' CNC_None_Lines after CNC_None_Polylines for a polyline, do not replace it.
                If (Not groupFound AndAlso entTypes.Contains(myObjType) AndAlso myTypeGroup.Value.Contains(entType)) Then
                    entTypeGroup = myObjType
                    groupFound = True
                End If

            Next

        End If

        Return entTypeGroup

    End Function

    ''' <summary>
    ''' Groups overlap: the three polyline kinds sit in both CNC_None_Polylines and
    ''' CNC_None_Lines. Each group gets its own list instance, so the same kind is listed twice
    ''' rather than shared.
    ''' </summary>
    Private Function SetEntityTypeGroups() As Boolean                   ' TP ST 3

        If IsNothing(m_entityTypeGroups) Then

            m_entityTypeGroups = New Dictionary(Of CadObjectType, List(Of CadObjectType))

            Dim entTypesOfGroup As List(Of CadObjectType) = Nothing


            entTypesOfGroup = New List(Of CadObjectType)        ' NC_None_Polylines
            entTypesOfGroup.Add(CadObjectType.CNC_Polyline)
            entTypesOfGroup.Add(CadObjectType.CNC_LWPolyline)
            entTypesOfGroup.Add(CadObjectType.CNC_Polyline3d)

            m_entityTypeGroups.Add(CadObjectType.CNC_None_Polylines, entTypesOfGroup)


            entTypesOfGroup = New List(Of CadObjectType)        ' NC_None_Lines
            entTypesOfGroup.Add(CadObjectType.CNC_Polyline)
            entTypesOfGroup.Add(CadObjectType.CNC_LWPolyline)
            entTypesOfGroup.Add(CadObjectType.CNC_Polyline3d)
            entTypesOfGroup.Add(CadObjectType.CNC_Line)
            entTypesOfGroup.Add(CadObjectType.CNC_Mline)

            m_entityTypeGroups.Add(CadObjectType.CNC_None_Lines, entTypesOfGroup)


            entTypesOfGroup = New List(Of CadObjectType)        ' NC_None_Texts
            entTypesOfGroup.Add(CadObjectType.CNC_Text)
            entTypesOfGroup.Add(CadObjectType.CNC_MText)

            m_entityTypeGroups.Add(CadObjectType.CNC_None_Texts, entTypesOfGroup)


            ' CNC_Point is part of this group although the key names only circles, arcs and
            ' ellipses; the element pattern for this key lists POINT as well.
            entTypesOfGroup = New List(Of CadObjectType)        ' NC_None_CircleArcEllipse

            entTypesOfGroup.Add(CadObjectType.CNC_Circle)
            entTypesOfGroup.Add(CadObjectType.CNC_Arc)
            entTypesOfGroup.Add(CadObjectType.CNC_Ellipse)
            entTypesOfGroup.Add(CadObjectType.CNC_Point)

            m_entityTypeGroups.Add(CadObjectType.CNC_None_CircleArcEllipse, entTypesOfGroup)


            entTypesOfGroup = New List(Of CadObjectType)        ' NC_None_Dimensions
            entTypesOfGroup.Add(CadObjectType.CNC_RadialDimension)
            entTypesOfGroup.Add(CadObjectType.CNC_DiametricDimension)
            entTypesOfGroup.Add(CadObjectType.CNC_RadialDimensionLarge)
            entTypesOfGroup.Add(CadObjectType.CNC_ArcDimension)

            entTypesOfGroup.Add(CadObjectType.CNC_RotatedDimension)
            entTypesOfGroup.Add(CadObjectType.CNC_OrdinateDimension)
            entTypesOfGroup.Add(CadObjectType.CNC_AlignedDimension)

            entTypesOfGroup.Add(CadObjectType.CNC_2LineAngularDimension)
            entTypesOfGroup.Add(CadObjectType.CNC_3LineAngularDimension)

            m_entityTypeGroups.Add(CadObjectType.CNC_None_Dimensions, entTypesOfGroup)

        End If

        Return False

    End Function

End Class
