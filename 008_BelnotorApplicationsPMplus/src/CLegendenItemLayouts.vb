' Keeps a grid of legend layout cells, each shown as a button-style RadioButton in the supplied
' control collection and stored per row index, keyed by the control's name. AddItem creates a
' control and its cell, and DeleteItem, DeleteItems, MoveItem and UpdateItem change the rows.
' ShowItems rebuilds the size, position and caption of every control from m_cellData, so it has to
' run after an edit for the screen to match. When the widest row is wider than the available
' width, all cell widths are scaled down by one common factor. The Boolean methods return True on
' failure and False on success.
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Common.EntityProperties
Imports Belnotor.Applications.PMplus.Data

Public Class CLegendenItemLayouts
    Private m_prpData As PropertyData = Nothing
    ''' <summary>
    ''' key(1) = row index
    ''' key(2) = name of radiobutton
    ''' value = LayoutCell (Controls radiobutton, Celldatatype, Width)
    ''' </summary>
    ''' <remarks></remarks>
    Private m_cellData As New Dictionary(Of Integer, Dictionary(Of String, LayoutCell))
    ''' <summary>
    ''' Optional caption per display type; ShowItems falls back to the enum name when a type has no
    ''' entry here.
    ''' </summary>
    Private m_displTypeCaptions As New Dictionary(Of DisplayType, String)
    ''' <summary>
    ''' Label put before the cell width in each button caption; the constructor replaces it.
    ''' </summary>
    Private m_captionWidth As String = "Breite"
    Private m_ctlCol As Control.ControlCollection

    ''' <summary>
    ''' Available width for a row; ShowItems scales rows that are wider than this down to fit.
    ''' </summary>
    Private m_widthCtls As Integer = 250
    Private m_startPos As Point = New Point
    ''' <summary>
    ''' Scale factor for cell widths, recomputed at the start of every ShowItems; 1 means no
    ''' scaling.
    ''' </summary>
    Private m_widthFact As Double = 1
    ''' <summary>
    ''' Gap used both between neighbouring cells in a row and between rows.
    ''' </summary>
    Private m_spaceWidth As Integer = 1
    Private m_ctlHeight As Integer = 40

    Public Sub New(ByVal prpData As PropertyData, ByVal ctlCol As Control.ControlCollection, ByVal startPos As Point, _
                   ByVal widthCtls As Integer, ByVal ctlHeight As Integer, ByVal spaceWidth As Integer, ByVal captionWidth As String)
        m_prpData = prpData
        m_ctlCol = ctlCol
        m_startPos = startPos
        m_widthCtls = widthCtls
        m_spaceWidth = spaceWidth
        m_ctlHeight = ctlHeight
        m_captionWidth = captionWidth
    End Sub

    ''' <summary>
    ''' Disposes every cell's control but leaves the row and cell entries in m_cellData untouched;
    ''' returns True if a Dispose throws.
    ''' </summary>
    Public Function ClearLayoutCellItems() As Boolean
        Dim errvalue As Boolean = False
        Dim kvc As Dictionary(Of String, LayoutCell)
        Dim layCell As LayoutCell

        Try
            If Not IsNothing(m_cellData) Then
                For Each kvc In m_cellData.Values
                    For Each layCell In kvc.Values
                        If Not IsNothing(layCell.RbCtl) Then
                            layCell.RbCtl.Dispose()
                        End If
                    Next
                Next
            End If
        Catch
            errvalue = True
        End Try

        Return errvalue
    End Function

    'liefert die nächste laufende Nummer für die Control.Name (rbLDxx)
    Private Function GetNextNo() As Integer
        ' Takes the highest number after the four-character prefix of any existing name and adds
        ' one. For example, rbLD3 and rbLD7 give 8, and an empty grid gives 1; deleting the
        ' highest control lets its number be handed out again.
        Dim No As Integer = 0
        Dim kvc As Dictionary(Of String, LayoutCell)
        Dim kli As String

        For Each kvc In m_cellData.Values
            For Each kli In kvc.Keys
                Dim zahl As Integer = Convert.ToInt32(kli.Substring(4))
                If (zahl > No) Then
                    No = zahl
                End If
            Next
        Next
        No = No + 1
        Return No
    End Function

    ''' <summary>
    ''' fügt die CellItems in m_cellData ein und erzeugt das entsprechende RadioButton
    ''' </summary>
    ''' <param name="rowInx"></param>
    ''' <param name="cellDatatype"></param>
    ''' <param name="width"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AddItem(ByVal rowInx As Integer, ByVal cellDatatype As DisplayType, ByVal width As Integer) As LayoutCell
        ' The number is taken across all rows, so the name is unique in the whole grid and can
        ' serve as the cell key within its row.
        Dim btnName As String = "rbLD" & GetNextNo.ToString
        Dim layCell As LayoutCell
        Dim rbCtl As RadioButton

        ' Rows are created on first use, so row indices need not be contiguous; ShowItems sorts
        ' them by key.
        If Not m_cellData.ContainsKey(rowInx) Then
            Dim layRow As New Dictionary(Of String, LayoutCell)
            m_cellData.Add(rowInx, layRow)
        End If

        layCell = New LayoutCell
        rbCtl = New RadioButton
        rbCtl.Name = btnName
        ' Provisional size and position only; ShowItems sets the real width, height, location and
        ' caption.
        rbCtl.Size = New Size(10, m_ctlHeight)
        rbCtl.Location = m_startPos
        ' Button appearance makes each radio button look like a toggle button, while radio buttons
        ' in the same container still uncheck one another.
        rbCtl.Appearance = Appearance.Button
        rbCtl.AutoSize = False
        rbCtl.TextAlign = ContentAlignment.MiddleCenter
        ' Adding it to the collection puts the control on screen at once, at the start position,
        ' until ShowItems moves it.
        m_ctlCol.Add(rbCtl)

        layCell.RbCtl = rbCtl
        layCell.Width = width
        layCell.CellDatatype = cellDatatype

        m_cellData.Item(rowInx).Add(btnName, layCell)
        Return layCell
    End Function

    ''' <summary>
    ''' Löscht alle Einträge dewr Row in m_cellData
    ''' </summary>
    ''' <param name="rowInx"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteItems(ByVal rowInx As Integer) As Boolean
        ' An empty cell name makes DeleteItem dispose every control of the row and remove the
        ' whole row.
        Return DeleteItem(rowInx, String.Empty)
    End Function

    ''' <summary>
    ''' Löscht wenn celName <> String.empty nur den RbCtl-Eintrag 
    ''' und seine zugehörigen Values in m_cellData
    ''' sonst (celName = String.empty) alle Ctl und Values in m_cellData
    ''' </summary>
    ''' <param name="rowInx"></param>
    ''' <param name="celName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteItem(ByVal rowInx As Integer, ByVal celName As String) As Boolean
        Dim errvalue As Boolean = False
        Dim kvc As Dictionary(Of String, LayoutCell)
        Dim layCell As LayoutCell

        Try
            ' A row index that is not in m_cellData throws here, and the method returns True
            ' without changing anything.
            kvc = m_cellData.Item(rowInx)
            If (celName <> String.Empty) Then
                ' Disposing a WinForms control also removes it from the container it was added to.
                kvc.Item(celName).RbCtl.Dispose()
                m_cellData(rowInx).Remove(celName)
                ' A row left without cells is dropped, so ShowItems does not leave an empty line
                ' for it.
                If (m_cellData(rowInx).Count = 0) Then
                    m_cellData.Remove(rowInx)
                End If
            Else
                For Each layCell In kvc.Values
                    layCell.RbCtl.Dispose()
                Next
                m_cellData.Remove(rowInx)
            End If
        Catch e As Exception
            errvalue = True
        End Try

        Return errvalue
    End Function

    ''' <summary>
    ''' Verschiebt das ausgewählte LayoutCell innerhalb seiner Row
    ''' </summary>
    ''' <param name="forward"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MoveItem(ByVal forward As Boolean) As Boolean
        Dim rowInx As Integer = -1
        ' rowInx stays -1 when no control is checked; the method then reports failure by returning
        ' True.
        Dim layCell As LayoutCell = SelectedItem(rowInx)
        If layCell Is Nothing Then
            Return True
        End If
        Return MoveItem(rowInx, layCell.RbCtl.Name, forward)
    End Function

    ''' <summary>
    ''' Verschiebt den Eintrag celName in der Row rowInx um eine Position
    ''' </summary>
    ''' <param name="rowInx"></param>
    ''' <param name="celName"></param>
    ''' <param name="forward"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MoveItem(ByVal rowInx As Integer, ByVal celName As String, ByVal forward As Boolean) As Boolean
        Dim errvalue As Boolean = False
        Dim kvc As Dictionary(Of String, LayoutCell)
        Dim newKvc As Dictionary(Of String, LayoutCell)
        Dim keys As List(Of String)
        Dim inx As Integer

        Try
            kvc = m_cellData.Item(rowInx)
            ' The row is rebuilt as a new dictionary in the new key order instead of being edited
            ' in place, and the new dictionary replaces the old one at the end.
            newKvc = New Dictionary(Of String, LayoutCell)
            keys = kvc.Keys.ToList
            inx = keys.IndexOf(celName)
            ' Nothing moves when the cell is already last (forward) or first (backward), but the
            ' row is still rebuilt. Example: with keys a,b,c, moving b forward removes it (a,c)
            ' and inserts it at 2 (a,c,b); moving c backward also gives a,c,b.
            If (forward And inx < keys.Count - 1) Or (Not forward And inx > 0) Then
                keys.Remove(celName)
                If forward Then
                    keys.Insert(inx + 1, celName)
                Else
                    keys.Insert(inx - 1, celName)
                End If
            End If
            For Each key As String In keys
                newKvc.Add(key, kvc.Item(key))
            Next
            m_cellData.Item(rowInx) = newKvc
        Catch ex As Exception
            ' Unlike the other methods, this one also shows a failure to the user in a message
            ' box.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            errvalue = True
        End Try

        Return errvalue
    End Function

    ''' <summary>
    ''' Ersetzt das LayoutCell celName in der Row rowInx
    ''' </summary>
    ''' <param name="rowInx"></param>
    ''' <param name="celName"></param>
    ''' <param name="layCell"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function UpdateItem(ByVal rowInx As Integer, ByVal celName As String, ByVal layCell As LayoutCell) As Boolean
        Dim errvalue As Boolean = False

        Try
            ' Replaces only the cell object, and the previous cell's control stays in the
            ' container. A missing row returns True, while an unknown celName in an existing row
            ' is added as a new entry by the dictionary indexer.
            m_cellData.Item(rowInx).Item(celName) = layCell
        Catch
            errvalue = True
        End Try

        Return errvalue
    End Function

    ''' <summary>
    ''' Liefert das ausgewählte LayoutCell 
    ''' und die zugehörige rowInx
    ''' </summary>
    ''' <param name="rowInx"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SelectedItem(ByRef rowInx As Integer) As LayoutCell
        Dim errvalue As LayoutCell = Nothing
        Dim kvp As KeyValuePair(Of Integer, Dictionary(Of String, LayoutCell))
        Dim layCell As LayoutCell
        Try
            ' Every cell is scanned and the last checked one found is kept; with none checked the
            ' result is Nothing and rowInx keeps the value passed in.
            For Each kvp In m_cellData
                For Each layCell In kvp.Value.Values
                    If layCell.RbCtl.Checked Then
                        errvalue = layCell
                        rowInx = kvp.Key
                    End If
                Next
            Next
        Catch
            errvalue = Nothing
        End Try

        Return errvalue
    End Function

    ''' <summary>
    ''' berechnet den Faktor, um die benötigte Breite einzustellen
    ''' Hauptgrund ist bei Eigenschaft Platz sparen
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetWidthFactor() As Boolean
        Dim errvalue As Boolean = False
        Dim maxWidth As Double

        ' The factor is reset first, so rows that shrink back under the limit are drawn at full
        ' width again. Example: with m_widthCtls 250 and a widest row of cells 100 and 200 with
        ' gap 1, the row width is 301 and the factor is 250/301, about 0.83.
        m_widthFact = 1
        maxWidth = GetMaxRowWidth()
        If (maxWidth > m_widthCtls) Then
            m_widthFact = m_widthCtls / maxWidth
        End If

        Return errvalue
    End Function

    ''' <summary>
    ''' Rückgabe der maximalen Breite der Rows in m_cellData 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetMaxRowWidth() As Integer
        Dim rowWidth As Integer = 0
        Dim kvc As Dictionary(Of String, LayoutCell)
        Dim layCell As LayoutCell
        Dim maxRowWidth As Integer = 0

        For Each kvc In m_cellData.Values
            rowWidth = 0
            For Each layCell In kvc.Values
                rowWidth = rowWidth + layCell.Width
            Next
            ' One gap is counted per pair of neighbours, so three cells add 2 × m_spaceWidth; a
            ' row whose widths sum to zero gets no gaps.
            If (rowWidth > 0) Then
                rowWidth = rowWidth + m_spaceWidth * (kvc.Count - 1)
            End If
            If (rowWidth > maxRowWidth) Then
                maxRowWidth = rowWidth
            End If
        Next
        Return maxRowWidth
    End Function

    ''' <summary>
    ''' Ermittelt die Breite für die rowInx-Zeile
    ''' </summary>
    ''' <param name="rowInx"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetRowWidth(ByVal rowInx As Integer) As Integer
        Dim kvc As Dictionary(Of String, LayoutCell)
        Dim layCell As LayoutCell
        Dim rowWidth As Integer = 0

        ' A row index that is not present makes Item throw.
        kvc = m_cellData.Item(rowInx)
        For Each layCell In kvc.Values
            rowWidth = rowWidth + layCell.Width
        Next
        If (rowWidth > 0) Then
            rowWidth = rowWidth + m_spaceWidth * (kvc.Count - 1)
        End If

        Return rowWidth
    End Function

    ''' <summary>
    ''' Anzeigen und positionieren der RbCtl´s  in m_cellData
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ShowItems() As Boolean
        Dim errvalue As Boolean = False
        Dim ctlPos As Point
        Dim kvc As Dictionary(Of String, LayoutCell)
        Dim layCell As LayoutCell
        Dim caption As String
        Try
            ' m_widthFact is recomputed before any control is placed, so every row uses the same
            ' scale.
            GetWidthFactor()
            ctlPos = m_startPos
            'm_wdithFact bei Platz sparen
            For Each kvc In (From kv In Me.m_cellData Order By kv.Key Select kv.Value)
                For Each layCell In kvc.Values
                    ' Only the drawn width is scaled; the gaps are not, and the caption still
                    ' shows the unscaled width. In the example, cells of 100 and 200 become 83 and
                    ' 166, and with the gap of 1 they fill exactly 250.
                    Dim comCfgItmWidth As Integer = CInt(layCell.Width * m_widthFact)
                    caption = layCell.CellDatatype.ToString
                    If (m_displTypeCaptions.ContainsKey(layCell.CellDatatype) = True) Then
                        caption = m_displTypeCaptions.Item(layCell.CellDatatype)
                    End If
                    caption = caption & Environment.NewLine & m_captionWidth & ": " & layCell.Width.ToString
                    layCell.RbCtl.Text = caption
                    layCell.RbCtl.Size = New Size(comCfgItmWidth, m_ctlHeight)
                    layCell.RbCtl.Location = ctlPos
                    ' The next cell starts to the right of this one, one gap further on.
                    ctlPos = New Point(ctlPos.X + m_spaceWidth + comCfgItmWidth, ctlPos.Y)
                Next
                ' Each row starts again at the left edge, one control height plus one gap lower.
                ctlPos = New Point(m_startPos.X, ctlPos.Y + m_ctlHeight + m_spaceWidth)
            Next
        Catch
            errvalue = True
        End Try

        Return errvalue
    End Function

End Class
