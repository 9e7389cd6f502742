' Translates between CadObjectType kinds and two string vocabularies: short element names such as
' "LINE" and class names such as "AcDbLine". It also sorts kinds into overlapping groups. Four
' dictionaries are filled lazily: every property and lookup first calls the matching Set method,
' which builds its table only while the field is still Nothing, so the first use fills the table
' and later calls reuse it. Lookups of an unknown kind fall back to an empty string, None, False,
' Nothing or an empty list instead of throwing. The group table feeds four methods that test
' membership, list a group's members, list a kind's groups and pick one group for a kind.
Imports Belnotor.Applications.PMplus.Common.EntityProperties

Public Class CCadObjectTypes


#Region " Properties and Types "

    Private m_elementTypeNames As Dictionary(Of CadObjectType, String) = Nothing
    ''' <summary>
    ''' Each read builds the table on first use and then returns the cached dictionary itself, not a
    ''' copy. An entry a caller adds or removes therefore changes what every later lookup on this
    ''' instance sees; the other three properties behave the same way.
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
    ''' <summary>
    ''' The lists held in this dictionary are the same instances that the membership and group
    ''' methods below read.
    ''' </summary>
    Public ReadOnly Property EntityTypeGroups As Dictionary(Of CadObjectType, List(Of CadObjectType))
        Get
            SetEntityTypeGroups()
            Return m_entityTypeGroups
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Returns an empty string for a kind not in the table. The groups GroupPolyline and GroupLine
    ''' give the patterns "*POLYLINE" and "*LINE".
    ''' </summary>
    Public Function GetElementTypeName(ByVal entPrpType As CadObjectType) As String

        Dim entTypeName As String = String.Empty

        ' The field starts as Nothing, so this call must come before ContainsKey; without it the
        ' first lookup would hit a null table.
        Call SetElementTypeNames()

        If (m_elementTypeNames.ContainsKey(entPrpType)) Then
            entTypeName = m_elementTypeNames.Item(entPrpType)
        End If

        Return entTypeName

    End Function

    Private Function SetElementTypeNames() As Boolean                                               ' TP ST 3

        ' The guard makes the build run once per instance. Add throws on a repeated key, so each
        ' kind may appear only once here, yet two kinds may share a value.
        If IsNothing(m_elementTypeNames) Then

            m_elementTypeNames = New Dictionary(Of CadObjectType, String)

            ' None maps to the bare wildcard "*", so asking for no particular kind yields a
            ' pattern rather than the empty string.
            m_elementTypeNames.Add(CadObjectType.None, "*")

            m_elementTypeNames.Add(CadObjectType.BlockRef, "INSERT")
            m_elementTypeNames.Add(CadObjectType.Line, "LINE")
            m_elementTypeNames.Add(CadObjectType.Polyline2D, "POLYLINE")
            m_elementTypeNames.Add(CadObjectType.Polyline, "LWPOLYLINE")
            ' Polyline2D and Polyline3D both give "POLYLINE", while Polyline gives "LWPOLYLINE".
            ' This table therefore cannot be read backwards to recover a single kind from an
            ' element name.
            m_elementTypeNames.Add(CadObjectType.Polyline3D, "POLYLINE")            ' AcDb3dPolyline
            m_elementTypeNames.Add(CadObjectType.Multiline, "MLINE")                    ' AcDbMline

            m_elementTypeNames.Add(CadObjectType.GroupPolyline, "*POLYLINE")
            m_elementTypeNames.Add(CadObjectType.GroupLine, "*LINE")

            m_elementTypeNames.Add(CadObjectType.Hatch, "HATCH")                    ' AcDbHatch

            m_elementTypeNames.Add(CadObjectType.Point, "POINT")                    ' AcDbPoint
            m_elementTypeNames.Add(CadObjectType.Circle, "CIRCLE")                  ' AcDbCircle
            m_elementTypeNames.Add(CadObjectType.Ellipse, "ELLIPSE")                ' AcDbEllipse
            m_elementTypeNames.Add(CadObjectType.Arc, "ARC")                        ' AcDbArc

            ' GroupCircle gives a comma-separated list of four names instead of a wildcard
            ' pattern, naming the same four kinds that its group list holds.
            m_elementTypeNames.Add(CadObjectType.GroupCircle, "CIRCLE,ARC,ELLIPSE,POINT")

            m_elementTypeNames.Add(CadObjectType.Text, "TEXT")                      ' AcDbText
            m_elementTypeNames.Add(CadObjectType.MText, "MTEXT")                    ' AcDbMText

            m_elementTypeNames.Add(CadObjectType.GroupText, "*TEXT")
            ' GroupText and GroupBem get only patterns here. The nine dimension kinds have no
            ' element name of their own, so GetElementTypeName(BemRadial) returns "".
            m_elementTypeNames.Add(CadObjectType.GroupBem, "*DIMENSION")

        End If

        Return False

    End Function


    ''' <summary>
    ''' Returns an empty string for kinds not listed, None among them.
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

        ' Unlike the element table, this one has no entry for None or for GroupCircle, so
        ' GetEntityTypeName returns "" for both. Each of the nine dimension kinds gets its own
        ' class name here.
        If IsNothing(m_entityTypeNames) Then

            m_entityTypeNames = New Dictionary(Of CadObjectType, String)

            m_entityTypeNames.Add(CadObjectType.BlockRef, "AcDbBlockReference")
            m_entityTypeNames.Add(CadObjectType.Line, "AcDbLine")
            m_entityTypeNames.Add(CadObjectType.Polyline2D, "AcDb2dPolyline")           ' 3 / 4 dimesional
            m_entityTypeNames.Add(CadObjectType.Polyline, "AcDbPolyline")       ' 2 dimesional
            m_entityTypeNames.Add(CadObjectType.Polyline3D, "AcDb3dPolyline")       ' 3 dimesional
            m_entityTypeNames.Add(CadObjectType.Multiline, "AcDbMline")

            ' Group kinds map to wildcard patterns rather than single class names. These strings
            ' are never keys of the reverse table, so they cannot be turned back into a kind.
            m_entityTypeNames.Add(CadObjectType.GroupLine, "AcDb*line")
            m_entityTypeNames.Add(CadObjectType.GroupPolyline, "AcDb*Polyline")

            m_entityTypeNames.Add(CadObjectType.Hatch, "AcDbHatch")

            m_entityTypeNames.Add(CadObjectType.Point, "AcDbPoint")
            m_entityTypeNames.Add(CadObjectType.Circle, "AcDbCircle")
            m_entityTypeNames.Add(CadObjectType.Ellipse, "AcDbEllipse")
            m_entityTypeNames.Add(CadObjectType.Arc, "AcDbArc")

            m_entityTypeNames.Add(CadObjectType.Text, "AcDbText")
            m_entityTypeNames.Add(CadObjectType.MText, "AcDbMText")

            m_entityTypeNames.Add(CadObjectType.GroupText, "AcDb*Text")

            m_entityTypeNames.Add(CadObjectType.GroupBem, "AcDb*Dimension*")

            m_entityTypeNames.Add(CadObjectType.BemRadial, "AcDbRadialDimension")
            m_entityTypeNames.Add(CadObjectType.BemDiametric, "AcDbDiametricDimension")
            m_entityTypeNames.Add(CadObjectType.BemRadialLarge, "AcDbRadialDimensionLarge")
            m_entityTypeNames.Add(CadObjectType.BemArc, "AcDbArcDimension")
            m_entityTypeNames.Add(CadObjectType.BemRotated, "AcDbRotatedDimension")
            m_entityTypeNames.Add(CadObjectType.BemOrdinate, "AcDbOrdinateDimension")
            m_entityTypeNames.Add(CadObjectType.BemAligned, "AcDbAlignedDimension")
            m_entityTypeNames.Add(CadObjectType.BemLineAngular, "AcDb2LineAngularDimension")
            m_entityTypeNames.Add(CadObjectType.BemArcAngular, "AcDb3LineAngularDimension")

        End If

        Return False

    End Function

    ''' <summary>
    ''' The match is exact and case-sensitive, so "AcDbMline" matches but "AcDbMLine" does not.
    ''' Unknown names, including the patterns, give None. A name of Nothing throws, since
    ''' the dictionary does not accept a null key.
    ''' </summary>
    Public Function GetEntityNameType(ByVal entName As String) As CadObjectType

        Dim entType As CadObjectType = CadObjectType.None

        Call SetEntityNameTypes()

        If (m_entityNameTypes.ContainsKey(entName)) Then
            entType = m_entityNameTypes.Item(entName)
        End If

        Return entType

    End Function

    Private Function SetEntityNameTypes() As Boolean                ' TP ST 7

        If IsNothing(m_entityNameTypes) Then

            ' The reverse table holds exactly the concrete kinds of the class-name table and no
            ' group keys, so GetEntityNameType never yields a group kind. Every entry round-trips:
            ' "AcDb2dPolyline" gives Polyline2D, and GetEntityTypeName(Polyline2D) gives
            ' "AcDb2dPolyline" again.
            m_entityNameTypes = New Dictionary(Of String, CadObjectType)

            m_entityNameTypes.Add("AcDbBlockReference", CadObjectType.BlockRef)
            m_entityNameTypes.Add("AcDbLine", CadObjectType.Line)

            m_entityNameTypes.Add("AcDbPolyline", CadObjectType.Polyline)
            m_entityNameTypes.Add("AcDb2dPolyline", CadObjectType.Polyline2D)
            m_entityNameTypes.Add("AcDb3dPolyline", CadObjectType.Polyline3D)

            m_entityNameTypes.Add("AcDbMline", CadObjectType.Multiline)

            m_entityNameTypes.Add("AcDbHatch", CadObjectType.Hatch)

            m_entityNameTypes.Add("AcDbPoint", CadObjectType.Point)
            m_entityNameTypes.Add("AcDbCircle", CadObjectType.Circle)
            m_entityNameTypes.Add("AcDbEllipse", CadObjectType.Ellipse)
            m_entityNameTypes.Add("AcDbArc", CadObjectType.Arc)

            m_entityNameTypes.Add("AcDbText", CadObjectType.Text)
            m_entityNameTypes.Add("AcDbMText", CadObjectType.MText)

            m_entityNameTypes.Add("AcDbRadialDimension", CadObjectType.BemRadial)
            m_entityNameTypes.Add("AcDbDiametricDimension", CadObjectType.BemDiametric)
            m_entityNameTypes.Add("AcDbRadialDimensionLarge", CadObjectType.BemRadialLarge)
            m_entityNameTypes.Add("AcDbArcDimension", CadObjectType.BemArc)
            m_entityNameTypes.Add("AcDbRotatedDimension", CadObjectType.BemRotated)
            m_entityNameTypes.Add("AcDbOrdinateDimension", CadObjectType.BemOrdinate)
            m_entityNameTypes.Add("AcDbAlignedDimension", CadObjectType.BemAligned)
            m_entityNameTypes.Add("AcDb2LineAngularDimension", CadObjectType.BemLineAngular)
            m_entityNameTypes.Add("AcDb3LineAngularDimension", CadObjectType.BemArcAngular)

        End If

        Return False

    End Function


    ''' <summary>
    ''' Returns True only when entTypeGroup is one of the five group keys and its list holds
    ''' entType. A kind is not a member of itself: IsEntityTypeInGroup(Line, Line) is False, while
    ''' IsEntityTypeInGroup(Polyline, GroupLine) is True.
    ''' </summary>
    Public Function IsEntityTypeInGroup(ByVal entType As CadObjectType, ByVal entTypeGroup As CadObjectType) As Boolean

        Dim isOk As Boolean = False

        Call SetEntityTypeGroups()

        If (m_entityTypeGroups.ContainsKey(entTypeGroup)) Then
            isOk = (m_entityTypeGroups.Item(entTypeGroup).Contains(entType))
        End If

        Return isOk

    End Function

    ''' <summary>
    ''' Without forcing, a kind that is not a group key gives Nothing, so callers of this overload
    ''' must check for it.
    ''' </summary>
    Public Function GetEntityTypesByGroup(ByVal entTypeGroup As CadObjectType) As List(Of CadObjectType)

        Return GetEntityTypesByGroup(entTypeGroup, False)

    End Function

    ''' <summary>
    ''' For a group key this returns the cached list itself, so changing the result changes the
    ''' group table. For a non-group kind with forceGroup set, it wraps the kind in a new one-item
    ''' list, so Circle gives {Circle}. In every other case it returns Nothing.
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
    ''' Scans every group in the dictionary's enumeration order and collects each key whose list
    ''' holds the kind. Polyline gives {GroupPolyline, GroupLine} and Multiline gives {GroupLine}. A
    ''' kind in no group, such as Hatch, gives an empty list, never Nothing.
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
    ''' Example: Line with entTypes {GroupLine, Text} gives GroupLine. If
    ''' nothing matches, the default value of CadObjectType is returned. entTypes must not be
    ''' Nothing.
    ''' </summary>
    Public Function GetEntityGroupByType(ByVal entType As CadObjectType, ByVal entTypes As List(Of CadObjectType)) As CadObjectType

        ' Assigning Nothing to an enum variable gives its zero default, which is what comes back
        ' when neither the direct check nor the group scan matches.
        Dim entTypeGroup As CadObjectType = Nothing, myObjType As CadObjectType
        Dim groupFound As Boolean = False

        Call SetEntityTypeGroups()

        ' A direct listing wins over any group. Polyline with entTypes {Polyline, GroupPolyline}
        ' returns Polyline without scanning the groups at all.
        If (entTypes.Contains(entType)) Then
            entTypeGroup = entType

        Else
            ' Trace for Multiline with entTypes {GroupPolyline, GroupLine}. GroupPolyline is
            ' listed, but its members Polyline2D, Polyline and Polyline3D lack Multiline, so it is
            ' passed over. GroupLine is listed and holds Multiline, so the result is GroupLine.
            ' The later groups are not in entTypes and change nothing.
            For Each myTypeGroup In m_entityTypeGroups

                myObjType = myTypeGroup.Key

                ' groupFound keeps the first match; later groups that also fit, such as
                ' GroupLine after GroupPolyline for a polyline, do not replace it.
                If (Not groupFound AndAlso entTypes.Contains(myObjType) AndAlso myTypeGroup.Value.Contains(entType)) Then
                    entTypeGroup = myObjType
                    groupFound = True
                End If

            Next

        End If

        Return entTypeGroup

    End Function

    ''' <summary>
    ''' Groups overlap: the three polyline kinds sit in both GroupPolyline and
    ''' GroupLine. Each group gets its own list instance, so the same kind is listed twice
    ''' rather than shared.
    ''' </summary>
    Private Function SetEntityTypeGroups() As Boolean                   ' TP ST 3

        ' Five groups are built. BlockRef and Hatch belong to none of them, so for those two kinds
        ' GetEntityGroupsByType returns an empty list and IsEntityTypeInGroup is always False.
        If IsNothing(m_entityTypeGroups) Then

            m_entityTypeGroups = New Dictionary(Of CadObjectType, List(Of CadObjectType))

            Dim entTypesOfGroup As List(Of CadObjectType) = Nothing


            entTypesOfGroup = New List(Of CadObjectType)        ' GroupPolyline
            entTypesOfGroup.Add(CadObjectType.Polyline2D)
            entTypesOfGroup.Add(CadObjectType.Polyline)
            entTypesOfGroup.Add(CadObjectType.Polyline3D)

            m_entityTypeGroups.Add(CadObjectType.GroupPolyline, entTypesOfGroup)


            ' GroupLine repeats the three polyline kinds and adds Line and Multiline, making it a
            ' superset of GroupPolyline.
            entTypesOfGroup = New List(Of CadObjectType)        ' GroupLine
            entTypesOfGroup.Add(CadObjectType.Polyline2D)
            entTypesOfGroup.Add(CadObjectType.Polyline)
            entTypesOfGroup.Add(CadObjectType.Polyline3D)
            entTypesOfGroup.Add(CadObjectType.Line)
            entTypesOfGroup.Add(CadObjectType.Multiline)

            m_entityTypeGroups.Add(CadObjectType.GroupLine, entTypesOfGroup)


            ' Only the two text kinds form this group, matching the "*TEXT" element pattern and
            ' the "AcDb*Text" class pattern given for GroupText.
            entTypesOfGroup = New List(Of CadObjectType)        ' GroupText
            entTypesOfGroup.Add(CadObjectType.Text)
            entTypesOfGroup.Add(CadObjectType.MText)

            m_entityTypeGroups.Add(CadObjectType.GroupText, entTypesOfGroup)


            ' Point is part of this group although the key names only circles, arcs and
            ' ellipses; the element pattern for this key lists POINT as well.
            entTypesOfGroup = New List(Of CadObjectType)        ' GroupCircle

            entTypesOfGroup.Add(CadObjectType.Circle)
            entTypesOfGroup.Add(CadObjectType.Arc)
            entTypesOfGroup.Add(CadObjectType.Ellipse)
            entTypesOfGroup.Add(CadObjectType.Point)

            m_entityTypeGroups.Add(CadObjectType.GroupCircle, entTypesOfGroup)


            ' GroupBem collects the same nine dimension kinds that have individual class names in
            ' both name tables, so every dimension kind returned by GetEntityNameType is a member
            ' of GroupBem.
            entTypesOfGroup = New List(Of CadObjectType)        ' GroupBem
            entTypesOfGroup.Add(CadObjectType.BemRadial)
            entTypesOfGroup.Add(CadObjectType.BemDiametric)
            entTypesOfGroup.Add(CadObjectType.BemRadialLarge)
            entTypesOfGroup.Add(CadObjectType.BemArc)

            entTypesOfGroup.Add(CadObjectType.BemRotated)
            entTypesOfGroup.Add(CadObjectType.BemOrdinate)
            entTypesOfGroup.Add(CadObjectType.BemAligned)

            entTypesOfGroup.Add(CadObjectType.BemLineAngular)
            entTypesOfGroup.Add(CadObjectType.BemArcAngular)

            m_entityTypeGroups.Add(CadObjectType.GroupBem, entTypesOfGroup)

        End If

        Return False

    End Function

End Class
