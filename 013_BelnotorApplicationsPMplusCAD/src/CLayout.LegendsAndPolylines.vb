Option Strict Off
Option Explicit On

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Windows.Forms

Partial Public Class CLayout

#Region "Deklarationen"


#Region "Blocks"

#End Region


#End Region


#Region "public function/sub"

#Region "Blocks"

    ''' <summary>
    ''' Returns True on a caught exception or when a given legend key is not in m_legenden,
    ''' otherwise False.
    ''' </summary>
    Public Function DeleteBlock(ByVal blkType As BlockType, ByVal refValue As String) As Boolean

        DeleteBlock = False

        Try

            Select Case blkType
                Case BlockType.Stempel
                    If m_stempel IsNot Nothing Then
                        If m_stempel.DeleteBlock() = False Then
                            m_stempel = Nothing
                        End If
                    End If

                Case BlockType.Nordpfeil
                    If m_nordpfeil IsNot Nothing Then
                        If m_nordpfeil.DeleteBlock() = False Then
                            m_nordpfeil = Nothing
                        End If
                    End If

                Case BlockType.Legende
                    'refValue --> Layout*
                    If m_legenden IsNot Nothing Then

                        'refValue = "" --> alle Legenden löschen und entfernen
                        If refValue = String.Empty Then

                            ' Handles are collected first because m_legenden cannot change while
                            ' its Values are enumerated.
                            Dim delList As New List(Of String)

                            'Legendenblöcke löschen
                            For Each legendeBlock As CBlock In m_legenden.Values
                                'Block löschen (true --> endgültig löschen | false --> Xdatas löschen)
                                If legendeBlock.DeleteBlock() = False Then
                                    delList.Add(legendeBlock.Handle)
                                End If
                            Next

                            'gelöschte Blöcke entfernen
                            For Each keyLayout As String In delList
                                If m_legenden.ContainsKey(keyLayout) Then
                                    m_legenden.Remove(keyLayout)
                                    If keyLayout = m_legendeRef Then
                                        m_legendeRef = String.Empty
                                    End If
                                End If
                            Next

                        Else

                            'angezeigte Legende löschen
                            If m_legenden.ContainsKey(refValue) Then
                                If m_legenden.Item(refValue).DeleteBlock() = False Then
                                    'aus Layout entfernen
                                    m_legenden.Remove(refValue)

                                    If m_legendeRef = refValue Then m_legendeRef = String.Empty

                                End If
                            Else
                                DeleteBlock = True
                            End If

                        End If

                    End If
            End Select

        Catch ex As Exception
            DeleteBlock = True
        End Try

    End Function

    Public Function GetLegendeRef() As Boolean

        GetLegendeRef = False

        Try

            Dim legendeRef As String = String.Empty

            'Liste aller Legenden eines Layouts
            If (m_legenden IsNot Nothing) Then

                If m_legenden.Count > 0 Then

                    'erste Legende wird standardmäßig angezeigt --> Ref/Handle
                    For Each keyLayout As String In m_legenden.Keys
                        If legendeRef = String.Empty Then
                            legendeRef = keyLayout
                        End If
                    Next

                End If

            End If

            m_legendeRef = legendeRef

        Catch ex As Exception
            GetLegendeRef = True
        End Try

    End Function

    ''' <summary>Daten fuer Legenden-Tabelle bereit stellen</summary>
    Public Function GetLegendenDataTable(ByVal additional As Boolean) As Boolean

        ' Returns True only when an exception was caught. On the non-additional path a Nothing
        ' m_legenden makes the Count access throw and ends up there.
        GetLegendenDataTable = False

        Try

            'Tabelle für Legenden eines Layouts erzeugen
            If additional Then

                'load selected Optionenlegendenliste
                basMain.Def.SelectOptionLegendenList(basMain.Def.Optionen)

                'Bei der Abfrage werden doppelte Legenden eliminiert. Deswegen mit den bereits vorhandenen übergeben.
                m_legendenDt = basMain.Def.AdditionalLegendenDataTable(m_layout.Name)

            Else

                'load existing Layouts from dt_planlayouts with the chosen Optionen ('basMain.Optionen.OptionenID')
                m_legendenDt = basMain.Def.GenerateLegendenDataTable(m_layout.Name)

                'Wenn Legenden vorhanden sind, dann Tabelle mit den Datensätzen füllen
                If m_legenden.Count > 0 Then

                    For Each keyLayout As String In m_legenden.Keys

                        ' The displayed legend is not added as a row here.
                        If keyLayout <> m_legendeRef Then

                            Dim legendenRow As DataRow = m_legendenDt.NewRow

                            legendenRow.Item("chandle") = keyLayout                                     'AutoCAD-Handle des Legendenblocks
                            legendenRow.Item("legendenid") = m_legenden(keyLayout).DbId                 'AutoCAD-Blockname der Legende
                            legendenRow.Item("optionslegendenid") = -1                                  'Kennzeichnung als Blockbezeichnung (Default aus Optionen)
                            legendenRow.Item("ep") = 1                                                  'Einfuege-Punkt festlegen
                            legendenRow.Item("epx") = m_legenden(keyLayout).InsertPoint(0)              'Einfuege-Punkt festlegen
                            legendenRow.Item("epy") = m_legenden(keyLayout).InsertPoint(1)              'Einfuege-Punkt festlegen

                            'Legenden-Tabelle um die Datenzeile ergänzen
                            m_legendenDt.Rows.Add(legendenRow)

                        End If

                    Next

                    ' AcceptChanges marks the added rows Unchanged. A later Delete then only marks
                    ' them Deleted, and RowState changes after this point come from edits to the
                    ' table.
                    m_legendenDt.AcceptChanges()

                End If

            End If

        Catch ex As Exception
            GetLegendenDataTable = True
        End Try

    End Function

    Private Function GetLegendenHandlesByDataTable() As List(Of String)

        GetLegendenHandlesByDataTable = New List(Of String)

        Try

            ' On an exception the list built so far is returned without notice.
            For Each legendenRow As DataRow In m_legendenDt.Rows

                ' Items of a Deleted row cannot be read, so such rows are kept out of the list.
                ' Their blocks then show up in GetLegendenDeleteList.
                If legendenRow.RowState = DataRowState.Deleted Then
                    legendenRow.Delete()
                Else
                    ' Rows with an empty chandle have no block in the drawing yet and are left
                    ' out.
                    If legendenRow.Item("chandle").ToString <> String.Empty Then
                        GetLegendenHandlesByDataTable.Add(legendenRow.Item("chandle").ToString)
                    End If
                End If

            Next

        Catch ex As Exception

        End Try

    End Function

    Public Function GetLegendenDeleteList() As List(Of String)

        GetLegendenDeleteList = New List(Of String)

        Try

            If m_legenden IsNot Nothing Then

                If m_legenden.Count > 0 Then

                    Dim legendenTable As List(Of String) = GetLegendenHandlesByDataTable()
                    Dim key As String = String.Empty

                    ' A legend is returned when no live row carries its handle. This includes the
                    ' displayed legend if the table does not list it.
                    For Each key In m_legenden.Keys

                        If Not legendenTable.Contains(key) Then
                            GetLegendenDeleteList.Add(key)
                        End If

                    Next

                End If

            End If

        Catch ex As Exception
        End Try

    End Function

    Public Function ValidateLegendenDataTable() As Boolean

        ValidateLegendenDataTable = False

        Try

            For Each legendenRow As DataRow In m_legendenDt.Rows

                Dim rowHandle As String = legendenRow.Item("chandle").ToString

                If rowHandle <> String.Empty Then

                    ' Rows whose handle no longer resolves to a drawing object are dropped. Rows
                    ' without a handle stay.
                    If (basCommon.VbExistsHandleObject(rowHandle) = False) Then
                        ' Delete on an Unchanged row only marks it, so Rows keeps its size during
                        ' this loop. AcceptChanges below then removes the marked rows.
                        legendenRow.Delete()
                    End If

                End If

            Next

            m_legendenDt.AcceptChanges()

        Catch ex As Exception
            ValidateLegendenDataTable = True
        End Try

    End Function

    Public Function SyncLegendenDataTable(ByVal dt As DataTable, ByVal delLegenden As Boolean) As Boolean

        SyncLegendenDataTable = False

        Try

            ' The displayed legend is chosen again first. It is the one entry kept in m_legenden
            ' whatever dt contains.
            GetLegendeRef()

            Dim synLegendenList As New Dictionary(Of String, CBlock)
            Dim legendHandle As String = String.Empty
            Dim layoutId As Integer = 0

            For Each legendenRow As DataRow In dt.Rows

                Dim newLegendBlock As CBlock = Nothing

                legendHandle = legendenRow.Item("chandle").ToString
                ' CInt throws on DBNull, so every row needs legendenid. Rows without a handle also
                ' need epx, epy and epz for the CDbl calls below.
                layoutId = CInt(legendenRow.Item("legendenid"))

                ' A handle that is not in m_legenden throws on lookup and ends the whole sync with
                ' True. In that case m_legenden is not rebuilt.
                If legendHandle <> String.Empty Then

                    'Legendenblock aktualisieren
                    newLegendBlock = m_legenden(legendHandle)

                    'Blockname aufgrund der Reihenfolge ändern
                    If newLegendBlock.DbId <> layoutId Then
                        legendHandle = ChangeBlockRef(BlockType.Legende, layoutId, legendHandle)
                    End If

                    'Änderungen in neue Legendenlist übertragen
                    synLegendenList.Add(newLegendBlock.Handle, newLegendBlock)

                Else

                    'neuen Legendenblock einfügen
                    legendHandle = InsertBlock(BlockType.Legende, layoutId, 1.0, 0.0)

                    ' The lookup below expects InsertBlock to have registered the new block in
                    ' m_legenden under the returned handle. An empty handle means nothing was
                    ' inserted and the row is skipped.
                    If legendHandle <> String.Empty Then
                        newLegendBlock = m_legenden(legendHandle)
                        Dim pos(2) As Double
                        pos(0) = CDbl(legendenRow.Item("epx"))
                        pos(1) = CDbl(legendenRow.Item("epy"))
                        pos(2) = CDbl(legendenRow.Item("epz"))
                        newLegendBlock.InsertPoint = pos
                        'Änderungen in neue Legendenlist übertragen
                        synLegendenList.Add(newLegendBlock.Handle, newLegendBlock)
                    End If

                End If

                If newLegendBlock IsNot Nothing AndAlso Not synLegendenList.ContainsKey(newLegendBlock.Handle) Then
                    synLegendenList.Add(newLegendBlock.Handle, newLegendBlock)
                End If

            Next

            If delLegenden Then

                For Each key As String In m_legenden.Keys

                    If m_legendeRef <> key Then

                        'wenn in Liste als Value noch vorhanden?
                        If synLegendenList.ContainsKey(key) Then
                            'nichts machen / Block unberührt lassen
                        End If

                    End If
                Next

            End If

            'Neue Legendenliste im Layout aktualisieren
            Dim legendeBlock As CBlock = m_legenden.Item(m_legendeRef)
            ' The rebuilt list holds the displayed legend first, then the blocks from dt. Legends
            ' in neither are dropped from m_legenden without being deleted from the drawing here.
            ' If m_legendeRef is empty or unknown, the lookup above throws before this line, and
            ' m_legenden is not replaced.
            m_legenden = New Dictionary(Of String, CBlock)
            m_legenden.Add(legendeBlock.Handle, legendeBlock)

            For Each newLegendeBlock As CBlock In synLegendenList.Values
                If Not m_legenden.ContainsKey(newLegendeBlock.Handle) Then
                    m_legenden.Add(newLegendeBlock.Handle, newLegendeBlock)
                End If
            Next

        Catch ex As Exception
            SyncLegendenDataTable = True
        End Try

    End Function

#End Region


#Region "Polyline"

    ''' <summary>Polylinie vom Typ ? vorhanden?</summary>
    ''' <param name="polyType"></param>
    ''' <returns>true = vorhanden | false = nicht vorhanden</returns>
    Public Function PolylineExists(ByVal polyType As PolylineType) As Boolean

        ' Exceptions are swallowed and the value found so far is returned.
        PolylineExists = False

        Try

            'Polylinien suchen
            If m_polylines IsNot Nothing Then

                ' For both fold types any polyline with EEDType Faltmarken counts, so left and
                ' bottom marks are not told apart here.
                For Each polyline As CPolyline In m_polylines.Values

                    Select Case polyType

                        Case PolylineType.Rahmen
                            If polyline.EEDType = CXData.EEDType.Rahmen Then
                                PolylineExists = True
                            End If

                        Case PolylineType.Blattrand
                            If polyline.EEDType = CXData.EEDType.Blattrand Then
                                PolylineExists = True
                            End If

                        Case PolylineType.FaltmarkenLinks, PolylineType.FaltmarkenUnten
                            If polyline.EEDType = CXData.EEDType.Faltmarken Then
                                PolylineExists = True
                            End If

                        Case PolylineType.PlanLayout
                            If polyline.EEDType = CXData.EEDType.PlanLayout Then
                                PolylineExists = True
                            End If

                        Case PolylineType.PlanModell
                            If polyline.EEDType = CXData.EEDType.PlanModell Then
                                PolylineExists = True
                            End If

                    End Select

                Next

            End If

            'keine Faltmarkenpolylinie vorhanden 
            If (PolylineExists = False) AndAlso
                (polyType = PolylineType.FaltmarkenLinks Or polyType = PolylineType.FaltmarkenUnten) AndAlso
                (PolylineExists = False) Then

                'prüfen, ob Faltmarken-Abstand < Papiergröße ist
                Dim papierGroese As CKoordinate = GetPaperSizeKoordinate()

                ' When the paper is no larger than the fold-mark spacing in both directions, none
                ' of the marks drawn by AddFoldPolylines would fit, and the check then reports
                ' fold marks as present.
                If (papierGroese.IntX <= basMain.Def.Optionen.FMarke_HorzAbstL) And (papierGroese.IntY <= basMain.Def.Optionen.FMarke_VertAbst) Then
                    PolylineExists = True
                End If

            End If

        Catch ex As Exception

        End Try

    End Function


    ''' <summary>
    ''' The getter returns the live dictionary and the setter replaces it. All lookups and deletions
    ''' in this class then use the new one.
    ''' </summary>
    Public Property Polylines As Dictionary(Of String, CPolyline)
        Get
            Return m_polylines
        End Get
        Set(value As Dictionary(Of String, CPolyline))
            m_polylines = value
        End Set
    End Property

    ''' <summary>Modell-Polyline</summary>
    ''' <returns>Objekt CPolyline</returns>
    Public ReadOnly Property ModelPolyline() As CPolyline
        Get
            Return GetModelPolyline()
        End Get
    End Property

    ''' <summary>Faltmarken-Linien einfügen</summary>
    ''' <param name="layer"></param>
    ''' <param name="constantWidth"></param>
    ''' <returns>Collection - Key: Polyline-Handle | Value: Gruppen-Code (Faltmarken links = 3 | Faltmaren unten = 4)</returns>
    ''' <remarks>Faltmarken links + unten | Rahmen-PLine wird gesucht</remarks>
    Public Function AddFoldPolylines(ByVal layer As String, ByVal constantWidth As Double) As Dictionary(Of String, Short)
        Return AddFoldPolylines(layer, constantWidth, 0, 0)
    End Function

    ''' <summary>Faltmarken-Linien einfügen -> LAYOUTVARIABLE!</summary>
    ''' <param name="layer"></param>
    ''' <param name="constantWidth"></param>
    ''' <param name="offsetX"></param>
    ''' <param name="offsetY"></param>
    ''' <returns>Collection - Key: Polyline-Handle | Value: Gruppen-Code (Faltmarken links = 3 | Faltmarken unten = 4)</returns>
    ''' <remarks>Faltmarken links + unten | Rahmen-PLine wird gesucht</remarks>
    Public Function AddFoldPolylines(ByVal layer As String, ByVal constantWidth As Double, ByVal offsetX As Double, ByVal offsetY As Double) As Dictionary(Of String, Short)

        ' Returns Nothing when there is no layout or any step throws, and an empty dictionary when
        ' no mark fits. Both offsets shift every mark by the same amount.
        Try

            'Collection für die Rückgabe des Polylinien-Handles
            Dim foldHandles As New Dictionary(Of String, Short)

            If m_layout IsNot Nothing Then

                'Polylinien erzeugen 
                Dim plHandle As String = String.Empty

                'Papiergröße festhalten
                Dim papierGroese As CKoordinate = GetPaperSizeKoordinate()
                Dim papierGroeseX As Double = papierGroese.X
                Dim papierGroeseY As Double = papierGroese.Y

                Dim position As CPosition

                'Faltmarken links zeichnen 
                Dim vertAbst As Double = basMain.Def.Optionen.FMarke_VertAbst
                ' Marks go at every multiple of FMarke_VertAbst strictly below the paper height.
                ' For example, a height of 700 with spacing 300 gives marks at 300 and 600. The
                ' spacing must be positive or this loop never ends.
                While vertAbst < papierGroeseY

                    'Rahmenübergabe (CRechteckX) für Polyline
                    position = New CPosition _
                    (0.0,
                    CStr(basMain.Def.Optionen.FMarke_HorzLaenge),
                    CStr(vertAbst),
                    CStr(vertAbst),
                    0.0,
                    0.0)

                    'Polylinie --> Faltmarke einfügen mit Rahmenübergabe
                    plHandle = AddLayoutPolyline(PolylineType.FaltmarkenLinks, position, layer, constantWidth, offsetX, offsetY)

                    'Faltmarken-Handle mit GroupCode festhalten
                    If plHandle <> String.Empty Then
                        foldHandles.Add(plHandle, 3S)
                    End If

                    vertAbst += basMain.Def.Optionen.FMarke_VertAbst

                End While

                'Faltmarken unten zeichnen
                Dim horzAbst As Double = basMain.Def.Optionen.FMarke_HorzAbstR
                ' Example: paper width 1000, HorzAbstR 200 and HorzAbstL 100 give a limit of 890,
                ' so marks go at X = 800, 600, 400 and 200. The factor 1.1 keeps the last of them
                ' more than a tenth of HorzAbstL to the right of the extra mark at HorzAbstL (200
                ' > 110).
                While horzAbst < papierGroeseX - (basMain.Def.Optionen.FMarke_HorzAbstL * 1.1)

                    'Rahmenübergabe (CRechteckX) für Polyline
                    position = New CPosition _
                    (CStr(papierGroeseX - horzAbst),
                    CStr(papierGroeseX - horzAbst),
                    CStr(basMain.Def.Optionen.FMarke_VertLaenge),
                    0.0,
                    0.0,
                    0.0)

                    plHandle = AddLayoutPolyline(PolylineType.FaltmarkenUnten, position, layer, constantWidth, offsetX, offsetY)

                    'Faltmarken-Handle mit GroupCode festhalten
                    If plHandle <> String.Empty Then
                        foldHandles.Add(plHandle, 4S)
                    End If

                    ' FMarke_HorzAbstR must be positive for this loop to end. The X position
                    ' counts from the right paper edge.
                    horzAbst += basMain.Def.Optionen.FMarke_HorzAbstR

                End While

                'letzte zusätzliche Faltmarke unten
                If basMain.Def.Optionen.FMarke_HorzAbstL < papierGroeseX Then

                    'Rahmenübergabe (CRechteckX) für Polyline
                    position = New CPosition _
                    (CStr(basMain.Def.Optionen.FMarke_HorzAbstL),
                    CStr(basMain.Def.Optionen.FMarke_HorzAbstL),
                    CStr(basMain.Def.Optionen.FMarke_VertLaenge),
                    0.0,
                    0.0,
                    0.0)

                    plHandle = AddLayoutPolyline(PolylineType.FaltmarkenUnten, position, layer, constantWidth, offsetX, offsetY)

                    'Faltmarken-Handle mit GroupCode festhalten
                    If plHandle <> String.Empty Then
                        foldHandles.Add(plHandle, 4S)
                    End If

                End If

                Return foldHandles

            Else
                Return Nothing
            End If


        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>Layout-Polyline erzeugen, in Polylinie-Collection einfügen und unter dem Toplayout abspeichern</summary>
    ''' <param name="plType">Typ der Polyline: z.B. Faltmarken links</param>
    ''' <param name="position">Collection von Sonderzeichen (Platzhalter-Nr., Text) - x01, y41, z81 oder -x81, -y01, -z41</param>
    ''' <param name="layer">in diesen Layer soll die Polyline geschrieben werden</param>
    ''' <param name="constantWidth">Polyline-Stärke in Layout-Einheiten (mm)</param>
    ''' <returns>Polyline-Handle</returns>
    Public Function AddLayoutPolyline(ByVal plType As PolylineType, ByVal position As CPosition, ByVal layer As String, ByVal constantWidth As Double) As String
        Return AddLayoutPolyline(plType, position, layer, constantWidth, 0, 0)
    End Function

    ''' <summary>Layout-Polyline erzeugen, in Polylinie-Collection einfügen und unter dem Toplayout abspeichern</summary>
    ''' <param name="plType">Typ der Polyline: z.B. Faltmarken links</param>
    ''' <param name="position">Collection von Sonderzeichen (Platzhalter-Nr., Text) - x01, y41, z81 oder -x81, -y01, -z41</param>
    ''' <param name="layer">in diesen Layer soll die Polyline geschrieben werden</param>
    ''' <param name="constantWidth">Polyline-Stärke in Layout-Einheiten (mm)</param>
    ''' <param name="offsetX">horizontaler Versatz</param>
    ''' <param name="offsetY">vertikaler Versatz</param>
    ''' <returns>Polyline-Handle</returns>
    Public Function AddLayoutPolyline(ByVal plType As PolylineType, ByVal position As CPosition, ByVal layer As String, ByVal constantWidth As Double, ByVal offsetX As Double, ByVal offsetY As Double) As String

        Try

            If m_layout IsNot Nothing Then

                Dim polyline As New CPolyline

                'Polyline-Liste aktualisieren
                polyline.PointList = GeneratePointList(plType, position)

                'Polyline zeichnen
                If (polyline.PointList IsNot Nothing) Then
                    ' The offset is applied to the point list before drawing, so the entity is
                    ' created at the shifted position.
                    polyline.PointListOffset(offsetX, offsetY)
                    polyline.AddPolyline(True)
                End If

                ' When GeneratePointList yields Nothing, no entity is drawn and the empty string
                ' is returned.
                If polyline.Polyline IsNot Nothing Then

                    'Layer festlegen
                    VbSetLayer(layer, polyline.Polyline)

                    'default: Linienstärke definiert nach Lineweight-Liste
                    polyline.ConstantWidth = constantWidth

                    'Punkte geschlossen verbinden
                    If plType = PolylineType.FaltmarkenLinks Or plType = PolylineType.FaltmarkenUnten Then
                        ' Fold marks stay open. Every other type is drawn closed.
                        polyline.Closed = False
                    Else
                        polyline.Closed = True
                    End If

                    'Ref für Tabelle - Parent-Object festigen
                    polyline.ParentRef = m_layout.Handle

                    'Group-Code für Gruppen-Typen (andere Polylinies, Stempel, Legende, Nordpfeil, etc)
                    Select Case plType
                        Case PolylineType.Blattrand
                            polyline.EEDType = CXData.EEDType.Blattrand
                        Case PolylineType.FaltmarkenLinks
                            polyline.EEDType = CXData.EEDType.Faltmarken
                        Case PolylineType.FaltmarkenUnten
                            polyline.EEDType = CXData.EEDType.Faltmarken
                        Case PolylineType.Rahmen
                            polyline.EEDType = CXData.EEDType.Rahmen
                        Case PolylineType.PlanLayout
                            polyline.EEDType = CXData.EEDType.PlanLayout
                        Case PolylineType.PlanModell
                            polyline.EEDType = CXData.EEDType.PlanModell
                    End Select


                    ' A polyline already registered under the same handle is replaced by the new
                    ' object.
                    If (m_polylines.ContainsKey(polyline.Polyline.Handle) = False) Then
                        m_polylines.Add(polyline.Polyline.Handle, polyline)
                    Else
                        m_polylines.Item(polyline.Polyline.Handle) = polyline
                    End If

                    AddLayoutPolyline = polyline.Polyline.Handle

                    Dim xdata As New CXData(polyline)

                Else
                    AddLayoutPolyline = String.Empty
                End If

            Else
                AddLayoutPolyline = String.Empty
            End If

        Catch ex As Exception
            AddLayoutPolyline = String.Empty
        End Try

    End Function

#End Region


#Region "PlanViewport"

    ''' <summary>Panorama-Polylinie festlegen</summary>
    ''' <param name="pvRef">Viewports-CAD-Handle: Referenz zur überdeckenden Panorama (Übersicht) am Layout</param>
    ''' <param name="pvPanRefs">PlanViewports-Handles: Referenz zur überdeckenden Panorama am Layout </param>
    Public Function SetModelAreaByPViewport(ByVal pvRef As String, ByVal pvPanRefs As Dictionary(Of String, String)) As Integer
        ' Returns the number of pan references for which the viewport call gave False, 0 when
        ' pvRef is unknown and -1 on an exception. SetActiveLayout runs afterwards in every case.
        SetModelAreaByPViewport = 0
        Try

            If m_viewports.ContainsKey(pvRef) Then

                Dim pvOverview As CViewport = m_viewports.Item(pvRef)
                'Panoramen sortieren von links nach rechts: gleiche Y-Koordinate
                Dim pvOverviewCenterPoint As CKoordinate = pvOverview.GetModelCenterPoint()

                For Each pvPanRef As String In pvPanRefs.Keys

                    'Polylinien festlegen (Kombination aus Overview und Plan)
                    If pvOverview.SetModelAreaByPViewport(pvPanRef, pvPanRefs(pvPanRef), pvOverviewCenterPoint) = False Then
                        SetModelAreaByPViewport += 1
                    End If
                Next

            End If

        Catch ex As Exception
            SetModelAreaByPViewport = -1
        End Try

        'Toplayout aktivieren
        SetActiveLayout()
    End Function

    ''' <summary>Plan-Polylinien festlegen</summary>
    ''' <param name="pvRef">Referenz-ID zum Viewport: Polyline wird festgelegt</param>
    ''' <returns>true=Fehler | false</returns>
    Public Function SetViewportPlanPolylines(ByVal pvRef As String) As Boolean

        ' Returns False when pvRef is unknown. Otherwise a failed call for any viewport pair sets
        ' the result to True.
        Try

            If m_viewports.ContainsKey(pvRef) Then

                'bereits gesetzte Pläne löschen
                SetViewportPlanPolylines = DeleteOldViewportPlanPolylines(pvRef)

                'Panorama auswählen, in die der Plan gepastet wird
                Dim overviewCADHandle As String = pvRef
                Dim planAPV As CViewport = m_viewports.Item(overviewCADHandle)

                ' An overview viewport is paired with every plan viewport. A plan viewport is
                ' paired with every overview. The overview is always the first argument of
                ' SetPlanPolylinesByViewports.
                If planAPV.Overview = True Then

                    '-> Plan in Panoramen pasten: Rahmen der Panorama(e): je Panorama 1 Plan-Rahmen 
                    Dim planBPV As CViewport = Nothing
                    'Schleife durch alle Viewports am Layout
                    For Each planBPV In m_viewports.Values
                        'nur Plan-Viewports
                        If planBPV.Overview = False Then
                            If SetPlanPolylinesByViewports(planAPV, planBPV) Then SetViewportPlanPolylines = True
                        End If
                    Next

                Else

                    '-> Panoramen in Plan pasten (1x Plan-Rahmen): alle Panorama-Rahmen in der Plan-Polyline zeichnen
                    Dim planBPV As CViewport = Nothing
                    'Schleife durch alle Viewports am Layout
                    For Each planBPV In m_viewports.Values
                        'nur Panoramen
                        If planBPV.Overview = True Then
                            If SetPlanPolylinesByViewports(planBPV, planAPV) Then SetViewportPlanPolylines = True
                        End If
                    Next

                End If

            End If

        Catch ex As Exception
            SetViewportPlanPolylines = True
        End Try

    End Function

    ''' <summary>Plan-Polylinien festlegen</summary>
    ''' <param name="pvOverview">Referenz-ID zum Overview-Viewport</param>
    ''' <param name="pvPlan">Referenz-ID zum Plan-Viewport</param>
    ''' <returns>true=Fehler | false</returns>
    Private Function SetPlanPolylinesByViewports(ByVal pvOverview As CViewport, ByVal pvPlan As CViewport) As Boolean

        ' Old plan polylines of this pair are removed before new ones are built, so repeated calls
        ' do not add a second set. New ones are built only when both viewports have PlanBorder
        ' set.
        Try

            Dim plineObj As CPolyline = Nothing

            'alte Plan-Polylinien löschen
            Dim planPolylines As List(Of CPolyline) = GetViewportPlanPolylines(pvPlan.Handle, pvOverview.Handle)

            If planPolylines IsNot Nothing Then

                'Polyline list
                Dim delList As New List(Of String)
                'Rahmen festlegen
                For Each plineObj In planPolylines
                    'Delete-Polyline-List
                    delList.Add(plineObj.Handle)
                Next

                'Polylines löschen
                SetPlanPolylinesByViewports = DeletePolylinesByKey(delList)

                plineObj = Nothing

            End If

            'wenn Viewports einen Rahmen verfügbar haben: wird normalerweise vom Makro so gesetzt)
            If (pvPlan.PlanBorder = True And pvOverview.PlanBorder = True) Then
                'Rahmen festlegen
                plineObj = New CPolyline

                'Ref für Tabelle - Parent-Object festigen
                plineObj.ParentRef = m_layout.Handle

                'Plan-Polylinien für die Viewports festlegen
                SetPlanPolylinesByViewports = plineObj.GetPlanPolylineByViewports(pvOverview, pvPlan)

                ' Without a PlanPolylines collection the single plineObj is registered. Otherwise
                ' each of its plan polylines is. Keys already present are kept, not replaced.
                If plineObj.PlanPolylines Is Nothing Then

                    'xdata festlegen
                    Dim xdata As New CXData(plineObj)

                    If m_polylines.ContainsKey(plineObj.Handle) = False Then
                        m_polylines.Add(plineObj.Handle, plineObj)
                    End If

                Else

                    'alle Plan-Polylinien übernehmen
                    For Each polyLine In plineObj.PlanPolylines.Values
                        Dim xdata As New CXData(polyLine)
                        If m_polylines.ContainsKey(polyLine.Handle) = False Then
                            m_polylines.Add(polyLine.Handle, polyLine)
                        End If
                    Next

                End If

                plineObj = Nothing
            End If

        Catch ex As Exception
            SetPlanPolylinesByViewports = True
        End Try

    End Function

#End Region

#End Region


#Region "private function/sub"

#Region "Polyline"

    ''' <summary>Modell-Polyline</summary>
    ''' <returns>Objekt CPolyline</returns>
    Private Function GetModelPolyline() As CPolyline

        Try

            GetModelPolyline = Nothing

            ' If several PlanModell polylines exist, the last one enumerated wins. With none, or
            ' m_polylines Nothing, the result is Nothing.
            For Each polyline As CPolyline In m_polylines.Values

                'mit Gruppencode Modell-Polyline
                If polyline.EEDType = CXData.EEDType.PlanModell Then
                    GetModelPolyline = polyline
                End If

            Next

        Catch ex As Exception
            GetModelPolyline = Nothing
        End Try

    End Function

    Public Function SetModelPolyline(ByVal pvRef As String) As String
        Return SetModelPolyline(pvRef, False)
    End Function

    Public Function SetModelPolyline(ByVal pvRef As String, ByVal visibleObjects As Boolean) As String

        ' Returns the viewport result, or the empty string when pvRef is unknown or a step throws.
        SetModelPolyline = String.Empty

        Try

            If m_viewports.ContainsKey(pvRef) Then

                Dim pvOverview As CViewport = m_viewports.Item(pvRef)

                'überschreibbare Parameter löschen
                Dim centerPoint As CKoordinate = Nothing

                SetModelPolyline = pvOverview.SetModelPolyline(centerPoint)

                'sichtbare Objekte aktualisieren
                If visibleObjects Then
                    ' Visible model objects are refreshed only when the caller asks for it. The
                    ' single-argument overload passes False.
                    pvOverview.VisibleModelObjects(True)
                End If

                'UpdateXData
                Dim xdata As New CXData(pvOverview)

            End If

        Catch ex As Exception
            SetModelPolyline = String.Empty
        End Try

    End Function

    ''' <summary>Overview-PView auf Plan-PView festlegen: nach Name / Scale / Angle / Polyline</summary>
    ''' <param name="pvRef">Referenz</param>
    ''' <param name="nameValue">Name</param>
    ''' <returns>true = Fehler | false = keine Fehler</returns>
    ''' <remarks>Werte werden via XDatas gesichert.</remarks>
    Public Function UpdateByName(ByVal pvRef As String, ByVal nameValue As String) As Boolean

        ' An unknown pvRef returns False, the same as success. This holds for all four Update
        ' methods.
        UpdateByName = False

        Try

            'Übersicht-Panorama festlegen
            If m_viewports.ContainsKey(pvRef) Then

                Dim pvOverview As CViewport = m_viewports.Item(pvRef)

                UpdateByName = pvOverview.UpdateByName(nameValue)

                ' Of the four Update methods, only this one builds a CXData after the update.
                Dim xData As New CXData(pvOverview)

            End If

        Catch ex As Exception
            UpdateByName = True
        End Try

    End Function

    ''' <summary>Overview-PView auf Plan-PView festlegen: nach Name / Scale / Angle / Polyline</summary>
    ''' <param name="pvRef">Referenz</param>
    ''' <param name="scaleValue">Scale</param>
    ''' <returns>true = Fehler | false = keine Fehler</returns>
    ''' <remarks>Werte werden via XDatas gesichert.</remarks>
    Public Function UpdateByScale(ByVal pvRef As String, ByVal scaleValue As Double) As Boolean

        UpdateByScale = False

        Try

            'Übersicht-Panorama festlegen
            If m_viewports.ContainsKey(pvRef) Then
                UpdateByScale = m_viewports.Item(pvRef).UpdateByScale(scaleValue)
            End If

        Catch ex As Exception
            UpdateByScale = True
        End Try

    End Function

    ''' <summary>Overview-PView auf Plan-PView festlegen: nach Name / Scale / Angle / Polyline</summary>
    ''' <param name="pvRef">Referenz</param>
    ''' <param name="angleValue">Angle</param>
    ''' <returns>true = Fehler | false = keine Fehler</returns>
    ''' <remarks>Werte werden via XDatas gesichert.</remarks>
    Public Function UpdateByAngle(ByVal pvRef As String, ByVal angleValue As Double) As Boolean

        UpdateByAngle = False

        Try

            'Übersicht-Panorama festlegen
            If m_viewports.ContainsKey(pvRef) Then
                UpdateByAngle = m_viewports.Item(pvRef).UpdateByAngle(angleValue)
            End If

        Catch ex As Exception
            UpdateByAngle = True
        End Try

    End Function

    ''' <summary>Overview-PView auf Plan-PView festlegen: nach Name / Scale / Angle / Polyline</summary>
    ''' <param name="pvRef">Referenz</param>
    ''' <param name="autoScale">abstand dazurechnen: Überlappung!</param>
    ''' <returns>true = Fehler | false = keine Fehler</returns>
    ''' <remarks>Werte werden via XDatas gesichert.</remarks>
    Public Function UpdateByPolyline(ByVal pvRef As String, ByVal autoScale As Boolean) As Boolean

        UpdateByPolyline = False

        Try

            'Übersicht-Panorama festlegen
            If m_viewports.ContainsKey(pvRef) Then
                UpdateByPolyline = m_viewports.Item(pvRef).UpdateByPolyline(autoScale)
            End If

        Catch ex As Exception
            UpdateByPolyline = True
        End Try

    End Function

#End Region


#Region "Polyline"

    ''' <summary>Rahmen-Polylinien löschen und danach aus der Polyline-Collection entfernen</summary>
    ''' <returns>wenn true, dann Fehler!</returns>
    Public Function DeleteRahmenPolylines() As Boolean
        Return DeletePolylines(PolylineType.Rahmen)
    End Function

    ''' <summary>Blattrand-Polylinien löschen und danach aus der Polyline-Collection entfernen</summary>
    ''' <returns>wenn true, dann Fehler!</returns>
    Public Function DeleteBlattrandPolylines() As Boolean
        Return DeletePolylines(PolylineType.Blattrand)
    End Function

    ''' <summary>Faltmarkn-Polylinien löschen und danach aus der Polyline-Collection entfernen</summary>
    ''' <returns>wenn true, dann Fehler!</returns>
    Public Function DeleteFaltmarkenPolylines() As Boolean
        ' Left and bottom fold marks share the EEDType Faltmarken, so this first call already
        ' removes both kinds. The second call then finds nothing; an error from either call
        ' is returned.
        Dim delError As Boolean = DeletePolylines(PolylineType.FaltmarkenLinks)
        Return DeletePolylines(PolylineType.FaltmarkenUnten) Or delError
    End Function

    ''' <summary>Polyline-Typen löschen und danach aus der Polyline-Collection entfernen</summary>
    ''' <param name="polyType">Polyline-Typ</param>
    ''' <returns>wenn true, dann Fehler!</returns>
    Public Function DeletePolylines(ByVal polyType As PolylineType) As Boolean

        ' Returns True when any DeletePolyline call fails, or on an exception. Entries
        ' leave m_polylines whatever DeletePolyline returns.
        DeletePolylines = False

        Dim delList As List(Of String)
        Dim delHandle As String

        Try

            'Liste aller Polylinien eines Layouts
            If m_polylines IsNot Nothing Then

                'Polylinien suchen --> Liste der löschbaren Objekte
                delList = New List(Of String)

                ' Handles are gathered first because m_polylines cannot change while its Values
                ' are enumerated.
                For Each polyline As CPolyline In m_polylines.Values

                    Select Case polyType

                        Case PolylineType.Rahmen
                            If polyline.EEDType = CXData.EEDType.Rahmen Then
                                delList.Add(polyline.Handle)
                            End If

                        Case PolylineType.Blattrand
                            If polyline.EEDType = CXData.EEDType.Blattrand Then
                                delList.Add(polyline.Handle)
                            End If

                        Case PolylineType.FaltmarkenLinks, PolylineType.FaltmarkenUnten
                            If polyline.EEDType = CXData.EEDType.Faltmarken Then
                                delList.Add(polyline.Handle)
                            End If

                        Case PolylineType.PlanLayout
                            If polyline.EEDType = CXData.EEDType.PlanLayout Then
                                delList.Add(polyline.Handle)
                            End If

                        Case PolylineType.PlanModell
                            If polyline.EEDType = CXData.EEDType.PlanModell Then
                                delList.Add(polyline.Handle)
                            End If

                    End Select

                Next

                'Polylinie löschen und aus Layout-Polyline-Liste löschen
                For Each delHandle In delList
                    If m_polylines.ContainsKey(delHandle) Then
                        If m_polylines.Item(delHandle).DeletePolyline() Then DeletePolylines = True
                        m_polylines.Remove(delHandle)
                    End If
                Next

            End If

        Catch ex As Exception
            DeletePolylines = True
        End Try

    End Function

    ''' <summary>Polyline löschen und aus der Sammlung entfernen</summary>
    ''' <param name="key">Polyline-Handle</param>
    Private Function DeletePolylinesByKey(ByVal key As String) As Boolean

        Try
            Dim delList As New List(Of String)
            delList.Add(key)
            DeletePolylinesByKey(delList)
        Catch ex As Exception
        End Try

    End Function

#End Region

#End Region

End Class
