' Converts between the program's wrapper objects (blocks, polylines, texts, tables, attributes,
' viewports) and the extended data stored on AutoCAD objects under the application name "PMplus".
' Each instance binds one CAD object, found by handle or passed in, and keeps its extended data in
' memory as a dictionary of code/value pairs keyed by the code's text. The wrapper constructors
' fill that dictionary and write it at once. The Get...XDataValues methods read it back and
' rebuild wrappers, and the handle methods rewrite stored references. Reads go through
' GetXDataValues, which replaces the dictionary, and writes go through SetXDataValues, which emits
' a three-item header and then each pair; the loading and writing Boolean methods return False on
' success and True on failure.
Imports System.Collections.Generic
Imports System.Runtime.InteropServices.Marshal
Imports Autodesk.AutoCAD.Interop.Common

''' <summary>
''' Klasse CXData
''' Wandeln von CAD-Objekten in ReW-Objekte
''' </summary>
Public Class CXData

    ''' <summary>
    ''' Each code is stored as the code item of an XData pair and serves as its dictionary key in
    ''' decimal text, e.g. Parent as "1".
    ''' </summary>
    Public Enum EEDType
        None = -1

        ''' <summary>
        ''' 0 is also the default data-type number written as the first header value, so with that
        ''' default the header pair reads back under this code.
        ''' </summary>
        ObjektTyp = 0

        'Stempel, Nordpfeil, Legende
        Parent = 1

        Stempel = 8
        Nordpfeil = 9
        Legende = 14
        Koordinatensymbol = 10
        Koordinatenrahmen = 11
        Koordinatentexte = 13

        StempelDbId = 81        'Blkinfo: Stempel
        NordpfeilDbId = 91      'Blkinfo: Nordpfeil
        LegendeDbId = 71        'Blkinfo: Legende

        'Viewport
        AFenster = 2
        ''' <summary>
        ''' AFensterTyp, PlanUmrandung and AttributSperre hold the text "1" or "0", which the
        ''' getters compare against "1".
        ''' </summary>
        AFensterTyp = 21
        PlanUmrandung = 22

        KartenName = 120
        AFensterName = 121
        KartenNr = 122

        AttributSperre = 181

        'normale Polylinie
        Rahmen = 5
        Blattrand = 6
        Faltmarken = 7

        PlanModell = 3
        TextModell = 4
        PlanLayout = 16
        Ubersichtsfenster = 26
        KarteModell = 15

        LegendenElement = 190
        LegendenTabelle = 200
        LegendenSymbol = 201
        LegendenSymbolText = 202
        LegendenBeschriftung = 203
        LegendenUmrandung = 204

        LegendenContext = 240   ' "S" 
        LegendenLayout = 241    ' "L" 
        LegendenEintrag = 242   ' Legendeneintrag

        LegendenVorlage = 250

        'Vorlage und angeklonte Texte/Symbole
        LegendenVorlageBereich = 251
        LegendenVorlagenAbbildung = 252
        LegendenVorlagenText = 253

        LegendenVorlagenTextTyp = 254

        ''' <summary>
        ''' Written as the object type by SetXDataToHiddenObj, whose items after the header are bare
        ''' handles rather than code/value pairs.
        ''' </summary>
        HiddenPoint = 999

        'Namen der Layout-Objekttypen (PObjectType, Backup)
        Seitenumrandung = Rahmen
        ''' <summary>
        ''' Aliases carry the number of the code they name, e.g. Marginrand is 6 like Blattrand, so
        ''' XData written under either name reads back under the same key "6".
        ''' </summary>
        Marginrand = Blattrand
        ModelPolyline = PlanModell
        'Standard-Rechteck einer Legendenvorlage (AddTemplateCorner)
        Standard = LegendenVorlageBereich
    End Enum

    ''' <summary>
    ''' Type codes of the coordinate objects, as EEDType.
    ''' </summary>
    Public Enum eedTypen
        Koordinatensymbol = EEDType.Koordinatensymbol
        Koordinatenrahmen = EEDType.Koordinatenrahmen
        Koordinatentexte = EEDType.Koordinatentexte
    End Enum

    ''' <summary>
    ''' Code of the viewport name pair, as EEDType.
    ''' </summary>
    Public Enum eedViewportNames
        PViewportName = EEDType.AFensterName
    End Enum

    ''' <summary>
    ''' Handle of the bound object; the getters also use it to construct the wrappers they return.
    ''' </summary>
    Private m_handle As String
    ''' <summary>
    ''' Object type written as the third header item; -1 is the default and is set again when a
    ''' wrapper constructor fails.
    ''' </summary>
    Private m_typeNr As Integer = -1
    ''' <summary>
    ''' Data-type number written as the second header item; GetXDataValues treats the pair whose
    ''' code equals it as the header, and the getters fill wrappers only when it is 0.
    ''' </summary>
    Private m_dataTypeNr As Integer = 0

    Private m_cadObject As AcadObject
    ''' <summary>
    ''' Keyed by the code's decimal text, with duplicates under "code_value"; stays Nothing until an
    ''' entry is added or the XData is loaded.
    ''' </summary>
    Private m_xdataList As Dictionary(Of String, CXValue)

    ''' <summary>
    ''' Binds the object without reading its XData; the dictionary is loaded on first use by a
    ''' getter or delete. If resolving or reading the handle throws, the object reference is cleared
    ''' and ObjectName returns an empty string.
    ''' </summary>
    Public Sub New(ByVal handle As String)
        Try
            m_cadObject = VbHandleToObject(handle)
            m_handle = m_cadObject.Handle
        Catch ex As Exception
            m_cadObject = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' When getXData is True the XData is loaded at once, so later reads use that snapshot instead
    ''' of loading on first use.
    ''' </summary>
    Public Sub New(ByVal handle As String, ByVal getXData As Boolean)
        Try
            m_cadObject = VbHandleToObject(handle)
            m_handle = m_cadObject.Handle
            If getXData Then
                GetXDataValues()
            End If
        Catch ex As Exception
            m_cadObject = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads the XData and, only when a Parent entry (code 1) exists, replaces it with a new pair
    ''' whose value is replaceRef and writes the whole list back; without a Parent entry the stored
    ''' XData is left untouched.
    ''' </summary>
    Public Sub New(ByVal handle As String, ByVal replaceRef As String)
        Try
            m_cadObject = VbHandleToObject(handle)
            m_handle = m_cadObject.Handle
            GetXDataValues()
            If m_xdataList.ContainsKey(CInt(EEDType.Parent).ToString) Then
                Dim xValue As CXValue = m_xdataList(CInt(EEDType.Parent).ToString)
                xValue = New CXValue
                xValue.XType = 1
                xValue.XValue = replaceRef
                m_xdataList(CInt(EEDType.Parent).ToString) = xValue
                SetXDataValues()
            End If
        Catch ex As Exception
            m_cadObject = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Sets the header numbers without reading or writing; they become the header on the next write
    ''' and the data type used to recognise the header on the next read.
    ''' </summary>
    Public Sub New(ByVal handle As String, ByVal typeNr As EEDType, ByVal dataTypeNr As Integer)
        Try
            m_cadObject = VbHandleToObject(handle)
            m_handle = m_cadObject.Handle
            m_typeNr = typeNr
            m_dataTypeNr = dataTypeNr
        Catch ex As Exception
            m_cadObject = Nothing
        End Try
    End Sub

    Public Sub New(ByVal cadObject As AcadObject)
        Try
            m_cadObject = cadObject
            m_handle = m_cadObject.Handle
        Catch ex As Exception
            m_cadObject = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Like the object constructor, but presets the header numbers used by the next read and write.
    ''' </summary>
    Public Sub New(ByVal cadObject As AcadObject, ByVal typeNr As EEDType, ByVal dataTypeNr As Integer)
        Try
            m_cadObject = cadObject
            m_handle = m_cadObject.Handle
            m_typeNr = typeNr
            m_dataTypeNr = dataTypeNr
        Catch ex As Exception
            m_cadObject = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds the pair list from a block wrapper and writes it through SetXDataValues. Parent is
    ''' always added, even when empty, and the viewport reference only when set. The database id
    ''' goes under the code matching the block type, e.g. a Stempel (8) stores its id under 81,
    ''' while legend symbols carry context, item and layout instead.
    ''' </summary>
    Public Sub New(ByVal blkObject As CBlock)
        Try
            '--- Block
            m_handle = blkObject.Handle
            m_cadObject = VbHandleToObject(m_handle)
            m_typeNr = blkObject.EEDType
            AddXDataItem(EEDType.Parent, blkObject.ParentRef)
            If Not blkObject.ViewportRef = String.Empty Then
                AddXDataItem(EEDType.AFenster, blkObject.ViewportRef)
            End If
            Select Case blkObject.EEDType
                Case EEDType.Stempel
                    AddXDataItem(EEDType.StempelDbId, blkObject.DbId)
                Case EEDType.Nordpfeil
                    AddXDataItem(EEDType.NordpfeilDbId, blkObject.DbId)
                Case EEDType.Legende
                    AddXDataItem(EEDType.LegendeDbId, blkObject.DbId)
                Case EEDType.LegendenSymbol
                    AddXDataItem(EEDType.LegendenContext, blkObject.LegendenContext)
                    AddXDataItem(EEDType.LegendenEintrag, blkObject.LegendenItem)
                    AddXDataItem(EEDType.LegendenLayout, blkObject.LegendenLayout)
            End Select
            ' Stored as text so GetBlockXDataValues can compare it with "1".
            If blkObject.AttLocked Then
                AddXDataItem(EEDType.AttributSperre, "1")
            Else
                AddXDataItem(EEDType.AttributSperre, "0")
            End If
            SetXDataValues()
        Catch ex As Exception
            ' Any failure, including a failed write, marks the instance with type -1.
            m_typeNr = -1
        End Try
    End Sub

    ''' <summary>
    ''' After Parent and the optional viewport, the extra entries depend on the polyline type; empty
    ''' strings and a map number of zero or less are not stored, so reading them back leaves the
    ''' wrapper's own defaults.
    ''' </summary>
    Public Sub New(ByVal polObject As CPolyline)
        Try
            '--- Polyline
            m_handle = polObject.Handle
            m_cadObject = VbHandleToObject(m_handle)
            m_typeNr = polObject.EEDType
            AddXDataItem(EEDType.Parent, polObject.ParentRef)
            If Not polObject.ViewportRef = String.Empty Then
                AddXDataItem(EEDType.AFenster, polObject.ViewportRef)
            End If

            Select Case polObject.EEDType
                Case EEDType.PlanModell
                    If Not polObject.TextRef = String.Empty Then
                        AddXDataItem(EEDType.TextModell, polObject.TextRef)
                    End If
                Case EEDType.KarteModell
                    If Not polObject.Bezeichnung = String.Empty Then
                        AddXDataItem(EEDType.AFensterName, polObject.Bezeichnung)
                    End If
                    If Not polObject.MapName = String.Empty Then
                        AddXDataItem(EEDType.KartenName, polObject.MapName)
                    End If
                    If polObject.MapNr > 0 Then
                        AddXDataItem(EEDType.KartenNr, polObject.MapNr.ToString)
                    End If
                Case EEDType.PlanLayout
                    If Not polObject.SecondViewportRef = String.Empty Then
                        AddXDataItem(EEDType.Ubersichtsfenster, polObject.SecondViewportRef)
                    End If
            End Select
            SetXDataValues()
        Catch ex As Exception
            m_typeNr = -1
        End Try
    End Sub

    ''' <summary>
    ''' Only legend symbol texts (202) add the legend context, item and layout codes.
    ''' </summary>
    Public Sub New(ByVal txtObject As CText)
        Try
            m_handle = txtObject.Handle
            ' When the text carries no handle, it is taken from the MText handle, txtObject.Handle(True).
            If m_handle = String.Empty Then
                m_handle = txtObject.Handle(True)
            End If
            m_cadObject = VbHandleToObject(m_handle)
            m_typeNr = txtObject.EEDType
            AddXDataItem(EEDType.Parent, txtObject.ParentRef)
            If Not txtObject.ViewportRef = String.Empty Then
                AddXDataItem(EEDType.AFenster, txtObject.ViewportRef)
            End If
            If txtObject.EEDType = EEDType.LegendenSymbolText Then
                AddXDataItem(EEDType.LegendenContext, txtObject.LegendenContext)
                AddXDataItem(EEDType.LegendenEintrag, txtObject.LegendenItem)
                AddXDataItem(EEDType.LegendenLayout, txtObject.LegendenLayout)
            End If
            SetXDataValues()
        Catch ex As Exception
            m_typeNr = -1
        End Try
    End Sub

    ''' <summary>
    ''' Tables store just their definition name under 200, with no Parent or viewport entry.
    ''' </summary>
    Public Sub New(ByVal tableObject As CTable)
        Try
            m_handle = tableObject.Handle
            m_cadObject = VbHandleToObject(m_handle)
            m_typeNr = tableObject.EEDType
            AddXDataItem(EEDType.LegendenTabelle, tableObject.DefName)
            SetXDataValues()
        Catch ex As Exception
            m_typeNr = -1
        End Try
    End Sub

    ''' <summary>
    ''' Attributes store only their legend item type under 254.
    ''' </summary>
    Public Sub New(ByVal attribObject As CAttribute)
        Try
            m_handle = attribObject.Handle
            m_cadObject = VbHandleToObject(m_handle)
            m_typeNr = attribObject.EEDType
            AddXDataItem(EEDType.LegendenVorlagenTextTyp, attribObject.LegendenItemType)
            SetXDataValues()
        Catch ex As Exception
            m_typeNr = -1
        End Try
    End Sub

    ''' <summary>
    ''' Viewports are always written with type AFenster (2). The model polyline and text handles are
    ''' stored only when the wrapper holds a real polyline or text object, so GetViewportXDataValues
    ''' never meets an empty reference from here.
    ''' </summary>
    Public Sub New(ByVal vptObject As CViewport)
        Try
            m_handle = vptObject.Handle
            m_cadObject = VbHandleToObject(m_handle)
            m_typeNr = EEDType.AFenster
            AddXDataItem(EEDType.Parent, vptObject.ParentRef)
            AddXDataItem(EEDType.AFensterName, vptObject.PViewportName)
            If vptObject.Overview Then
                AddXDataItem(EEDType.AFensterTyp, "1")
            Else
                AddXDataItem(EEDType.AFensterTyp, "0")
            End If
            If vptObject.PlanBorder Then
                AddXDataItem(EEDType.PlanUmrandung, "1")
            Else
                AddXDataItem(EEDType.PlanUmrandung, "0")
            End If
            If (vptObject.PolylineModel IsNot Nothing) AndAlso (vptObject.PolylineModel.Polyline IsNot Nothing) Then
                AddXDataItem(EEDType.PlanModell, vptObject.PolylineModel.Handle)
            End If
            If (vptObject.TextModel IsNot Nothing) AndAlso (vptObject.TextModel.TextObj IsNot Nothing) Then
                AddXDataItem(EEDType.TextModell, vptObject.TextModel.Handle)
            End If
            SetXDataValues()
        Catch ex As Exception
            m_typeNr = -1
        End Try
    End Sub

    Public Property TypeNr() As Integer
        Get
            Return m_typeNr
        End Get
        Set(ByVal value As Integer)
            m_typeNr = value
        End Set
    End Property

    Public Property DataTypeNr() As Integer
        Get
            Return m_dataTypeNr
        End Get
        Set(ByVal value As Integer)
            m_dataTypeNr = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the live dictionary; changes made through it reach the CAD object only on the next
    ''' SetXDataValues.
    ''' </summary>
    Public Property XDataList() As Dictionary(Of String, CXValue)
        Get
            Return m_xdataList
        End Get
        Set(ByVal value As Dictionary(Of String, CXValue))
            m_xdataList = value
        End Set
    End Property

    Public ReadOnly Property ObjectName() As String
        Get
            Dim name As String = String.Empty
            If Not IsNothing(m_cadObject) Then
                name = m_cadObject.ObjectName
            End If
            Return name
        End Get
    End Property

    ''' <summary>
    ''' Adds without overwriting; see the four-argument overload for what happens on a duplicate
    ''' key.
    ''' </summary>
    Public Function AddXDataItem(ByVal xType As Integer, ByVal xValue As Object) As Boolean
        Return AddXDataItem(xType, xValue, xType.ToString, False)
    End Function

    ''' <summary>
    ''' Overwrites the pair stored under the code's key, or adds it when the key is absent.
    ''' </summary>
    Public Function UpdateXDataItem(ByVal xType As Integer, ByVal xValue As Object) As Boolean
        Return AddXDataItem(xType, xValue, xType.ToString, True)
    End Function

    Public Function AddXDataItem(ByVal xType As Integer, ByVal xValue As Object, ByVal xKey As String) As Boolean
        Return AddXDataItem(xType, xValue, xKey, False)
    End Function

    Public Function UpdateXDataItem(ByVal xType As Integer, ByVal xValue As Object, ByVal xKey As String) As Boolean
        Return AddXDataItem(xType, xValue, xKey, True)
    End Function

    ''' <summary>
    ''' Changes only the in-memory list; nothing reaches the CAD object until SetXDataValues. The
    ''' Try block never sets a result, so success returns False and an exception returns True.
    ''' </summary>
    Public Function AddXDataItem(ByVal xType As Integer, ByVal xValue As Object, ByVal xKey As String, ByVal updateValue As Boolean) As Boolean
        Try
            If m_xdataList Is Nothing Then
                m_xdataList = New Dictionary(Of String, CXValue)
            End If
            Dim xVal As New CXValue
            xVal.XType = xType
            xVal.XValue = xValue
            If Not m_xdataList.ContainsKey(xKey) Then
                m_xdataList.Add(xKey, xVal)
            Else
                If updateValue Then
                    m_xdataList(xKey) = xVal
                Else
                    ' A duplicate kept without updating goes under "key_value": adding code 1 with
                    ' "2A" when "1" exists stores it as "1_2A". If that composite key also exists,
                    ' or the value is Nothing, Add or ToString throws and the call returns True.
                    m_xdataList.Add(xKey & "_" & xVal.XValue.ToString, xVal)
                End If
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Converts each numeric code to its key text and defers to the string-list overload, which
    ''' also writes the result.
    ''' </summary>
    Public Function DeleteXDataItem(ByVal xKeys As List(Of Integer)) As Boolean
        Try
            Dim keys As List(Of String) = New List(Of String)
            For Each key As Integer In xKeys
                keys.Add(key.ToString)
            Next
            Return DeleteXDataItem(keys)
        Catch ex As Exception
            Return True
        End Try
    End Function

    Public Function DeleteXDataItem(ByVal xKey As Integer) As Boolean
        Try
            Dim keys As List(Of String) = New List(Of String)
            keys.Add(xKey.ToString)
            Return DeleteXDataItem(keys)
        Catch ex As Exception
            Return True
        End Try
    End Function

    Public Function DeleteXDataItem(ByVal xKey As String) As Boolean
        Try
            Dim keys As List(Of String) = New List(Of String)
            keys.Add(xKey)
            Return DeleteXDataItem(keys)
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Loads the XData when none is in memory, removes each listed key that exists and writes the
    ''' list back. Only exact keys go, so duplicates under "code_value" remain. If removal empties
    ''' the list, SetXDataValues writes nothing and returns True.
    ''' </summary>
    Public Function DeleteXDataItem(ByVal xKeys As List(Of String)) As Boolean
        Try
            If m_xdataList Is Nothing Then
                GetXDataValues()
            End If
            If Not m_xdataList Is Nothing Then
                For Each xKey As String In xKeys
                    If m_xdataList.ContainsKey(xKey) Then
                        m_xdataList.Remove(xKey)
                    End If
                Next
                Return SetXDataValues()
            Else
                Return True
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Removes every pair whose code and value both match, whatever its key, duplicates included.
    ''' Unlike the other overloads it changes only the in-memory list, so a later SetXDataValues is
    ''' needed to store the result. Returns the load's result when a load was needed, otherwise
    ''' False.
    ''' </summary>
    Public Function DeleteXDataItem(ByVal xTypeV As Integer, ByVal xValueV As String) As Boolean
        Dim deleteOK As Boolean = False
        Try
            If m_xdataList Is Nothing Then
                deleteOK = GetXDataValues()
            End If
            If Not m_xdataList Is Nothing Then
                Dim xValue As New CXValue
                ' Iterating a copy of the keys lets entries be removed inside the loop.
                For Each xKey As String In New List(Of String)(m_xdataList.Keys)
                    xValue = m_xdataList(xKey)
                    If (xValue.XType = xTypeV) And (xValue.XValue = xValueV) Then
                        m_xdataList.Remove(xKey)
                    End If
                Next
            Else
                deleteOK = True
            End If
        Catch ex As Exception
            deleteOK = True
        End Try
        Return deleteOK
    End Function

    ''' <summary>
    ''' Returns -1 when the code is absent or its value does not convert: "12" gives 12, "abc" gives
    ''' -1. A stored -1 cannot be told apart from a missing one.
    ''' </summary>
    Public Function GetXDataIntValue(ByVal xKey As Integer) As Integer
        Dim retVal As Integer = -1
        Try
            Dim xValue As Object = GetXDataValue(xKey.ToString)
            If IsNothing(xValue) Then
                retVal = -1
            Else
                retVal = Convert.ToInt32(xValue)
            End If
        Catch ex As Exception
            retVal = -1
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Falls back to 0 for an absent or unconvertible value.
    ''' </summary>
    Public Function GetXDataDblValue(ByVal xKey As Integer) As Double
        Dim retVal As Double = 0
        Try
            Dim xValue As Object = GetXDataValue(xKey.ToString)
            If IsNothing(xValue) Then
                retVal = 0
            Else
                retVal = Convert.ToDouble(xValue)
            End If
        Catch ex As Exception
            retVal = 0
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Absent values give an empty string; anything else is converted with ToString.
    ''' </summary>
    Public Function GetXDataStrValue(ByVal xKey As Integer) As String
        Dim retVal As String = String.Empty
        Try
            Dim xValue As Object = GetXDataValue(xKey.ToString)
            If IsNothing(xValue) Then
                retVal = String.Empty
            Else
                retVal = xValue.ToString
            End If
        Catch ex As Exception
            retVal = String.Empty
        End Try
        Return retVal
    End Function

    Public Function GetXDataValue(ByVal xKey As Integer) As Object
        Return GetXDataValue(xKey.ToString)
    End Function

    ''' <summary>
    ''' Reloads from the CAD object when the dictionary is Nothing or empty, so for an object
    ''' without XData every call reads again. Only the entry under the plain code key is returned;
    ''' duplicates under "code_value" are reached through GetXDataValues(Integer).
    ''' </summary>
    Public Function GetXDataValue(ByVal xKey As String) As Object
        Dim xVal As Object = Nothing
        Try
            If m_xdataList Is Nothing Then
                GetXDataValues()
            ElseIf m_xdataList.Count = 0 Then
                GetXDataValues()
            End If
            If Not m_xdataList Is Nothing Then
                If m_xdataList.ContainsKey(xKey) Then
                    xVal = m_xdataList(xKey).XValue
                End If
            End If
            Return xVal
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Collects the values of all pairs with the given code, duplicates included, in dictionary
    ''' order. Returns an empty list when none match and Nothing on error.
    ''' </summary>
    Public Function GetXDataValues(ByVal xKey As Integer) As List(Of String)
        Dim values As New List(Of String)
        Try
            If m_xdataList Is Nothing Then
                GetXDataValues()
            ElseIf m_xdataList.Count = 0 Then
                GetXDataValues()
            End If
            If Not m_xdataList Is Nothing Then
                For Each xData As CXValue In m_xdataList.Values
                    If xData.XType = xKey Then
                        values.Add(xData.XValue)
                    End If
                Next
            End If
        Catch ex As Exception
            values = Nothing
        End Try
        Return values
    End Function

    ''' <summary>
    ''' Rebuilds the dictionary from the object's "PMplus" XData, discarding any unsaved in-memory
    ''' changes. Index 0 holds the application name and is skipped; the remaining items alternate
    ''' between a code and its value. Returns False after a read, and True when the object has no
    ''' such XData or on error.
    ''' </summary>
    Public Function GetXDataValues() As Boolean
        Try
            Dim appList As Object = Nothing
            Dim valueList As Object = Nothing
            m_cadObject.GetXData("PMplus", appList, valueList)
            m_xdataList = New Dictionary(Of String, CXValue)
            If Not valueList Is Nothing Then
                Dim i As Integer = 0
                Dim flagData As Boolean = False
                Dim xValue As New CXValue
                For Each item In valueList
                    If i > 0 Then
                        If Not flagData Then
                            xValue = New CXValue
                            xValue.XType = Convert.ToInt32(valueList(i))
                            flagData = True
                        Else
                            If Not xValue Is Nothing Then
                                ' The pair whose code equals m_dataTypeNr sets the type instead of
                                ' becoming an entry: with data type 0, the items "PMplus", 0, "5",
                                ' 1, "2A" give type 5 and an entry "1" holding "2A". If the stored
                                ' data type were 3 while m_dataTypeNr is 0, the header would
                                ' become an entry under "3". A later pair with the same code also
                                ' overwrites the type.
                                If xValue.XType = m_dataTypeNr Then
                                    m_typeNr = Convert.ToInt32(valueList(i))
                                Else
                                    xValue.XValue = valueList(i)
                                    If Not m_xdataList.ContainsKey(xValue.XType.ToString) Then
                                        m_xdataList.Add(xValue.XType.ToString, xValue)
                                    Else
                                        ' Duplicates mirror AddXDataItem's "code_value" keys; a
                                        ' third identical code/value pair makes Add throw, ending
                                        ' the read with True and a partly filled dictionary.
                                        m_xdataList.Add(xValue.XType.ToString & "_" & xValue.XValue.ToString, xValue)
                                    End If
                                End If
                            End If
                            flagData = False
                        End If
                    End If
                    i += 1
                Next
            Else
                Return True
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Writes only the three header items, with no entries: the application name as group code
    ''' 1001, the data type as a 32-bit integer (1071) and the object type as a string (1000).
    ''' </summary>
    Public Function SetAppXDataValues() As Boolean
        Try
            Dim xDataType(2) As Short
            Dim xDataValue(2) As Object
            xDataType(0) = 1001 : xDataValue(0) = "PMplus"
            xDataType(1) = 1071 : xDataValue(1) = m_dataTypeNr
            xDataType(2) = 1000 : xDataValue(2) = m_typeNr

            m_cadObject.SetXData(xDataType, xDataValue)
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Writes the header followed by each entry as a 1071 code item and a value item. The value is
    ''' tagged 1005 (database handle) for reference codes and 1000 (string) otherwise. Returns False
    ''' after writing; an empty or missing dictionary writes nothing and returns True.
    ''' </summary>
    Public Function SetXDataValues() As Boolean
        Try
            If Not m_xdataList Is Nothing Then
                If m_xdataList.Count > 0 Then
                    ' The upper bound (Count + 1) * 2 gives 2 * Count + 3 items: with two entries
                    ' the bound is 6, indices 0 to 2 hold the header and 3 to 6 hold the two
                    ' pairs.
                    Dim valueListCount As Integer = (m_xdataList.Count + 1) * 2
                    Dim xDataType(valueListCount) As Short
                    Dim xDataValue(valueListCount) As Object
                    xDataType(0) = 1001 : xDataValue(0) = "PMplus"
                    xDataType(1) = 1071 : xDataValue(1) = m_dataTypeNr
                    xDataType(2) = 1000 : xDataValue(2) = m_typeNr
                    Dim k As Integer = 3
                    ' Pairs are written in dictionary enumeration order, which the reader turns
                    ' back into the same keys.
                    For Each xData As CXValue In m_xdataList.Values
                        xDataType(k) = 1071 : xDataValue(k) = xData.XType : k += 1
                        If IsRefXType(xData.XType) Then
                            xDataType(k) = 1005
                        Else
                            xDataType(k) = 1000
                        End If
                        xDataValue(k) = xData.XValue
                        k += 1
                    Next
                    m_cadObject.SetXData(xDataType, xDataValue)
                Else
                    Return True
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Codes 1 to 99 hold object handles, except the viewport type flag (21), the plan border
    ''' flag (22) and the three database ids (71, 81, 91). A new code below 100 that holds no
    ''' handle must be added to these exclusions. Otherwise it is written as 1005 and goes
    ''' through the handle replacement in UpdateXDataHandleValues and ReplaceXDataRefValues.
    ''' Codes from 100 up are always strings.
    ''' </summary>
    Private Function IsRefXType(ByVal typeVal As Integer) As Boolean
        If (typeVal > 0 And typeVal < 100 And typeVal <> EEDType.AFensterTyp And typeVal <> EEDType.PlanUmrandung _
            And typeVal <> EEDType.LegendeDbId And typeVal <> EEDType.StempelDbId And typeVal <> EEDType.NordpfeilDbId) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reloads the XData, then substitutes the mapped handle for each reference-coded entry found
    ''' in handleTrans, except entries equal to laytRef, which keep their value; the list is then
    ''' written back. Example: mapping "1F3" to "2A7" turns a Parent entry "1F3" into "2A7", while a
    ''' PlanUmrandung entry is skipped because 22 is not a reference code.
    ''' </summary>
    Public Function UpdateXDataHandleValues(ByVal handleTrans As Dictionary(Of String, String), ByVal laytRef As String) As Boolean
        Dim updateOK As Boolean = False
        Try
            updateOK = GetXDataValues()
            For Each xData As CXValue In m_xdataList.Values
                If IsRefXType(xData.XType) Then
                    Dim handle As String = xData.XValue.ToString
                    If Not handle = laytRef Then
                        If handleTrans.ContainsKey(handle) Then
                            ' CXValue is a reference type, so setting XValue on the enumerated
                            ' item updates the dictionary entry without changing the collection
                            ' during the loop.
                            xData.XValue = handleTrans(handle)
                        End If
                    End If
                End If
            Next
            ' The load result is overwritten by the write result; an object without XData ends
            ' with an empty list, and SetXDataValues then returns True.
            updateOK = SetXDataValues()
        Catch ex As Exception
            updateOK = True
        End Try
        Return updateOK
    End Function

    ''' <summary>
    ''' Builds a polyline wrapper for this handle and fills it from the XData only when the data
    ''' type is 0; otherwise the wrapper is returned as constructed. Empty optional values are not
    ''' assigned, keeping the wrapper's defaults, and a map number that is not an integer throws and
    ''' makes the result Nothing.
    ''' </summary>
    Public Function GetPolylineXDataValues() As CPolyline
        Dim polObject As New CPolyline(m_handle)
        Try
            If m_xdataList Is Nothing Then
                GetXDataValues()
            End If
            If m_dataTypeNr = 0 Then
                polObject.ParentRef = GetXDataStrValue(EEDType.Parent)
                polObject.ViewportRef = GetXDataStrValue(EEDType.AFenster)
                polObject.EEDType = m_typeNr
                Select Case m_typeNr
                    Case EEDType.PlanModell
                        Dim textRef As String = String.Empty
                        textRef = GetXDataStrValue(EEDType.TextModell)
                        If Not textRef = String.Empty Then
                            polObject.TextRef = textRef
                        End If
                    Case EEDType.KarteModell
                        Dim bezeichnung As String = String.Empty
                        bezeichnung = GetXDataStrValue(EEDType.AFensterName)
                        If Not bezeichnung = String.Empty Then
                            polObject.Bezeichnung = bezeichnung
                        End If
                        Dim mapName As String = String.Empty
                        mapName = GetXDataStrValue(EEDType.KartenName)
                        If Not mapName = String.Empty Then
                            polObject.MapName = mapName
                        End If
                        Dim mapNr As String = String.Empty
                        mapNr = GetXDataStrValue(EEDType.KartenNr)
                        If Not mapNr = String.Empty Then
                            polObject.MapNr = Convert.ToInt32(mapNr)
                        End If
                    Case EEDType.PlanLayout
                        Dim secondVptRef As String = String.Empty
                        secondVptRef = GetXDataStrValue(EEDType.Ubersichtsfenster)
                        If Not secondVptRef = String.Empty Then
                            polObject.SecondViewportRef = secondVptRef
                        End If
                End Select
            End If
        Catch ex As Exception
            polObject = Nothing
        End Try
        Return polObject
    End Function

    ''' <summary>
    ''' Database ids come from the code matching the block type and are -1 when absent. The
    ''' attribute lock is True only for the exact text "1". Legend symbol codes written by the block
    ''' constructor are not read back.
    ''' </summary>
    Public Function GetBlockXDataValues() As CBlock
        Dim blkObject As New CBlock(m_handle)
        Try
            If m_xdataList Is Nothing Then
                GetXDataValues()
            End If
            If m_dataTypeNr = 0 Then
                blkObject.ParentRef = GetXDataStrValue(EEDType.Parent)
                blkObject.ViewportRef = GetXDataStrValue(EEDType.AFenster)
                blkObject.EEDType = m_typeNr
                Select Case m_typeNr
                    Case EEDType.Stempel
                        blkObject.DbId = GetXDataIntValue(EEDType.StempelDbId)
                    Case EEDType.Nordpfeil
                        blkObject.DbId = GetXDataIntValue(EEDType.NordpfeilDbId)
                    Case EEDType.Legende
                        blkObject.DbId = GetXDataIntValue(EEDType.LegendeDbId)
                End Select
                If GetXDataStrValue(EEDType.AttributSperre) = "1" Then
                    blkObject.AttLocked = True
                Else
                    blkObject.AttLocked = False
                End If
            End If
        Catch ex As Exception
            blkObject = Nothing
        End Try
        Return blkObject
    End Function

    ''' <summary>
    ''' Only the Parent and viewport references are restored; the type and legend codes are not read
    ''' back.
    ''' </summary>
    Public Function GetTextXDataValues() As CText
        Dim txtObject As New CText(m_handle)
        Try
            If m_xdataList Is Nothing Then
                GetXDataValues()
            End If
            If m_dataTypeNr = 0 Then
                txtObject.ParentRef = GetXDataStrValue(EEDType.Parent)
                txtObject.ViewportRef = GetXDataStrValue(EEDType.AFenster)
            End If
        Catch ex As Exception
            txtObject = Nothing
        End Try
        Return txtObject
    End Function

    ''' <summary>
    ''' Restores the name and both flags, then follows the stored model polyline and text handles.
    ''' For each handle whose object still exists, a new CXData reads that object's XData and
    ''' attaches the rebuilt wrapper.
    ''' </summary>
    Public Function GetViewportXDataValues() As CViewport
        Dim vptObject As New CViewport(m_handle)
        Try
            If m_xdataList Is Nothing Then
                GetXDataValues()
            End If
            If m_dataTypeNr = 0 Then
                vptObject.ParentRef = GetXDataStrValue(EEDType.Parent)
                vptObject.PViewportName = GetXDataStrValue(EEDType.AFensterName)
                If GetXDataStrValue(EEDType.AFensterTyp) = "1" Then
                    vptObject.Overview = True
                Else
                    vptObject.Overview = False
                End If
                If GetXDataStrValue(EEDType.PlanUmrandung) = "1" Then
                    vptObject.PlanBorder = True
                Else
                    vptObject.PlanBorder = False
                End If
                Dim getXData As CXData = Nothing
                Dim polyHandle As String = String.Empty
                polyHandle = GetXDataStrValue(EEDType.PlanModell)
                If Not polyHandle = String.Empty Then
                    If VbExistsHandleObject(polyHandle) Then
                        getXData = New CXData(polyHandle)
                        vptObject.PolylineModel = getXData.GetPolylineXDataValues
                        getXData = Nothing
                    Else
                        ' A handle whose object no longer exists is removed through
                        ' DeleteXDataItem, which also writes the list back, so the stale reference
                        ' is not met again.
                        DeleteXDataItem(EEDType.PlanModell)
                    End If
                End If
                Dim textHandle As String = String.Empty
                textHandle = GetXDataStrValue(EEDType.TextModell)
                If Not textHandle = String.Empty Then
                    If VbExistsHandleObject(textHandle) Then
                        getXData = New CXData(textHandle)
                        vptObject.TextModel = getXData.GetTextXDataValues
                        getXData = Nothing
                    Else
                        DeleteXDataItem(EEDType.TextModell)
                    End If
                End If
            End If
        Catch ex As Exception
            vptObject = Nothing
        End Try
        Return vptObject
    End Function

    ''' <summary>
    ''' Works like UpdateXDataHandleValues with no excluded handle: every reference-coded entry
    ''' whose value is a key of refList is replaced, and the list is written back.
    ''' </summary>
    Public Function ReplaceXDataRefValues(ByVal refList As Dictionary(Of String, String)) As Boolean
        Dim replaceOK As Boolean = False
        Try
            replaceOK = GetXDataValues()
            For Each xData As CXValue In m_xdataList.Values
                If IsRefXType(xData.XType) Then
                    Dim handle As String = xData.XValue.ToString
                    If refList.ContainsKey(handle) Then
                        xData.XValue = refList(handle)
                    End If
                End If
            Next
            replaceOK = SetXDataValues()
        Catch ex As Exception
            replaceOK = True
        End Try
        Return replaceOK
    End Function

    ''' <summary>
    ''' Writes a header with type HiddenPoint (999) followed by each handle as a 1005 item, with no
    ''' code items between them, so only GetXDataFromHiddenObj reads this layout. The in-memory
    ''' dictionary is left unchanged. Returns False on success and True on error.
    ''' </summary>
    Public Function SetXDataToHiddenObj(ByVal handleList As List(Of String)) As Boolean
        Dim setOK As Boolean = False
        Try
            ' The bound Count + 2 gives Count + 3 items: three header items plus one per handle,
            ' e.g. two handles fill indices 0 to 4.
            Dim valueListLength As Integer = handleList.Count + 2
            Dim xDataType(valueListLength) As Short
            Dim xDataValue(valueListLength) As Object
            xDataType(0) = 1001 : xDataValue(0) = "PMplus"
            xDataType(1) = 1071 : xDataValue(1) = m_dataTypeNr
            xDataType(2) = 1000 : xDataValue(2) = EEDType.HiddenPoint
            Dim k As Integer = 3
            For Each handle As String In handleList
                xDataType(k) = 1005
                xDataValue(k) = handle
                k += 1
            Next
            m_cadObject.SetXData(xDataType, xDataValue)
        Catch ex As Exception
            setOK = True
        End Try
        Return setOK
    End Function

    ''' <summary>
    ''' Returns every XData item as text, header included: two stored handles give five items, the
    ''' application name, the data type, "999" and then the handles, so the handles start at index
    ''' 3. Returns Nothing when the object has no such XData or on error.
    ''' </summary>
    Public Function GetXDataFromHiddenObj() As List(Of String)
        Dim handleList As New List(Of String)
        Try
            Dim appList As Object = Nothing
            Dim valueList As Object = Nothing
            m_cadObject.GetXData("PMplus", appList, valueList)
            If Not valueList Is Nothing Then
                Dim i As Integer = 0
                For Each item In valueList
                    Dim value As String = valueList(i).ToString
                    handleList.Add(value)
                    i += 1
                Next
            Else
                handleList = Nothing
            End If
        Catch ex As Exception
            handleList = Nothing
        End Try
        Return handleList
    End Function

End Class
