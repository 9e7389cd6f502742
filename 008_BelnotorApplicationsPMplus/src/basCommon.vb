' Helpers for Windows Forms combo boxes, plus small conversions and plotter lookups. Block and
' scale lists come from Def as dictionaries keyed by ID. They may gain an extra entry with a
' resource text: key -1 for blocks, 0 for scales. They are bound through a BindingSource, so each
' KeyValuePair shows its Value and yields its Key. SetComboBoxValue maps Nothing to -1, the key
' the fill helpers register as DeleteKeyValue. Most Boolean helpers return True only when an
' exception was caught.
Imports Belnotor.Applications.Controls

Module basCommon


    ''' <summary>
    ''' Empty input and any text CInt rejects, such as letters or values outside Integer range, both
    ''' give 0 through the error handler, so 0 cannot tell a parsed zero from a failure.
    ''' </summary>
    Public Function CIntVal(ByVal sVal As String) As Integer
        On Error GoTo L0
        If sVal = "" Or sVal = String.Empty Then
            CIntVal = 0
            Exit Function
        End If
        CIntVal = CInt(sVal)
        Exit Function
L0:
        CIntVal = 0
    End Function

    ''' <summary>
    ''' Returns -1 when val is not in the collection; matching uses the collection's own Contains
    ''' and IndexOf equality.
    ''' </summary>
    Public Function GetObjectCollectionItemIndex(ByVal col As ComboBox.ObjectCollection, ByVal val As Object) As Integer
        On Error Resume Next
        GetObjectCollectionItemIndex = -1

        If col.Contains(val) Then
            GetObjectCollectionItemIndex = col.IndexOf(val)
        End If

    End Function

    ''' <summary>
    ''' A value that is not found clears the selection instead of leaving the previous item
    ''' selected. No result is assigned, so the function returns False.
    ''' </summary>
    Public Function SelectCboItembyValue(ByVal cboObj As System.Windows.Forms.ComboBox, ByVal val As Object) As Boolean
        On Error Resume Next
        Dim itemIndex As Integer = -1

        itemIndex = GetObjectCollectionItemIndex(cboObj.Items, val)

        If itemIndex > -1 Then
            cboObj.SelectedIndex = itemIndex
        Else
            cboObj.SelectedItem = Nothing
        End If

    End Function

    ''' <summary>
    ''' With the empty default, a val that is not in the list leaves the text empty.
    ''' </summary>
    Public Function SelectCboTextValue(ByVal cboObj As System.Windows.Forms.ComboBox, ByVal val As String) As Boolean
        Return SelectCboTextValue(cboObj, val, String.Empty)
    End Function

    ''' <summary>
    ''' Sets the editable text, not the index. A val found in Items is shown. Otherwise a non-empty
    ''' default is added to Items once and shown. An empty val, or any exception, clears the text;
    ''' only the exception returns True.
    ''' </summary>
    Public Function SelectCboTextValue(ByVal cboObj As System.Windows.Forms.ComboBox, ByVal val As String, ByVal defaultValue As String) As Boolean
        Try
            If val <> String.Empty Then
                If cboObj.Items.Contains(val) Then
                    cboObj.Text = val
                Else
                    If defaultValue <> String.Empty And Not cboObj.Items.Contains(defaultValue) Then
                        cboObj.Items.Add(defaultValue)
                    End If
                    cboObj.Text = defaultValue
                End If
            Else
                cboObj.Text = Nothing
            End If
        Catch exc As Exception
            cboObj.Text = Nothing
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Only lowercase "mm" becomes the .NET month specifier: "dd.mm.yyyy" gives "dd.MM.yyyy", and a
    ''' minutes field "hh:mm" also becomes "hh:MM".
    ''' </summary>
    Public Function GetDateFormatString(ByVal inFormat As String) As String
        On Error Resume Next
        GetDateFormatString = inFormat
        GetDateFormatString = Replace(inFormat, "mm", "MM")

    End Function


    ''' <summary>
    ''' Each of the three block types gets key -1 with a resource text. If Def fails, or Add throws
    ''' because key -1 already exists, the result is Nothing, which callers must check before
    ''' binding.
    ''' </summary>
    Public Function GetBlockItemList(ByVal blkTyp As Data.DefData.BlockTyp) As Dictionary(Of Integer, String)

        Dim bItems As Dictionary(Of Integer, String) = Nothing

        Try
            bItems = Def.GetBlockDictionaryByTypenId(blkTyp, String.Empty, True)
            Select Case blkTyp
                Case Data.DefData.BlockTyp.ZeichnungsBlock
                    bItems.Add(-1, GetResStringByTag("3202"))
                Case Data.DefData.BlockTyp.SymbolBlock
                    bItems.Add(-1, GetResStringByTag("3204"))
                Case Data.DefData.BlockTyp.Planbox
                    bItems.Add(-1, GetResStringByTag("3207"))
            End Select

        Catch exc As Exception
            bItems = Nothing
        End Try

        Return bItems

    End Function

    Public Function FillBlockComboBox(ByVal cbBlock As Controls.ExtendedComboBox, ByVal blkTyp As Data.DefData.BlockTyp) As Boolean

        Dim bCol As System.Collections.Generic.Dictionary(Of Integer, String)

        FillBlockComboBox = False
        Try
            ' DataSource is cleared first because Windows Forms refuses to change Items while a
            ' data source is bound.
            cbBlock.DataSource = Nothing
            cbBlock.Items.Clear()
            bCol = Def.GetBlockDictionaryByTypenId(blkTyp, String.Empty, True)
            ' -1 is the key of the extra entry added below.
            cbBlock.DeleteKeyValue = -1
            Select Case blkTyp
                Case Data.DefData.BlockTyp.ZeichnungsBlock
                    bCol.Add(-1, GetResStringByTag("3202"))
                Case Data.DefData.BlockTyp.SymbolBlock
                    bCol.Add(-1, GetResStringByTag("3204"))
                Case Data.DefData.BlockTyp.Planbox
                    bCol.Add(-1, GetResStringByTag("3207"))
            End Select

            ' ValueMember "Key" makes SelectedValue the ID, and DisplayMember "Value" shows the
            ' text.
            cbBlock.DataSource = New BindingSource(bCol, Nothing)
            cbBlock.ValueMember = "Key"
            cbBlock.DisplayMember = "Value"

        Catch exc As Exception
            FillBlockComboBox = True
        End Try

    End Function

    ''' <summary>
    ''' Grid-column form: same binding, but no -1 entry and no DeleteKeyValue.
    ''' </summary>
    Public Function FillBlockComboBox(ByVal cbBlock As extendedDataGridViewComboBoxColumn, ByVal blkTyp As Data.DefData.BlockTyp) As Boolean

        Dim bCol As System.Collections.Generic.Dictionary(Of Integer, String)

        FillBlockComboBox = False
        Try
            cbBlock.DataSource = Nothing
            cbBlock.Items.Clear()
            bCol = Def.GetBlockDictionaryByTypenId(blkTyp, String.Empty, True)

            cbBlock.DataSource = New BindingSource(bCol, Nothing)
            cbBlock.ValueMember = "Key"
            cbBlock.DisplayMember = "Value"

        Catch exc As Exception
            FillBlockComboBox = True
        End Try

    End Function

    ''' <summary>
    ''' Binds a prepared list, such as the result of GetBlockItemList, without first clearing an
    ''' existing DataSource or Items.
    ''' </summary>
    Public Function FillBlockComboBoxByItemList(ByVal cbBlock As Controls.ExtendedComboBox, _
                                                ByVal itemList As Generic.Dictionary(Of Integer, String)) As Boolean

        FillBlockComboBoxByItemList = False
        Try
            cbBlock.DeleteKeyValue = -1
            cbBlock.DataSource = New BindingSource(itemList, Nothing)
            cbBlock.ValueMember = "Key"
            cbBlock.DisplayMember = "Value"

        Catch exc As Exception
            FillBlockComboBoxByItemList = True
        End Try

    End Function

    Public Function FillMStabComboBox(ByVal cbMStab As Controls.ExtendedComboBox, ByVal borderItem As Boolean) As Boolean

        Dim sList As SortedList(Of Integer, String)
        FillMStabComboBox = False

        Try

            Def.SelectMassstabDV(String.Empty, False)
            sList = Def.GetMassstabSortedList(String.Empty, True)
            ' Key 0 is added only if Def did not supply it; SortedList keeps keys ascending, so 0
            ' precedes any positive scale key.
            If borderItem AndAlso Not sList.ContainsKey(0) Then
                sList.Add(0, GetResStringByTag("3400"))
            End If
            cbMStab.DataSource = Nothing
            cbMStab.Items.Clear()
            cbMStab.DataSource = New BindingSource(sList, Nothing)
            cbMStab.ValueMember = "Key"
            cbMStab.DisplayMember = "Value"
        Catch exc As Exception
            FillMStabComboBox = True
        End Try

    End Function

    ''' <summary>
    ''' The value passes through an Integer, so the Double result is whole: SelectedValue 2.6 gives
    ''' 3, and a default of 1.5 gives 2 because CInt rounds halves to even.
    ''' </summary>
    Public Function GetComboBoxValue(ByVal cbCtl As Controls.ExtendedComboBox, ByVal defaultValue As Double) As Double

        Dim val As Integer

        Try
            If cbCtl.SelectedValue Is Nothing Then
                val = CInt(defaultValue)
            Else
                val = CInt(Convert.ToDouble(cbCtl.SelectedValue))
            End If
        Catch exc As Exception
            val = CInt(defaultValue)
        End Try
        Return val

    End Function

    ''' <summary>
    ''' Returns the selected Key as text, not the displayed Value.
    ''' </summary>
    Public Function GetComboBoxText(ByVal cbCtl As Controls.ExtendedComboBox, ByVal defaultValue As String) As String

        Try
            If cbCtl.SelectedValue Is Nothing Then
                GetComboBoxText = defaultValue
            Else
                GetComboBoxText = CStr(cbCtl.SelectedValue)
            End If
        Catch exc As Exception
            GetComboBoxText = defaultValue
        End Try

    End Function

    Public Function GetComboBoxValue(ByVal cbCtl As Controls.ExtendedComboBox) As Integer

        Dim val As Integer

        Try
            If cbCtl.SelectedValue Is Nothing Then
                val = 0
            Else
                val = Convert.ToInt32(cbCtl.SelectedValue)
            End If
        Catch exc As Exception
            val = 0
        End Try
        Return val

    End Function

    ''' <summary>
    ''' Nothing selects key -1, the extra entry the block fills add.
    ''' </summary>
    Public Function SetComboBoxValue(ByVal cbCtl As Controls.ExtendedComboBox, ByVal cbValue As Object) As Boolean


        Try
            If cbValue Is Nothing Then
                cbCtl.SelectedValue = -1
            Else
                cbCtl.SelectedValue = cbValue
            End If
        Catch exc As Exception
            Return True
        End Try

    End Function

    ''' <summary>
    ''' InStrRev gives the 1-based position of the last backslash; used as a 0-based Substring
    ''' start, it skips that backslash. For "C:\a\b" the position is 5, so the result is "b". A
    ''' trailing backslash yields "", and text without a backslash is returned unchanged.
    ''' </summary>
    Public Function GetLastFolderName(ByVal totalFolder As String) As String
        GetLastFolderName = totalFolder
        Try
            Dim index As Integer
            index = InStrRev(totalFolder, "\")
            If index > 0 Then
                GetLastFolderName = totalFolder.Substring(index, totalFolder.Length - index)
            End If
        Catch
            GetLastFolderName = String.Empty
        End Try

    End Function

    Public Function AdjustDoubleBySnap(ByVal dblValue As Double, _
                                ByVal dblSnap As Double, _
                                ByVal positive As Boolean) As Double
        AdjustDoubleBySnap = dblValue
        Dim dblHelp As Double
        Try
            dblHelp = dblValue / dblSnap
            Dim iHelp As Long
            ' Convert.ToInt64 rounds to nearest, so a result above the quotient is stepped back to
            ' the floor. Value 8, snap 5: 1.6 rounds to 2 and becomes 1, giving 10 up or 5 down.
            ' Value -7: -1.4 rounds to -1 and becomes -2, giving -5 up or -10 down.
            iHelp = Convert.ToInt64(dblHelp)
            If iHelp <> dblHelp Then    ' NOTE: Value require adjustment
                If iHelp > dblHelp Then
                    iHelp = iHelp - 1
                End If
                If positive Then  ' NOTE: adjust UP only
                    AdjustDoubleBySnap = dblSnap * (iHelp + 1)
                Else     ' NOTE: adjust DOWN only
                    AdjustDoubleBySnap = dblSnap * iHelp
                End If
            Else     ' NOTE: keep current value
                AdjustDoubleBySnap = dblValue
            End If
        Catch
            AdjustDoubleBySnap = dblValue
        End Try

    End Function

    ''' <summary>
    ''' Returns Def.SelectPlotter's answer for a non-empty name; an empty name clears Def.Plotter.
    ''' </summary>
    Public Function GetPlotterOffset(ByVal plotter As String) As Boolean

        GetPlotterOffset = False
        Try
            If plotter <> String.Empty Then
                GetPlotterOffset = Def.SelectPlotter(plotter)
            Else
                Def.Plotter = Nothing
            End If

        Catch exc As Exception
            GetPlotterOffset = True
        End Try

    End Function

    ''' <summary>
    ''' Returns {OffsetX, OffsetY}, both zero for an empty name, no selected plotter, or an
    ''' exception; Def's selected plotter changes as a side effect.
    ''' </summary>
    Public Function GetPlotterOffsetValues(ByVal plotter As String) As Double()

        Dim offset(1) As Double

        Try
            If plotter <> String.Empty Then
                Def.SelectPlotter(plotter)
                If Def.Plotter Is Nothing Then
                    offset(0) = 0.0
                    offset(1) = 0.0
                Else
                    offset(0) = Def.Plotter.OffsetX
                    offset(1) = Def.Plotter.OffsetY
                End If
            Else
                offset(0) = 0.0
                offset(1) = 0.0
            End If
        Catch exc As Exception
            offset(0) = 0.0
            offset(1) = 0.0
        End Try

        Return offset

    End Function


End Module
