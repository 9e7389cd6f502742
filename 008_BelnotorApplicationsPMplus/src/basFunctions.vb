' Fills the program's combo boxes from two sources: plotter, plot style, layout and paper format
' lists read through the shared AcadObj, and resource text ranges passed to DataTools. It also
' reads numbers typed into text boxes and builds layout records that it shows in a list view.
' AddLayoutItems turns raw per-layout string lists into LayoutItem records keyed by layout handle,
' and FillLayoutList then displays them. Every Boolean function here returns True to report a
' failure and False on success. The On Error functions also show a message box before returning
' True.
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data
Imports Belnotor.Applications.Controls

Module basFunctions

#Region "Init Comboboxes"

    ''' <summary>
    ''' Each fill clears the box first, so calling it again replaces the list rather than appending
    ''' to it. Plotter names come from the dictionary values, and empty names are skipped.
    ''' </summary>
    Public Function FillPlotterListeToComboBox(ByVal cboObj As ExtendedComboBox) As Boolean
        On Error GoTo ErrorHandler

        Dim boolErr As Boolean = False
        Dim plotters As Dictionary(Of String, String)
        Dim i As String
        plotters = AcadObj.PlotterList()
        cboObj.Items.Clear()
        For Each i In plotters.Values
            If i <> String.Empty Then
                cboObj.Items.Add(i)
            End If
        Next

        ' Exit Function leaves the unassigned Boolean result at its default of False, which means
        ' success. Only the handler returns True.
        Exit Function

ErrorHandler:
        boolErr = True
        MsgBox("Fehler bei der Listenerstellung der Ausgabegeräte!", MsgBoxStyle.Critical, AppTitle)
        Return boolErr
    End Function

    Public Function FillPlotstilListeToComboBox(ByVal cboObj As ExtendedComboBox) As Boolean
        On Error GoTo ErrorHandler

        Dim boolErr As Boolean = False
        Dim plotStyles As List(Of String)
        Dim i As String
        cboObj.Items.Clear()
        plotStyles = AcadObj.PlotStyleList()
        For Each i In plotStyles
            cboObj.Items.Add(i)
        Next

        Exit Function
ErrorHandler:
        boolErr = True
        MsgBox("Fehler bei der Listenerstellung der Plotstiltabellen!", MsgBoxStyle.Critical, AppTitle)
        Return boolErr
    End Function

    ''' <summary>
    ''' Layout names are added in the order AcadObj.LayoutList returns them; nothing here sorts
    ''' them.
    ''' </summary>
    Public Function FillLayoutListeToComboBox(ByVal cboObj As ExtendedComboBox) As Boolean
        On Error GoTo ErrorHandler

        Dim boolErr As Boolean = False
        Dim layoutNames As List(Of String)
        Dim i As String
        layoutNames = AcadObj.LayoutList()
        cboObj.Items.Clear()
        For Each i In layoutNames
            cboObj.Items.Add(i)
        Next

        Exit Function
ErrorHandler:
        boolErr = True
        MsgBox("Fehler bei der Listenerstellung der Layouts!", MsgBoxStyle.Critical, AppTitle)
        Return boolErr
    End Function

    ''' <summary>
    ''' Passing String.Empty as the layout makes the main overload ask for the plotter's formats
    ''' without a layout.
    ''' </summary>
    Public Function FillFormatListeToComboBox(ByVal cboObj As ExtendedComboBox, ByVal plotter As String, ByVal labelCtl As System.Windows.Forms.Label) As Boolean
        Return FillFormatListeToComboBox(cboObj, plotter, String.Empty, labelCtl)
    End Function

    ''' <summary>
    ''' Re-enables the combo box and its optional label before filling it, so a control disabled
    ''' earlier becomes usable again even if the list comes back empty.
    ''' </summary>
    Public Function FillFormatListeToComboBox(ByVal cboObj As ExtendedComboBox, ByVal plotter As String, ByVal layoutName As String, ByVal labelCtl As System.Windows.Forms.Label) As Boolean
        On Error GoTo ErrorHandler

        Dim boolErr As Boolean = False
        Dim formats As List(Of String)
        Dim i As String
        cboObj.Items.Clear()
        cboObj.Enabled = True
        If Not labelCtl Is Nothing Then labelCtl.Enabled = True

        ' A non-empty layout name selects the two-argument PlotFormatListe overload; otherwise
        ' only the plotter is passed.
        If layoutName <> String.Empty Then
            formats = AcadObj.PlotFormatListe(plotter, layoutName)
        Else
            formats = AcadObj.PlotFormatListe(plotter)
        End If
        For Each i In formats
            cboObj.Items.Add(i)
        Next

        Exit Function
