' Provides three helpers used alongside AutoCAD through its COM interop: a position holder that
' parses six text values into numbers, a wrapper around a named document selection set, and a
' builder that draws a table from a property-table data row and its item rows. CSelection and
' CTable both work through the shared AcadDoc document reference. A CSelection prepares its set in
' the constructor, can take a filter from GenerateSelectionFilterByItems, and is then filled by
' SelectObjects or AddObjectToSelectionSetByHandle. The Boolean-returning methods here return True
' when an error was caught and False on success.
Imports Belnotor.Applications.PMplus.Data.PMplusPropertiesDs
Imports Belnotor.Applications.PMplus.Data.PMplusPropertiesDsTableAdapters
Imports System.Collections.Generic

''' <summary>
''' Class for defining a Position
''' </summary>
Public Class CPosition

    ''' <summary>
    ''' Edges and size are stored independently: nothing keeps Right equal to Left plus Width. Each
    ''' value stays 0 unless the constructor or a property sets it.
    ''' </summary>
    Private m_top As Double
    Private m_bottom As Double
    Private m_left As Double
    Private m_right As Double
    Private m_width As Double
    Private m_height As Double

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Create new Instance
    ''' </summary>
    Public Sub New(ByVal leftValue As String, ByVal rightValue As String, ByVal topValue As String, ByVal bottomValue As String, ByVal widthValue As String, ByVal heightValue As String)
        ' An empty string skips conversion and leaves the field at 0. In Visual Basic a Nothing
        ' string compares equal to String.Empty, so Nothing is skipped too. Text that does not
        ' parse also becomes 0 through GetDblValuebyText, so a 0 cannot tell missing input from
        ' bad input.
        If leftValue <> String.Empty Then
            m_left = GetDblValuebyText(leftValue)
        End If
        If rightValue <> String.Empty Then
            m_right = GetDblValuebyText(rightValue)
        End If
        If topValue <> String.Empty Then
            m_top = GetDblValuebyText(topValue)
        End If
        If bottomValue <> String.Empty Then
            m_bottom = GetDblValuebyText(bottomValue)
        End If
        If widthValue <> String.Empty Then
            m_width = GetDblValuebyText(widthValue)
        End If
        If heightValue <> String.Empty Then
            m_height = GetDblValuebyText(heightValue)
        End If
    End Sub

    Property Top() As Double
        Get
            Return m_top
        End Get
        Set(ByVal Value As Double)
            m_top = Value
        End Set
    End Property

    Property Bottom() As Double
        Get
            Return m_bottom
        End Get
        Set(ByVal Value As Double)
            m_bottom = Value
        End Set
    End Property

    Property Left() As Double
        Get
            Return m_left
        End Get
        Set(ByVal Value As Double)
            m_left = Value
        End Set
    End Property

    Property Right() As Double
        Get
            Return m_right
        End Get
        Set(ByVal Value As Double)
            m_right = Value
        End Set
    End Property

    Property Width() As Double
        Get
            Return m_width
        End Get
        Set(ByVal Value As Double)
            m_width = Value
        End Set
    End Property

    Property Height() As Double
        Get
            Return m_height
        End Get
        Set(ByVal Value As Double)
            m_height = Value
        End Set
    End Property

    Private Function GetDblValuebyText(ByVal txtValue As String) As Double
        Try
            If txtValue <> String.Empty Then
                Return Convert.ToDouble(txtValue)
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try

    End Function

End Class