ErrorHandler:
        boolErr = True
        MsgBox("Fehler bei der Listenerstellung der Blattformate!", MsgBoxStyle.Critical, AppTitle)
        Return boolErr
    End Function

    ''' <summary>
    ''' Fills the box from resource entries 200 to 219 under the "att" key prefix, sorted or not as
    ''' requested. The DataTools result is passed through, and an exception returns True.
    ''' </summary>
    Function FillAttributeListeToComboBox(ByVal cboObj As ExtendedComboBox, ByVal resObj As Resource, ByVal sortItems As Boolean) As Boolean
        Dim rtnValue As Boolean = False

        Try
            If Not sortItems Then
                rtnValue = DataTools.FillListControlByResValues(resObj, 200, 219, "att", cboObj)
            Else
                rtnValue = DataTools.FillSortedListControlByResValues(resObj, 200, 219, "att", cboObj)
            End If

        Catch ex As Exception
            rtnValue = True
        End Try

        Return rtnValue
    End Function

    ''' <summary>
    ''' Builds the attribute names from the dictionary keys by dropping each key's first character
    ''' and upper-casing the rest, so a key "kTitle" gives "TITLE". Any failure returns Nothing,
    ''' including a Nothing dictionary or a zero-length key, where Substring(1) throws.
    ''' </summary>
    Function FillAttributeList(ByVal resObj As Resource) As List(Of String)
        Dim rtnValue As List(Of String) = Nothing
        Dim attributeDic As Dictionary(Of String, String)
        Dim resItem As String

        Try
            attributeDic = FillAttributeDictionary(resObj)
            rtnValue = New List(Of String)
            For Each resItem In attributeDic.Keys
                rtnValue.Add(resItem.Substring(1).ToUpper)
            Next

        Catch ex As Exception
            rtnValue = Nothing
        End Try

        Return rtnValue
    End Function

    ''' <summary>
    ''' Collects the 20 resource ids 200 to 219 into a list and reads them under the "att" prefix.
    ''' This is the same range FillAttributeListeToComboBox uses, so the list and the combo box hold
    ''' the same entries. An exception returns Nothing.
    ''' </summary>
    Function FillAttributeDictionary(ByVal resObj As Resource) As Dictionary(Of String, String)
        Dim rtnValue As Dictionary(Of String, String) = Nothing
        Dim k As List(Of Integer)
        Dim i As Integer

        Try
            k = New List(Of Integer)
            For i = 200 To 219
                k.Add(i)
            Next

            rtnValue = DataTools.FillDictionaryByResValues(resObj, k, "att")

        Catch ex As Exception
            rtnValue = Nothing
        End Try

        Return rtnValue
    End Function

    ''' <summary>
    ''' Alignment entries use the 15 resource ids 200 to 214 under the "pos" prefix. The return
    ''' convention matches the attribute fill.
    ''' </summary>
    Function FillAlignmentListeToComboBox(ByVal cboObj As ExtendedComboBox, ByVal resObj As Resource, ByVal sortItems As Boolean) As Boolean
        Dim rtnValue As Boolean = False

        Try
            If Not sortItems Then
                rtnValue = DataTools.FillListControlByResValues(resObj, 200, 214, "pos", cboObj)
            Else
                rtnValue = DataTools.FillSortedListControlByResValues(resObj, 200, 214, "pos", cboObj)
            End If

        Catch ex As Exception
            rtnValue = True
        End Try

        Return rtnValue
    End Function

    ''' <summary>
    ''' Paper units use only the two resource ids 200 and 201 under the "unit" prefix.
    ''' </summary>
    Function FillPaperUnitsListeToComboBox(ByVal cboObj As ExtendedComboBox, ByVal resObj As Resource, ByVal sortItems As Boolean) As Boolean
        Dim rtnValue As Boolean = False

        Try
            If Not sortItems Then
                rtnValue = DataTools.FillListControlByResValues(resObj, 200, 201, "unit", cboObj)
            Else
                rtnValue = DataTools.FillSortedListControlByResValues(resObj, 200, 201, "unit", cboObj)
            End If

        Catch ex As Exception
            rtnValue = True
        End Try

        Return rtnValue
    End Function

#End Region

#Region "access TextBox"

    Function GetDblValuebyTextBox(txtBox As ExtendedTextBox) As Double
        Try
            If txtBox.Text <> String.Empty Then
                Return Convert.ToDouble(txtBox.Text)
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Takes an Object and compares it with String.Empty through late binding. Any conversion
    ''' failure yields 0.
    ''' </summary>
    Function ConvertToDouble(txtValue As Object) As Double
        Dim rtnValue As Double = 0
        Try
            If txtValue <> String.Empty Then
                ' Commas become dots first, so "1,5" is parsed as "1.5". Parsing uses the
                ' invariant culture, so the dot is always the decimal separator.
                rtnValue = Convert.ToDouble(Replace(txtValue, ",", "."), System.Globalization.CultureInfo.InvariantCulture)
            End If
        Catch ex As Exception
            rtnValue = 0
        End Try

        Return rtnValue
    End Function

#End Region

#Region "Layout items"

    ''' <summary>
    ''' Each dictionary value is a positional list. Index 0 is the designation, 1 the size, 2 the
    ''' orientation ("0" gives textPortrait, anything else textLandscape), 3 the plotter, 4 the plot
    ''' style and 5 the selection flag ("0" gives False, anything else True). Entries after index 5
    ''' are ignored, and a shorter list leaves the remaining properties unset. Any exception
    ''' discards the whole result and returns Nothing.
    ''' </summary>
    Public Function AddLayoutItems(ByVal layoutDetailList As Dictionary(Of String, List(Of String)), ByVal textPortrait As String, ByVal textLandscape As String) As Dictionary(Of String, LayoutItem)
        Dim rtnList As Dictionary(Of String, LayoutItem)
        Dim layoutDetail As List(Of String)
        Dim layoutKey As String
        Dim itemIndex As Integer
        Dim layItem As LayoutItem
        Dim itemDetail As String

        Try
            rtnList = New Dictionary(Of String, LayoutItem)
            For Each layoutKey In layoutDetailList.Keys
                layoutDetail = layoutDetailList.Item(layoutKey)
                itemIndex = 0
                layItem = New LayoutItem
                ' The dictionary key becomes the item's Handle, and it is also reused as the key
                ' in the result dictionary.
                layItem.Handle = layoutKey

                For Each itemDetail In layoutDetail
                    Select Case itemIndex
                        Case 0 : layItem.Designation = itemDetail
                        Case 1 : layItem.Size = itemDetail
                        Case 2
                            If itemDetail = "0" Then
                                layItem.Alignment = textPortrait
                            Else
                                layItem.Alignment = textLandscape
                            End If
                        Case 3 : layItem.Plotter = itemDetail
                        Case 4 : layItem.Plotstyle = itemDetail
                        Case 5
                            If itemDetail = "0" Then
                                layItem.Select = False
                            Else
                                layItem.Select = True
                            End If
                    End Select

                    itemIndex += 1
                Next

                AddLayoutItem(rtnList, layoutKey, layItem)
            Next

        Catch ex As Exception
            rtnList = Nothing
        End Try

        Return rtnList

    End Function

    ''' <summary>
    ''' Inserts only when the key is new, so with a duplicate key the first item wins and the call
    ''' still returns False. It returns True only when an exception occurs, such as with a Nothing
    ''' dictionary.
    ''' </summary>
    Public Function AddLayoutItem(ByVal layoutList As Dictionary(Of String, LayoutItem), ByVal layoutKey As String, ByVal layItem As LayoutItem) As Boolean
        Dim rtnBool As Boolean = False

        Try
            If Not layoutList.ContainsKey(layoutKey) Then
                layoutList.Add(layoutKey, layItem)
            End If

        Catch ex As Exception
            rtnBool = True
        End Try

        Return rtnBool
    End Function

    ''' <summary>
    ''' Rebuilds the list view from the layout records. The columns are designation, size,
    ''' alignment, plotter and plot style, and the checkbox mirrors Select. Returns True on any
    ''' exception.
    ''' </summary>
    Public Function FillLayoutList(ByVal lvLayouts As ExtendedListView,
                                   ByVal layoutList As Dictionary(Of String, LayoutItem),
                                   ByVal cmsLayouts As System.Windows.Forms.ContextMenuStrip,
                                   ByVal textPortrait As String,
                                   ByVal textLandscape As String,
                                   ByVal sortItems As Boolean) As Boolean
        Dim rtnBool As Boolean = False
        Dim layItem As LayoutItem
        Dim layoutKey As String
        Dim newItem As System.Windows.Forms.ListViewItem

        Try
            ' Clears the custom sort and sets Sorting to None before the rows are added, so the
            ' rows go in in dictionary order and are sorted only on request at the end.
            lvLayouts.DeleteSorting()
            lvLayouts.Items.Clear()
            lvLayouts.Sorting = System.Windows.Forms.SortOrder.None
            If Not layoutList Is Nothing Then
                For Each layoutKey In layoutList.Keys
                    layItem = layoutList.Item(layoutKey)
                    newItem = lvLayouts.Items.Add(layItem.Designation)
                    ' The row Name holds the layout handle, which lets a row be matched back to
                    ' its dictionary entry.
                    newItem.Name = layoutKey
                    newItem.Checked = layItem.Select
                    newItem.SubItems.Add(layItem.Size)
                    newItem.SubItems.Add(layItem.Alignment)
                    ' The plotter column is left blank when the layout has no size, but the column
                    ' is still added so the later columns stay aligned.
                    If layItem.Size <> String.Empty Then
                        newItem.SubItems.Add(layItem.Plotter)
                    Else
                        newItem.SubItems.Add("")
                    End If
                    newItem.SubItems.Add(layItem.Plotstyle)
                Next
            End If

            ' The context menu is attached only when at least one row exists. An empty list keeps
            ' whatever menu it already had.
            If Not cmsLayouts Is Nothing AndAlso lvLayouts.Items.Count > 0 Then
                lvLayouts.ContextMenuStrip = cmsLayouts
            End If

            If sortItems Then lvLayouts.SortByColumnIndex(0, System.Windows.Forms.SortOrder.Ascending)
            ' Striping runs after the optional sort, so it covers the final row order.
            lvLayouts.AddStripColor()

        Catch ex As Exception
            rtnBool = True
        End Try

        Return rtnBool
    End Function

#End Region

End Module