''' <summary>
''' Class for Handling Selection Sets in AutoCAD
''' </summary>
Public Class CSelection

    ''' <summary>
    ''' Set by InitSelectionSet during construction and stays Nothing if that fails, in which case
    ''' SelectObjects and AddObjectToSelectionSetByHandle report an error.
    ''' </summary>
    Private m_selectionSet As Autodesk.AutoCAD.Interop.AcadSelectionSet
    Private m_selectionName As String = String.Empty
    Private m_selectMode As SelectionMode = SelectionMode.None
    Private m_selectAc As Autodesk.AutoCAD.Interop.Common.AcSelect
    ''' <summary>
    ''' Parallel arrays of DXF group codes and matching values. When the type object is Nothing,
    ''' SelectObjects picks the unfiltered interop overloads.
    ''' </summary>
    Private m_filterTypeObject As Object = Nothing
    Private m_filterDataObject As Object = Nothing
    ''' <summary>
    ''' Depending on the mode, these are the window corner points, the polygon vertices or the
    ''' single pick point.
    ''' </summary>
    Private m_pointList As List(Of CKoordinate)

    Enum SelectionMode
        None
        Screen
        Polygon
        Point
    End Enum

    ''' <summary>
    ''' The other settings keep their defaults: mode None, no points and no filter. SelectObjects
    ''' then calls Select with only the default AcSelect value.
    ''' </summary>
    Public Sub New(ByVal selectionName As String)

        m_selectionName = selectionName
        InitSelectionSet()

    End Sub
    Public Sub New(ByVal selectionName As String, ByVal selectMode As SelectionMode, ByVal selectAc As Autodesk.AutoCAD.Interop.Common.AcSelect, ByVal pointList As List(Of CKoordinate), ByVal filterTypeObject As Object, ByVal filterDataObject As Object)

        m_selectionName = selectionName
        m_selectMode = selectMode
        m_selectAc = selectAc
        m_pointList = pointList
        m_filterDataObject = filterDataObject
        m_filterTypeObject = filterTypeObject
        ' The error flag from InitSelectionSet is ignored here. A failed init shows up only later,
        ' as a Nothing SelectionSet and True results.
        InitSelectionSet()

    End Sub

    Public Property SelectionSet() As Autodesk.AutoCAD.Interop.AcadSelectionSet
        Get
            Return m_selectionSet
        End Get
        Set(ByVal value As Autodesk.AutoCAD.Interop.AcadSelectionSet)
            m_selectionSet = value
        End Set
    End Property

    Public Property SelectionName() As String
        Get
            Return m_selectionName
        End Get
        Set(ByVal value As String)
            m_selectionName = value
        End Set
    End Property

    Public Property SelectMode() As SelectionMode
        Get
            Return m_selectMode
        End Get
        Set(ByVal value As SelectionMode)
            m_selectMode = value
        End Set
    End Property

    Public Property SelectAc() As Autodesk.AutoCAD.Interop.Common.AcSelect
        Get
            Return m_selectAc
        End Get
        Set(ByVal value As Autodesk.AutoCAD.Interop.Common.AcSelect)
            m_selectAc = value
        End Set
    End Property

    Public Property FilterTypeObject() As Object
        Get
            Return m_filterTypeObject
        End Get
        Set(ByVal value As Object)
            m_filterTypeObject = value
        End Set
    End Property

    Public Property FilterDataObject() As Object
        Get
            Return m_filterDataObject
        End Get
        Set(ByVal value As Object)
            m_filterDataObject = value
        End Set
    End Property

    Public Property PointList() As List(Of CKoordinate)
        Get
            Return m_pointList
        End Get
        Set(ByVal value As List(Of CKoordinate))
            m_pointList = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 both when the set is empty and when no set exists.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Dim value As Integer = 0
            If m_selectionSet IsNot Nothing Then
                value = m_selectionSet.Count
            End If
            Return value
        End Get
    End Property

    ''' <summary>
    ''' Builds the filter arrays in the dictionary's key order. For example, {0: "LINE", 8: "Walls"}
    ''' becomes types {0, 8} and data {"LINE", "Walls"}. Dictionary keys are unique, so each group
    ''' code appears once. An empty dictionary gives zero-length arrays that are still not Nothing,
    ''' so the filtered overloads get used. A Nothing dictionary throws before the fields change, so
    ''' the previous filter stays and True is returned.
    ''' </summary>
    Public Function GenerateSelectionFilterByItems(ByVal filterItems As Dictionary(Of Short, Object)) As Boolean
        Dim blnError As Boolean
        Dim arrTypes() As Int16
        Dim arrData() As Object

        Try
            ReDim arrTypes(filterItems.Count - 1)
            ReDim arrData(filterItems.Count - 1)
            Dim i As Integer = 0
            For Each pntdxftyp As Short In filterItems.Keys
                arrTypes(i) = pntdxftyp
                arrData(i) = filterItems.Item(pntdxftyp)
                i += 1
            Next
            m_filterTypeObject = arrTypes
            m_filterDataObject = arrData

        Catch ex As Exception
            blnError = True
        End Try
        Return blnError
    End Function

    Private Function InitSelectionSet() As Boolean
        Dim blnError As Boolean
        Try
            ' The name match ignores case. A set with a matching name is reused and cleared, so
            ' items from an earlier run do not carry over. Reusing it also avoids adding a second
            ' set under a name that is already taken.
            For Each pntselectionSet As Autodesk.AutoCAD.Interop.AcadSelectionSet In AcadDoc.SelectionSets
                If String.Compare(m_selectionName, pntselectionSet.Name, True) = 0 Then
                    m_selectionSet = pntselectionSet
                    m_selectionSet.Clear()
                End If
            Next
            If m_selectionSet Is Nothing Then
                m_selectionSet = AcadDoc.SelectionSets.Add(m_selectionName)
            End If
        Catch ex As Exception
            blnError = True
        End Try
        Return blnError
    End Function

    ''' <summary>
    ''' The call must come after construction, because the set is created there. The filter type
    ''' object decides between filtered and unfiltered calls, and the data object is passed as it
    ''' stands. A missing set or any exception from the interop call returns True.
    ''' </summary>
    Public Function SelectObjects() As Boolean
        Dim blnError As Boolean
        Try
            Dim vntPnt2 As Object = Nothing
            If m_selectionSet IsNot Nothing Then
                Select Case m_selectMode
                    Case SelectionMode.None
                        ' In None mode, whether a first point exists decides whether Select gets
                        ' corner points. If the list has only one point, the second corner comes
                        ' back as Nothing.
                        vntPnt2 = GetPointFromList(0)
                        If vntPnt2 Is Nothing Then
                            If m_filterTypeObject Is Nothing Then
                                m_selectionSet.Select(m_selectAc)
                            Else
                                m_selectionSet.Select(m_selectAc, , , m_filterTypeObject, m_filterDataObject)
                            End If
                        Else
                            If m_filterTypeObject Is Nothing Then
                                m_selectionSet.Select(m_selectAc, vntPnt2, GetPointFromList(1))
                            Else
                                m_selectionSet.Select(m_selectAc, vntPnt2, GetPointFromList(1), m_filterTypeObject, m_filterDataObject)
                            End If
                        End If

                    ' Screen mode lets the user pick interactively, so the point list and the
                    ' AcSelect value are not used.
                    Case SelectionMode.Screen
                        If m_filterTypeObject Is Nothing Then
                            m_selectionSet.SelectOnScreen()
                        Else
                            m_selectionSet.SelectOnScreen(m_filterTypeObject, m_filterDataObject)
                        End If

                    Case SelectionMode.Polygon
                        If m_filterTypeObject Is Nothing Then
                            ' With no points, GetPolygonFromList returns Nothing, and that Nothing
                            ' is what gets passed as the polygon.
                            m_selectionSet.SelectByPolygon(m_selectAc, GetPolygonFromList())
                        Else
                            m_selectionSet.SelectByPolygon(m_selectAc, GetPolygonFromList(), m_filterTypeObject, m_filterDataObject)
                        End If

                    Case SelectionMode.Point
                        If m_filterTypeObject Is Nothing Then
                            ' Only the first point of the list is used.
                            m_selectionSet.SelectAtPoint(GetPointFromList(0))
                        Else
                            m_selectionSet.SelectAtPoint(GetPointFromList(0), m_filterTypeObject, m_filterDataObject)
                        End If

                End Select
            Else
                blnError = True
            End If
        Catch ex As Exception
            blnError = True
        End Try
        Return blnError
    End Function

    ''' <summary>
    ''' HandleToObject resolves the handle string, and the entity goes into a one-element array
    ''' because AddItems takes an array. An unknown handle, or an object that is not an entity,
    ''' raises an exception and returns True.
    ''' </summary>
    Public Function AddObjectToSelectionSetByHandle(ByVal objectHandle As String) As Boolean
        Dim blnError As Boolean = False
        Try
            If m_selectionSet Is Nothing Then
                blnError = True
            Else
                Dim arrEntities(0) As Autodesk.AutoCAD.Interop.Common.AcadEntity
                Dim entity As Autodesk.AutoCAD.Interop.Common.AcadEntity = AcadDoc.HandleToObject(objectHandle)
                arrEntities(0) = entity
                m_selectionSet.AddItems(arrEntities)
            End If
        Catch ex As Exception
            blnError = True
        End Try
        Return blnError
    End Function

    ''' <summary>
    ''' Returns the point as a three-element Double array {X, Y, Z}, the form the interop calls take
    ''' as a point. An index equal to Count passes the check, but the list indexer then throws, and
    ''' the catch turns that into Nothing as well. So any index past the end, including 0 on an
    ''' empty list, yields Nothing.
    ''' </summary>
    Private Function GetPointFromList(ByVal pntNr As Int16) As Object
        Dim value As Object
        Dim coord As Belnotor.Applications.PMplus.CAD.CKoordinate
        Try
            If m_pointList IsNot Nothing Then
                If m_pointList.Count >= pntNr Then
                    coord = m_pointList(pntNr)
                    value = New Double() {coord.X, coord.Y, coord.Z}
                Else
                    value = Nothing
                End If
            Else
                value = Nothing
            End If
        Catch ex As Exception
            value = Nothing
        End Try
        Return value
    End Function

    Private Function GetPolygonFromList() As Object
        Dim value As Object
        Dim coord As Belnotor.Applications.PMplus.CAD.CKoordinate
        Dim arrValue() As Double
        Dim i As Integer

        Try
            If m_pointList IsNot Nothing Then
                If m_pointList.Count > 0 Then
                    ' Flattens the vertices into one array of 3 × Count values. For example,
                    ' (0,0,0) and (10,5,0) become {0, 0, 0, 10, 5, 0}.
                    ReDim arrValue(3 * m_pointList.Count - 1)
                    i = 0
                    For Each coord In m_pointList
                        arrValue(i) = coord.X
                        i = i + 1
                        arrValue(i) = coord.Y
                        i = i + 1
                        arrValue(i) = coord.Z
                        i = i + 1
                    Next
                    value = arrValue
                Else
                    value = Nothing
                End If
            Else
                value = Nothing
            End If
        Catch ex As Exception
            value = Nothing
        End Try
        Return value
    End Function

End Class

''' <summary>
''' Class for Handling Tables in AutoCAD
''' </summary>
Public Class CTable

    Private m_objId As Long
    Private m_handle As String
    Private m_tableObj As Autodesk.AutoCAD.Interop.Common.AcadTable
    Private m_eedType As CXData.EEDType
    Private m_parentRef As String = String.Empty
    Private m_defName As String = String.Empty

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Any failure while resolving the handle leaves m_tableObj as Nothing, so Handle then returns
    ''' an empty string.
    ''' </summary>
    Public Sub New(ByVal handle As String)
        Try
            m_tableObj = VbHandleToObject(handle)
        Catch ex As Exception
            m_tableObj = Nothing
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
    ''' Read from the live table object each time, so it changes whenever TableObj is replaced.
    ''' </summary>
    Public ReadOnly Property Handle() As String
        Get
            Dim value As String = String.Empty
            If m_tableObj IsNot Nothing Then
                value = m_tableObj.Handle
            End If
            Return value
        End Get
    End Property

    Public Property TableObj() As Autodesk.AutoCAD.Interop.Common.AcadTable
        Get
            Return m_tableObj
        End Get
        Set(ByVal value As Autodesk.AutoCAD.Interop.Common.AcadTable)
            m_tableObj = value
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

    Public Property ParentRef() As String
        Get
            Return m_parentRef
        End Get
        Set(ByVal value As String)
            m_parentRef = value
        End Set
    End Property

    Public Property DefName() As String
        Get
            Return m_defName
        End Get
        Set(ByVal value As String)
            m_defName = value
        End Set
    End Property

    Public Function AddTable(ByVal insertpoint As CKoordinate, ByVal tableData As PropertyTablesRow) As Boolean
        Dim modelspace As Boolean = True
        ' The overload below is called with the space that is currently active: model space or
        ' paper space.
        If AcadDoc.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace Then
            modelspace = True
        Else
            modelspace = False
        End If
        Return AddTable(insertpoint, tableData, modelspace)
    End Function

    Public Function AddTable(ByVal insertpoint As CKoordinate, ByVal tableData As PropertyTablesRow, ByVal modelSpace As Boolean) As Boolean
        Dim blnError As Boolean = False
        Dim comments As String = String.Empty

        Try
            ' Two rows are reserved for the headline and the header texts. Data rows are added
            ' only when Datalines is set. For example, NumberData 5 with Datalines gives 7 rows.
            ' Reserved rows that are not needed are deleted further down.
            Dim rowCount As Integer = 2
            If tableData.Datalines Then
                rowCount = rowCount + tableData.NumberData
            End If
            Dim width As Double = 0
            Dim columnCount As Integer = 0
            ' Only items with ItemColNo of 0 or more become columns. The average width is just the
            ' starting width, because each column is resized later. For example, widths 20, 30 and
            ' 40 give 3 columns of 30.
            For Each item As Data.PMplusPropertiesDs.PropertyTableItemsRow In tableData.GetPropertyTableItemsRows()
                If item.ItemColNo >= 0 Then
                    columnCount += 1
                    width = width + item.Width
                End If
            Next
            Dim columnWidth As Double = width / columnCount

            If modelSpace Then
                m_tableObj = AcadDoc.ModelSpace.AddTable(insertpoint.Point, rowCount, columnCount, tableData.DatalinesHeight, columnWidth)
            Else
                m_tableObj = AcadDoc.PaperSpace.AddTable(insertpoint.Point, rowCount, columnCount, tableData.DatalinesHeight, columnWidth)
            End If

            m_defName = tableData.Designation
            ' EEDType and DefName are set before CXData is built from this instance, so CXData
            ' sees them when it gets the object.
            If m_tableObj IsNot Nothing Then
                m_eedType = CXData.EEDType.LegendenTabelle
                Dim tableObject As New CXData(Me)
            End If
            Dim styleliste As List(Of String) = VbTextStyleListe()
            ' The comparer ignores case, so an item's style name matches whatever its case, and
            ' the style's own spelling is what gets applied. Two document styles whose names
            ' differ only in case make Add throw, and the whole table build then fails.
            Dim styleHashList As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each styleName As String In styleliste
                styleHashList.Add(styleName.ToUpper, styleName)
            Next

            ' The layer is added to the document before the table is assigned to it.
            If Not tableData.IsLayerNull Then
                AcadDoc.Layers.Add(tableData.Layer)
                m_tableObj.Layer = tableData.Layer
            End If
            If Not tableData.IsColorNull Then
                m_tableObj.Color = VbGetRgbColorByIndex(tableData.Color)
            End If

            ' rowIdx is the header-text row, or -1 when there is none. rowRawIdx is the first data
            ' row.
            Dim rowIdx As Integer = -1
            Dim rowRawIdx As Integer = 0
            Dim firstColItem As PropertyTableItemsRow = Nothing

            ' The sorted dictionary orders columns by ItemColNo rather than by item-row order. A
            ' repeated ItemColNo throws. If several items have -1, only the last one is kept as
            ' the headline item.
            Dim tableHashList As New SortedDictionary(Of Integer, PropertyTableItemsRow)
            For Each tableitem As Data.PMplusPropertiesDs.PropertyTableItemsRow In tableData.GetPropertyTableItemsRows()
                If tableitem.ItemColNo = -1 Then
                    firstColItem = tableitem
                Else
                    tableHashList.Add(tableitem.ItemColNo, tableitem)
                End If
            Next

            ' The rows are fixed here. With headline and header texts: row 0 is the headline, row
            ' 1 the header texts, and data starts at row 2. With a headline only: row 1 is deleted
            ' and data starts at row 1. With header texts only: row 0 is deleted, row 0 holds the
            ' header texts, and data starts at row 1. With neither: two rows are deleted and data
            ' starts at row 0.
            If tableData.Headline Then
                rowRawIdx = 1
                m_tableObj.SetRowHeight(0, tableData.HeadlineHeight)
                ' Only cell (0,0) of the headline is filled, using the text and format of the item
                ' with column number -1.
                If Not IsNothing(firstColItem) Then
                    If Not firstColItem.IsTextNull Then
                        m_tableObj.SetCellValue(0, 0, firstColItem.Text)
                    End If
                    m_tableObj.SetCellTextHeight(0, 0, firstColItem.HeaderHeight)
                    If styleHashList.ContainsKey(firstColItem.HeaderStyle) Then
                        m_tableObj.SetCellTextStyle(0, 0, styleHashList(firstColItem.HeaderStyle))
                    End If

                    m_tableObj.SetCellContentColor(0, 0, VbGetAcadAcCmColorByString(firstColItem.HeaderColor))
                End If
                If tableData.Headertexts Then
                    rowIdx = 1
                    rowRawIdx = 2
                Else
                    ' Delete header text row
                    m_tableObj.DeleteRows(1, 1)
                End If
            Else
                ' Delete first row
                m_tableObj.DeleteRows(0, 1)
                If tableData.Headertexts Then
                    rowIdx = 0
                    rowRawIdx = 1
                Else
                    ' Delete header text row
                    m_tableObj.DeleteRows(0, 1)
                End If
            End If
            If rowIdx >= 0 Then
                m_tableObj.SetRowHeight(rowIdx, tableData.HeadertextsHeight)
            End If

            ' The end index is inclusive. For example, rowRawIdx 2 with NumberData 5 covers rows 2
            ' to 6.
            Dim rowEndIdx As Integer = rowRawIdx + tableData.NumberData - 1

            Dim colIdx As Integer = 0
            Dim alignment As Short = -1
            For Each tableitem As PropertyTableItemsRow In tableHashList.Values
                ' colIdx counts positions in sorted order, so ItemColNo values 0, 2 and 5 map to
                ' table columns 0, 1 and 2.
                m_tableObj.SetColumnWidth(colIdx, tableitem.Width)

                If rowIdx >= 0 Then
                    'Schriftart:
                    If Not tableitem.IsTextNull Then
                        m_tableObj.SetCellValue(rowIdx, colIdx, tableitem.Text)
                    End If
                    m_tableObj.SetCellTextHeight(rowIdx, colIdx, tableitem.HeaderHeight)
                    If styleHashList.ContainsKey(tableitem.HeaderStyle) Then
                        m_tableObj.SetCellTextStyle(rowIdx, colIdx, styleHashList(tableitem.HeaderStyle))
                    End If
                    m_tableObj.SetCellContentColor(rowIdx, colIdx, VbGetAcadAcCmColorByString(tableitem.HeaderColor))

                    ' Stored alignments are offset by 5. Only results from 1 to 9 are applied,
                    ' which matches the range of AcCellAlignment. For example, 7 becomes 2. Any
                    ' other value leaves the cell's default alignment.
                    alignment = tableitem.HeaderAlignment - 5
                    If alignment > 0 And alignment < 10 Then
                        m_tableObj.SetCellAlignment(rowIdx, colIdx, tableitem.HeaderAlignment - 5)
                    End If
                End If

                If tableData.Datalines Then
                    For rIdx As Integer = rowRawIdx To rowEndIdx
                        m_tableObj.SetCellTextHeight(rIdx, colIdx, tableitem.DataHeight)
                        If styleHashList.ContainsKey(tableitem.DataStyle) Then
                            m_tableObj.SetCellTextStyle(rIdx, colIdx, styleHashList(tableitem.DataStyle))
                        End If
                        m_tableObj.SetCellContentColor(rIdx, colIdx, VbGetAcadAcCmColorByString(tableitem.DataColor))

                        alignment = tableitem.DataAlignment - 5
                        If alignment > 0 And alignment < 10 Then
                            m_tableObj.SetCellAlignment(rIdx, colIdx, tableitem.DataAlignment - 5)
                        End If
                        Dim datatype As Autodesk.AutoCAD.Interop.Common.AcValueDataType = Autodesk.AutoCAD.Interop.Common.AcValueDataType.acGeneral
                        Dim unittype As Autodesk.AutoCAD.Interop.Common.AcValueUnitType = Autodesk.AutoCAD.Interop.Common.AcValueUnitType.acUnitless
                        ' The data type is applied only when this call returns False, the value
                        ' this file's methods use for success.
                        If Not VbGetValueDataType(tableitem.DataDataType, datatype, unittype) Then
                            m_tableObj.SetCellDataType(rIdx, colIdx, datatype, unittype)
                        End If

                    Next
                End If
                colIdx += 1
            Next

        Catch ex As Exception
            ' The message box shows the error to the user before True is returned. Nothing here
            ' removes a table that was already created, so a partly formatted table can stay in
            ' the drawing.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            blnError = True
        End Try
        Return blnError
    End Function


End Class
