Imports System.Drawing
Imports Belnotor.Applications.PMplus.Common
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Interop.Common

Partial Public Class CLayout

#Region "Membervariablen"

#Region "AutoCAD-Objekte"
#End Region

#End Region

#Region "Methoden"

    Public Function SelectLayoutObjects() As Boolean
        ' Zeichnungsobjekte selektieren
        Dim bError As Boolean
        Dim strName As String = String.Empty
        Try
            ' Layoutobjekte selektieren
            If m_layout IsNot Nothing Then
                ' Lagen Name mit führendem Sonderzeichen kann nicht verarbeitet werden
                If m_layout.Name.IndexOf("#") > -1 Then
                    strName = m_layout.Name
                    m_layout.Name = Guid.NewGuid.ToString
                End If

                Dim layoutFilter As CSelection = New CSelection("_PMPLUS_LAYOUTOBJECTS_")
                Dim lay() As Short = New Short(0) {}
                Dim laycod() As Object = New Object(0) {}
                ' Group code 410 filters by layout name, so all objects on this layout are
                ' selected.
                lay(0) = 410
                laycod(0) = m_layout.Name
                layoutFilter.FilterTypeObject = lay
                layoutFilter.FilterDataObject = laycod
                layoutFilter.SelectMode = CSelection.SelectionMode.None
                layoutFilter.SelectAc = AcSelect.acSelectionSetAll
                layoutFilter.SelectObjects()
                m_selectionSet = layoutFilter.SelectionSet
                ' A layout without objects is marked as new.
                If m_selectionSet.Count = 0 Then m_new = True
                bError = False
            Else
                bError = True
            End If
        Catch ex As System.Exception
            bError = True
        End Try
        ' Lagenname zurücksetzen
        If strName <> String.Empty Then
            m_layout.Name = strName

        End If

        Return bError
    End Function


    Public Function SelectHiddenPoint() As List(Of AcadPoint)
        ' Aktive Zeichnungsobjekte eines Planes selektieren
        Dim pointList As New List(Of AcadPoint)
        Dim selPoint As AcadEntity
        Try
            ' Layoutobjekte selektieren
            If m_layout IsNot Nothing Then
                ' Selektionsfilter
                Dim pointFilter As CSelection = New CSelection("_PMPLUS_HIDDENPOINT_")
                Dim lay() As Short = New Short(1) {}
                Dim laycod() As Object = New Object(1) {}
                ' Group 0 keeps only POINT entities and group 8 keeps only those on layer "0".
                lay(0) = 0
                laycod(0) = "POINT"
                lay(1) = 8
                laycod(1) = "0"
                pointFilter.FilterTypeObject = lay
                pointFilter.FilterDataObject = laycod
                pointFilter.SelectMode = CSelection.SelectionMode.None
                pointFilter.SelectAc = AcSelect.acSelectionSetAll
                pointFilter.SelectObjects()
                m_selectionSet = pointFilter.SelectionSet
                ' Returns Nothing when there is no layout, no point or an error. Returns an empty
                ' list when the points exist but all are visible. This also replaces
                ' m_selectionSet.
                If m_selectionSet.Count > 0 Then
                    For Each selPoint In m_selectionSet
                        If selPoint.Visible = False Then
                            pointList.Add(selPoint)
                        End If
                    Next
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As System.Exception
            Return Nothing
        End Try
        Return pointList
    End Function

    Private Function InitLayoutObjects() As Boolean
        ' Nach Änderungen des Layouts sind alle Pläne zu löschen und neu einzulesen
        m_activeViewport = String.Empty
        ' Listen von Vorgängerblock initialisieren
        m_legendenDt = Nothing
        m_legenden = New Dictionary(Of String, CBlock)

        m_polylines = New Dictionary(Of String, CPolyline)
        m_viewports = New Dictionary(Of String, CViewport)


        m_activeViewport = String.Empty
        m_stempel = Nothing
        m_nordpfeil = Nothing

    End Function

    Public Function GetTextByEntity(ByVal autoSpace As Boolean) As String
        Dim s As String = String.Empty
        Dim bGo As Boolean = False
        ' In paper space, text is read only when a viewport is active. When autoSpace is set, the
        ' space is switched first. Otherwise the result is empty.
        If AcadDoc.ActiveSpace = AcActiveSpace.acPaperSpace Then
            If AcadDoc.MSpace = True Then
                bGo = True
            Else
                If autoSpace = True Then
                    VbSetActiveSpace(True)
                    bGo = True
                End If
            End If
        Else
            bGo = True
        End If
        If bGo = True Then
            s = VbGetTextByEntity()
        End If
        Return s
    End Function

    ''' <summary>
    ''' Initialisiert die Viewportlisten für die temporäre Planerstellung
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function InitMapSearchLists() As Boolean
        ' Liste der aktuellen Layouts in der Zeichnung
        Me.m_layoutList = Nothing

        ' Liste aller Viewportobjekte in der Zeichnung
        Me.m_viewportList = Nothing
    End Function

    ''' <summary>
    ''' Either list may be Nothing. When both are given, a non-empty polygon decides the area.
    ''' </summary>
    Public Function GenerateTempMapsByDoubleValues(ByVal cornerPoints As List(Of Double),
                                                   ByVal polygonPoints As List(Of Double),
                                                   ByVal mapPosition As Int16,
                                                   ByVal mapLap As Double,
                                                   ByVal numHorizontal As Boolean) As Boolean
        Dim cornerCoords As CKoordinaten = Nothing
        Dim polyCoords As List(Of CKoordinate) = Nothing

        ' Eckpunkte für die Planfläche holen
        If IsNothing(cornerPoints) = False Then
            ' Eckpunkte gibt es, umrechnen in Koordinaten A und B
            cornerCoords = VbGetKoordinatenByCornerPoints(cornerPoints)
        End If

        ' Polygonpunkte holen
        If IsNothing(polygonPoints) = False Then
            ' Polygonpunkte gibt es, umrechnen in Koordinaten
            polyCoords = VbGetKoordinatenbyDoubleValues(polygonPoints, False)
        End If

        Return GenerateTempMaps(cornerCoords, polyCoords, mapPosition, mapLap, numHorizontal)
    End Function

    ''' <summary>
    ''' Funktion generiert über die definierbare Planfläche (mit gegeben durch äußeren Eckpunkte sowie die
    ''' Begrenzungspunkten der Fläche) temporäre Pläne in Form von Polylien. In der Polyliste werden die Polygonkoordinaten abgelegt.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GenerateTempMaps(ByVal cornerPoints As CKoordinaten,
                                     ByVal polygonPoints As List(Of CKoordinate), ByVal     mapPosition As Int16, ByVal mapLap As Double, ByVal numHorizontal As Boolean) As Boolean
        Dim bError As Boolean = False

        Dim mapFace As CPolyline = Nothing ' Fläche der Pläne

        Dim mapHorizontalLap As Double = mapLap
        Dim mapVerticalLap As Double = mapLap
        Try
            ' Init Center Point Variable
            m_mapCenterPoint = Nothing


            ' Legt eine temporäre Fläche an
            Dim vp As CViewport
            vp = Me.ActiveViewportObj

            ' Kein applikatives Layoutobjekt mehr vorhanden
            If vp Is Nothing Then bError = True

            ' Plänen generieren
            If bError = False Then
                ' Temporäre Fläche anlegen
                mapFace = New CPolyline
                ' Falls Polylinkoordinaten vorhanden sind werden die umfassenden Punkte errechnet
                If polygonPoints IsNot Nothing Then
                    ' Errechnen de Eckpunkte aufgrund der Polygondaten
                    If polygonPoints.Count > 0 Then
                        ' A non-empty polygon replaces any corner points with its bounding box.
                        ' Corner points are used only when there is no polygon.
                        cornerPoints = VbGetBoundingDataByKoordinaten(polygonPoints)
                    End If
                End If

                Dim topWidth As Double = 0
                Dim topHeight As Double = 0

                Dim basisA As CKoordinate

                ' Größe der Pläne
                Dim modelWidth As Double = vp.WidthModel
                Dim modelHeight As Double = vp.HeightModel

                ' Generieren der temporären Pläne
                If vp.Angle <> 0 Then
                    ' mit Einstellung der Entdrehung => Mit Polyline und Eckpunkte auf der Polyline eingeben!!!!
                    mapFace.PointList = VbGetKoordinatenListByCornerKoordinaten(cornerPoints)
                    mapFace.AddPolyline(False)
                    mapFace.Closed = True
                    mapFace.Polyline.Rotate(cornerPoints.GetMidPoint.Point, vp.Angle * -1)

                    '' Aktuelle Werte errechnen
                    Dim newCornerPoint As CKoordinaten = VbGetBoundingData(mapFace.Handle)
                    mapFace.PointList = VbGetKoordinatenListByCornerKoordinaten(newCornerPoint)

                    ' Polyliniendaten dem DB-Objekt zuweisen
                    mapFace.UpdateCoordinates()
                    topWidth = newCornerPoint.Width
                    topHeight = newCornerPoint.Height
                    basisA = New CKoordinate(newCornerPoint.KoordinateA.X, newCornerPoint.KoordinateA.Y, newCornerPoint.KoordinateA.Z)
                Else
                    topWidth = cornerPoints.Width
                    topHeight = cornerPoints.Height
                    basisA = New CKoordinate(cornerPoints.KoordinateA.X, cornerPoints.KoordinateA.Y, cornerPoints.MidPointZ)

                End If

                ' Mittelpunkt für die Planmontage
                Me.m_mapCenterPoint = cornerPoints.GetMidPoint

                ' Weitere Works variablen definieren
                Dim maxXMapCount As Integer = 1
                Dim maxYMapCount As Integer = 1

                ' Anzahl der Pläne bestimmen
                If mapPosition = 2 Then
                    ' Pläne über die gesamte Fläche verteilen, Überlappung ist anteilig
                    ' Horizontale Verteilung
                    Dim mapHCount As Double = topWidth / modelWidth
                    ' Frame count for spreading frames over the whole area: one more than the
                    ' whole number of frames that fit, with the overlap shared out evenly.
                    ' Example: width 250 and frame 100 give 2.5, so 3 frames; overlap (300 - 250)
                    ' / 2 = 25, and the frames start at 0, 75 and 150. An exact fit still gets an
                    ' extra frame: 200 / 100 gives 3 frames with overlap 50. An area of width 0
                    ' gives 1 frame with overlap 0.
                    maxXMapCount = CInt(Fix(mapHCount))
                    ' Prüfung ob durch das verteilen der Pläne, keine entsehen
                    If maxXMapCount <= mapHCount Then
                        maxXMapCount = maxXMapCount + 1
                        If maxXMapCount > 1 Then
                            ' Generierte Anzahl anteilig größer als 1
                            mapHorizontalLap = ((maxXMapCount * modelWidth) - topWidth) / (maxXMapCount - 1)
                        Else
                            ' Erste Generierung, noch keinen Pläne
                            mapHorizontalLap = 0
                        End If
                    Else
                        mapHorizontalLap = 0
                    End If

                    ' Vertikale Verteilung
                    Dim mapVCount As Double = topHeight / modelHeight
                    ' Same rule as the horizontal count, using height. Example: height 180 and
                    ' frame 100 give 2 frames with overlap (200 - 180) / 1 = 20.
                    maxYMapCount = CInt(Fix(mapVCount))
                    ' Prüfung ob durch das verteilen der Pläne, keine entsehen
                    If maxYMapCount <= mapVCount Then
                        maxYMapCount = maxYMapCount + 1
                        If maxYMapCount > 1 Then
                            ' Generierte Anzahl anteilig größer als 1
                            mapVerticalLap = ((maxYMapCount * modelHeight) - topHeight) / (maxYMapCount - 1)
                        Else
                            ' Erste Generierung, noch keinen Pläne
                            mapVerticalLap = 0
                        End If
                    Else
                        mapVerticalLap = 0
                    End If
                Else
                    ' Pläne in die gesamte Fläche mit Überlappung eintragen
                    ' Horizontale Verteilung
                    Dim mapHCount As Double = modelWidth
                    maxXMapCount = 1
                    ' Fixed overlap: add one frame at a time until the covered length reaches the
                    ' area. Each step adds width minus overlap. Example: width 250, frame 100,
                    ' overlap 20 gives 100, 180, 260, so 3 frames. The overlap must stay below the
                    ' frame size, or the covered length never grows.
                    Do Until mapHCount >= topWidth
                        mapHCount = mapHCount + modelWidth - mapHorizontalLap
                        maxXMapCount = maxXMapCount + 1
                    Loop
                    ' Vertikale verteilung
                    mapHCount = modelHeight
                    maxYMapCount = 1
                    Do Until mapHCount >= topHeight
                        mapHCount = mapHCount + modelHeight - mapVerticalLap
                        maxYMapCount = maxYMapCount + 1
                    Loop
                End If

                ' Planmontage generieren, Angelegt werden die Montagepläne am Ende
                ' ....so werden die Pläne unten angelegt die Nummerierung aber oben

                ' Errechnen der maximalen Breite und Höhe der Pläne
                ' Basispunkt liegt auf der Mitte des erechneten Ganzplanes
                ' Errechnen der ungefähren Breite und Höhe der Pläne

                If mapPosition = 0 Then
                    ' Centred placement. Total extent is n frames minus the (n - 1) overlaps.
                    ' Example: 3 frames of 100 with overlap 20 give 260, so X starts 130 left of
                    ' the area's midpoint. Y is the top edge of the block minus one frame height,
                    ' so the first row hangs from the top edge.
                    Dim compWidth As Double = (maxXMapCount * modelWidth) - ((maxXMapCount - 1) * mapHorizontalLap)
                    Dim compHeight As Double = (maxYMapCount * modelHeight) - ((maxYMapCount - 1) * mapVerticalLap)

                    ' Basispunkt für Planelemente
                    basisA.X = cornerPoints.MidPointX - (compWidth * 0.5)
                    basisA.Y = cornerPoints.MidPointY + (compHeight * 0.5) - modelHeight
                Else
                    ' Verschiebung auf den oberen Punkt
                    basisA.Y = basisA.Y + topHeight - modelHeight
                End If

                ' Anlegen von Arrays mit Polylines, PolyNr=Blocknr
                ' Listen aller vorhandenen Pläne
                If Me.m_mapPolygons IsNot Nothing Then
                    ' Old frames are taken out of the drawing before the list is replaced. A
                    ' failed delete is kept in bError, but generation goes on.
                    bError = DeleteTempMaps()
                End If

                ' Neue Liste von Polygenen erstellen
                Dim mapCount As Integer = 0
                Me.m_mapPolygons = New SortedList(Of Integer, CPolyline)

                ' Generieren der Pläne
                If numHorizontal = True Then
                    ' Pläne zuerst horizontal generieren (Nummerisch fortlaufend)
                    For loRow As Integer = 0 To maxYMapCount - 1
                        For loColumn As Integer = 0 To maxXMapCount - 1
                            ' Anlegen der temporären Pläne
                            mapCount = mapCount + 1
                            ' Numbering runs row by row: number 1 is top left, then to the right,
                            ' then the next row down. Each column moves by width minus overlap and
                            ' each row moves down by height minus overlap. The number is the list
                            ' key.
                            Me.m_mapPolygons.Add(mapCount, New CPolyline(New CKoordinate(basisA.X + (loColumn * modelWidth) - (loColumn * mapHorizontalLap), basisA.Y - (loRow * modelHeight) + (loRow * mapVerticalLap), 0), modelWidth, modelHeight))
                        Next
                    Next
                Else
                    ' Pläne zuerst vertikal generieren (Nummerisch fortlaufend)
                    For loColumn As Integer = 0 To maxXMapCount - 1
                        For loRow As Integer = 0 To maxYMapCount - 1
                            ' Anlegen der temporären Pläne
                            mapCount = mapCount + 1
                            ' Numbering runs column by column: number 1 is top left, then down,
                            ' then the next column to the right.
                            Me.m_mapPolygons.Add(mapCount, New CPolyline(New CKoordinate(basisA.X + (loColumn * modelWidth) - (loColumn * mapHorizontalLap), basisA.Y - (loRow * modelHeight) + (loRow * mapVerticalLap), 0), modelWidth, modelHeight))
                        Next
                    Next
                End If

                If Me.m_mapPolygons.Count = 0 Then Me.m_mapPolygons = Nothing
            End If


            ' Stores the overlaps actually used. When frames are spread over the area, these are
            ' the recomputed values and not mapLap.
            Me.m_mapLapValues(0) = mapHorizontalLap
            Me.m_mapLapValues(1) = mapVerticalLap
        Catch excp As System.Exception
            bError = True
        End Try
        ' Temporäre Fläche löschen
        Try

            ' The scratch area shape is removed in its own Try, so it goes even after a failure.
            ' An error here does not change the result.
            If mapFace IsNot Nothing Then
                mapFace.DeletePolyline()
                mapFace = Nothing
            End If
        Catch excp As System.Exception

        End Try
        Return bError
    End Function

    Public Function UpdateDesignationTempMaps(ByVal mapName As String,
                                                ByVal mapView As String,
                                                ByVal mapViewStep As Integer) As Boolean
        ' Anzeige eines leeren Plans ansprechen
        Dim bError As Boolean = False
        Dim vp As CViewport
        Dim mapPoint As CKoordinate
        Dim mapPline As CPolyline
        Dim mapCount As Integer
        Dim mapSerialNo As Integer
        Dim mapViewSerialNo As Integer
        Dim isMapPattern As Boolean
        Dim isMapViewPattern As Boolean

        Dim mapNewName As String
        Dim mapNewView As String

        Dim layMapNamesUsed As List(Of String)
        Dim layMapViewNamesUsed As List(Of String)

        Dim mapTools As MapTools
        Dim mapToolsView As MapTools

        Try

            ' Mapviewport holen
            vp = ActiveViewportObj

            ' Nummerieren des Konturenarrays
            mapCount = 0
            ' Every frame first gets the placeholder "_###_n" for both name and designation. The
            ' loop below overwrites both.
            For Each mapPline In Me.m_mapPolygons.Values
                mapCount = mapCount + 1
                mapPline.MapName = "_###_" & mapCount.ToString
                mapPline.Bezeichnung = "_###_" & mapCount.ToString
            Next

            ' Plannummer in verschiedene Layouts Seriell ignorieren
            mapSerialNo = mapViewStep
            mapViewSerialNo = mapViewStep

            ' Liste der verwendeten Namen erstellen, ein Name kann und in einem Layout welcher sich
            ' von einem anderen Layout unterscheidet gleichzeitig vorkommen.
            layMapNamesUsed = New List(Of String)
            layMapViewNamesUsed = New List(Of String)

            mapTools = New MapTools
            isMapPattern = mapTools.IsStringMapPattern(mapName)
            If isMapPattern = True Then
                mapTools.ReadMapInfos(mapName)
            End If

            mapToolsView = New MapTools
            isMapViewPattern = mapToolsView.IsStringMapPattern(mapView)
            If isMapViewPattern = True Then
                mapToolsView.ReadMapInfos(mapView)
            End If

            ' Namenssuche Plan und Ansicht laufen seriell (!Hier müßte auch die Layoutreihe stimmen. Wllen wir Layout spezifische ???
            ' Nummer (dynamisch) kann Variable sein, im Fall muß einer melden
            ' "Kein Planinhalt"
            For Each mapPline In Me.m_mapPolygons.Values
                ' Nummern und Namensdefinition ansprechen
                ' Plannamen vorbereiten (Durch ansprechen der Hinguppe Name, wird auch die Pattern-Pism geneiert)
                mapNewName = String.Empty
                If isMapPattern = True Then
                    ' Planname vorbereiten, bei nicht Layoutnamen, Layout AnzahlIn Layoutgruppe Null
                    mapPoint = mapPline.GetBasePoint
                    mapTools.XValue = mapPoint.X
                    mapTools.YValue = mapPoint.Y
                    mapNewName = mapTools.GetMapName(vp.Width, vp.Height, True)
                    ' Generieren von Name und SerialNo
                    mapNewName = GetUniqueMapName(mapNewName, True, layMapNamesUsed, -1)
                    ' Ist der Name wieder freigegeben???
                    mapPoint = Nothing
                Else
                    ' Eigentlich unnötig da nicht enthalten
                    mapNewName = GetUniqueMapName(mapName, True, layMapNamesUsed, mapSerialNo)
                End If

                If mapNewName <> String.Empty Then
                    mapPline.MapName = mapNewName
                    ' Zuweisung des neuen Layoutnamen für Fehlersuche innerhalb eines Update im Plannamen
                    layMapNamesUsed.Add(mapNewName.ToUpper)
                Else
                    ' Eigentlich unnötig da nicht enthalten
                    mapPline.MapName = mapName & mapPline.MapNr.ToString
                End If

                ' Planansicht vorbereiten (Durch ansprechen der Hinguppe Name, wird auch die Pattern-Pism geneiert)
                mapNewView = String.Empty
                If isMapViewPattern = True Then
                    ' Planname vorbereiten, bei nicht Layoutnamen, Layout AnzahlIn Layoutgruppe Null
                    mapPoint = mapPline.GetBasePoint
                    mapToolsView.XValue = mapPoint.X
                    mapToolsView.YValue = mapPoint.Y
                    mapNewView = mapToolsView.GetMapName(vp.Width, vp.Height, True)
                    ' Generieren von Name und SerialNo
                    mapNewView = GetUniqueMapName(mapNewView, False, layMapViewNamesUsed, -1)
                    ' Ist der Name wieder freigegeben???
                    mapPoint = Nothing
                Else
                    ' Eigentlich unnötig da nicht enthalten
                    mapNewView = GetUniqueMapName(mapView, False, layMapViewNamesUsed, mapViewSerialNo)
                End If

                If mapNewView <> String.Empty Then
                    mapPline.Bezeichnung = mapNewView
                    ' Zuweisung des neuen Layoutnamen für Fehlersuche innerhalb eines Update im Plannamen
                    layMapViewNamesUsed.Add(mapNewView.ToUpper)
                Else
                    ' Eigentlich unnötig da nicht enthalten
                    mapPline.Bezeichnung = mapView & mapPline.MapNr.ToString
                End If

                ' Werte eintragen
                mapPline.EEDType = CXData.EEDType.KarteModell

                Dim xDt As CXData = New CXData(mapPline)


            Next


        Catch ex As System.Exception
            bError = True
        End Try
        Return bError
    End Function

    ''' <summary>
    ''' Als Zeichnungsobjekt wird immer eine Simple-Polylinie zuteilt
    ''' </summary>
    ''' <param name="cornerPoints"></param>
    ''' <param name="polygonPoints"></param>
    ''' <param name="mapName"></param>
    ''' <param name="mapView"></param>
    ''' <param name="mapViewStep"></param>
    ''' <param name="mapEmpty"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DrawTempMaps(ByVal cornerPoints As List(Of Double),
                                      ByVal polygonPoints As List(Of Double),
                                      ByVal mapName As String,
                                      ByVal mapView As String,
                                      ByVal mapViewStep As Integer,
                                      ByVal mapEmpty As Boolean) As Boolean
        ' Abzeichnen der Temporären Pläne auf dem Plan 

        ' Temporäre Polygonfläche bilden, die sich auf dem Plan befindliche Planlinien werden damit aufgestanzt
        Dim bError As Boolean = False
        Dim mapFace As CPolyline = Nothing
        Dim msgFilter As MyMessageFilter = Nothing

        Try
            If Me.m_mapPolygons IsNot Nothing Then


                Dim mapPoint As CKoordinate
                Dim mapPline As CPolyline
                Dim mapSerialNo As Integer
                Dim mapViewSerialNo As Integer
                Dim isMapPattern As Boolean
                Dim isMapViewPattern As Boolean

                Dim mapNewName As String
                Dim mapNewView As String

                Dim layMapNamesUsed As List(Of String)
                Dim layMapViewNamesUsed As List(Of String)

                Dim mapTools As MapTools
                Dim mapToolsView As MapTools

                ' Plannummer in verschiedene Layouts Seriell ignorieren
                mapSerialNo = mapViewStep
                mapViewSerialNo = mapViewStep

                ' Liste der verwendeten Namen erstellen, ein Name kann und in einem Layout welcher sich
                ' von einem anderen Layout unterscheidet gleichzeitig vorkommen.
                layMapNamesUsed = New List(Of String)
                layMapViewNamesUsed = New List(Of String)

                mapTools = New MapTools
                isMapPattern = mapTools.IsStringMapPattern(mapName)
                If isMapPattern = True Then
                    mapTools.ReadMapInfos(mapName)
                End If

                mapToolsView = New MapTools
                isMapViewPattern = mapToolsView.IsStringMapPattern(mapView)
                If isMapViewPattern = True Then
                    mapToolsView.ReadMapInfos(mapView)
                End If

                ' Messagebox zuweisen
                msgFilter = New MyMessageFilter(Config.Language)
                Application.AddMessageFilter(msgFilter)

                Dim vp As CViewport
                vp = Me.ActiveViewportObj

                ' Umhüllung laden und im Fall die temp. Polylinie auf der Polyfläche löschen
                If polygonPoints Is Nothing Then
                    If vp.Angle <> 0 Then
                        mapFace = New CPolyline(VbGetKoordinatenByCornerPoints(cornerPoints))
                        mapFace.AddPolyline(False)
                        mapFace.Closed = True
                        mapFace.Layer = Def.Optionen.PlanLayer
                    End If
                Else
                    mapFace = New CPolyline(polygonPoints, False)
                    mapFace.AddPolyline(False)
                    mapFace.Closed = True
                    mapFace.Layer = Def.Optionen.PlanLayer
                End If

                Dim mapSerialNumber As Integer = 0
                Dim zeroList As List(Of Integer) = New List(Of Integer)()

                For Each mapNr As Integer In Me.m_mapPolygons.Keys


                    ' Habe ich abgebrochen?
                    Application.DoEvents()


                    mapPline = Me.m_mapPolygons(mapNr)

                    ' Abbruch wurde nicht vorgenommen
                    If msgFilter.bCanceled = False Then
                        ' Generieren der Polylinie
                        Dim genP As Boolean = False

                        ' Frames that already have a drawn polyline are passed over: they are not
                        ' renamed, renumbered or removed.
                        If mapPline.Polyline Is Nothing Then
                            If mapPline.AddPolyline(False) = True Then
                                bError = True
                            Else
                                mapPline.Closed = True
                                mapPline.Layer = Def.Optionen.PlanLayer
                                genP = True

                            End If
                            If Me.m_mapCenterPoint IsNot Nothing And Not vp.Angle = 0 Then
                                mapPline.Polyline.Rotate(Me.m_mapCenterPoint.Point, vp.Angle * -1)
                            End If

                            ' Falls man keine temporäre Fläche besitzt

                            If mapFace IsNot Nothing Then
                                ' A containment result below 1 drops the frame, so only frames
                                ' that fall on the area outline are drawn.
                                If mapFace.IsPolygonInPolygon(mapPline.GetPolylinePoints) < 1 Then
                                    mapPline.DeletePolyline()
                                    genP = False
                                End If
                            End If

                            ' Leere Pläne werden bei "leerer Abzeichnung" nicht abgezeichnet
                            If (genP And mapEmpty AndAlso IsMapPolylineEmpty(mapPline)) Then
                                mapPline.DeletePolyline()
                                genP = False
                            End If

                            ' Kept frames are numbered again in drawing order, so MapNr can differ
                            ' from the list key. Frames that are dropped get MapNr -1 and are
                            ' collected in zeroList.
                            If genP = True Then
                                mapSerialNumber = mapSerialNumber + 1
                                ' Übernahme der Nummer für den Polyline-MapNr
                                mapPline.MapNr = mapSerialNumber
                                mapPline.ParentRef = m_layout.Handle
                                mapPline.ViewportRef = vp.Handle


                                ' Übernahme der Name und Bezeichnung
                                ' Plannamen vorbereiten (Durch ansprechen der Hinguppe Name, wird auch die Pattern-Pism geneiert)
                                mapNewName = String.Empty
                                If isMapPattern = True Then
                                    ' Planname vorbereiten, bei nicht Layoutnamen, Layout AnzahlIn Layoutgruppe Null
                                    mapPoint = mapPline.GetBasePoint
                                    mapTools.XValue = mapPoint.X
                                    mapTools.YValue = mapPoint.Y
                                    mapNewName = mapTools.GetMapName(vp.Width, vp.Height, True)
                                    ' Generieren von Name und SerialNo
                                    mapNewName = GetUniqueMapName(mapNewName, True, layMapNamesUsed, -1)
                                    ' Ist der Name wieder freigegeben???
                                    mapPoint = Nothing
                                Else
                                    ' Eigentlich unnötig da nicht enthalten
                                    mapNewName = GetUniqueMapName(mapName, True, layMapNamesUsed, mapSerialNo)
                                End If

                                If mapNewName <> String.Empty Then
                                    mapPline.MapName = mapNewName
                                    ' Zuweisung des neuen Layoutnamen für Fehlersuche innerhalb eines Update im Plannamen
                                    layMapNamesUsed.Add(mapNewName.ToUpper)
                                Else
                                    ' Eigentlich unnötig da nicht enthalten
                                    mapPline.MapName = mapName & mapSerialNumber.ToString
                                End If

                                ' Planansicht vorbereiten (Durch ansprechen der Hinguppe Name, wird auch die Pattern-Pism geneiert)
                                mapNewView = String.Empty
                                If isMapViewPattern = True Then
                                    ' Planname vorbereiten, bei nicht Layoutnamen, Layout AnzahlIn Layoutgruppe Null
                                    mapPoint = mapPline.GetBasePoint
                                    mapToolsView.XValue = mapPoint.X
                                    mapToolsView.YValue = mapPoint.Y
                                    mapNewView = mapToolsView.GetMapName(vp.Width, vp.Height, True)
                                    ' Generieren von Name und SerialNo
                                    mapNewView = GetUniqueMapName(mapNewView, False, layMapViewNamesUsed, -1)
                                    ' Ist der Name wieder freigegeben???
                                    mapPoint = Nothing
                                Else
                                    ' Eigentlich unnötig da nicht enthalten
                                    mapNewView = GetUniqueMapName(mapView, False, layMapViewNamesUsed, mapViewSerialNo)
                                End If

                                If mapNewView <> String.Empty Then
                                    mapPline.Bezeichnung = mapNewView
                                    ' Zuweisung des neuen Layoutnamen für Fehlersuche innerhalb eines Update im Plannamen
                                    layMapViewNamesUsed.Add(mapNewView.ToUpper)
                                Else
                                    ' Eigentlich unnötig da nicht enthalten
                                    mapPline.Bezeichnung = mapView & mapSerialNumber.ToString
                                End If

                                ' Werte eintragen
                                ' Erweiterte Objektdaten schreiben
                                mapPline.EEDType = CXData.EEDType.KarteModell

                                Dim xData As CXData = New CXData(mapPline)
                            Else
                                ' Die borgenerierte Polyline eliminieren und in der Liste löschen
                                mapPline.MapNr = -1
                                zeroList.Add(mapNr)
                            End If
                        End If
                    Else
                        ' Die borgenerierte Polyline eliminieren und in der Liste löschen
                        mapPline.MapNr = -1
                        zeroList.Add(mapNr)
                    End If
                Next

                ' Removal happens after the loop because the SortedList cannot change while it is
                ' being enumerated.
                For Each mapNr As Integer In zeroList
                    Me.m_mapPolygons.Remove(mapNr)
                Next
                zeroList = Nothing


                ' Message-Filter entfernen!
                Application.RemoveMessageFilter(msgFilter)
                mapTools = Nothing
                mapToolsView = Nothing
            End If

            ' Layout und Viewportlist initialisieren
            Me.m_layoutList = Nothing
            Me.m_viewportList = Nothing

        Catch excp As System.Exception
            bError = True
        End Try
        Try
            If msgFilter IsNot Nothing Then Application.RemoveMessageFilter(msgFilter)

            If mapFace IsNot Nothing Then
                mapFace.DeletePolyline()
                mapFace = Nothing
            End If
        Catch excp As System.Exception

        End Try
        Return bError
    End Function

    Private Function GetUniqueMapName(ByVal startName As String,
                                  ByVal layoutName As Boolean,
                                  ByVal extraList As List(Of String),
                                  ByRef serialNo As Integer) As String
        Dim outPutName As String = startName
        Try
            Dim stayInLoop As Boolean = False
            Dim serialString As String = String.Empty
            Dim zeroSerial As Integer = 0

            ' A serial of -1 adds a bracketed counter only when the name is taken. Example: "A1"
            ' taken gives "A1(1)", then "A1(2)". Any other serial is always appended and increased
            ' until the name is free; the caller's variable keeps the last value.
            If serialNo = -1 Then
                serialString = String.Empty
            Else
                serialString = serialNo.ToString
            End If

            ' Kontrolle der nicht auswahlberechtigten ObjektNamen
            stayInLoop = True
            If layoutName Then
                ' Kontrolle der Layoutnamen
                ' Layoutliste anlegen
                If Me.m_layoutList Is Nothing Then
                    ' The layout list is read once and cached until m_layoutList is reset to
                    ' Nothing.
                    Me.m_layoutList = VbLayoutListe(True)
                End If
                Do While stayInLoop
                    Dim suchName As String = (startName & serialString).ToUpper
                    If m_layoutList.Contains(suchName) Or extraList.Contains(suchName) Then
                        stayInLoop = True
                        If serialNo = -1 Then
                            zeroSerial = zeroSerial + 1
                            serialString = "(" & zeroSerial.ToString & ")"

                        Else
                            serialNo = serialNo + 1

                            serialString = serialNo.ToString

                        End If
                    Else
                        stayInLoop = False
                        ' The name is returned in upper case. On an exception, the unchanged
                        ' startName is returned.
                        outPutName = suchName
                    End If
                Loop
            Else
                ' Kontrolle der Layoutnamen
                ' Layoutliste anlegen
                If Me.m_viewportList Is Nothing Then
                    ' With layoutName False, names are checked against the viewport list, read
                    ' once and cached until m_viewportList is reset.
                    Me.m_viewportList = VbViewportListe(True)
                End If
                Do While stayInLoop
                    Dim suchName As String = (startName & serialString).ToUpper
                    If m_viewportList.ContainsKey(suchName) Or extraList.Contains(suchName) Then
                        stayInLoop = True
                        If serialNo = -1 Then
                            zeroSerial = zeroSerial + 1
                            serialString = "(" & zeroSerial.ToString & ")"
                        Else
                            serialNo = serialNo + 1
                            serialString = serialNo.ToString
                        End If
                    Else
                        stayInLoop = False
                        outPutName = suchName
                    End If
                Loop
            End If
        Catch excp As System.Exception
            outPutName = startName
        End Try
        Return outPutName
    End Function

    Private Function IsMapPolylineEmpty(ByVal mapPl As CPolyline) As Boolean
        Dim bEmpty As Boolean = False
        Try
            ' Alle Objekte auf der Polylinie die nicht zu PMplus gehören sind Parameter,
            ' die nur zu berücksichtigen wären wenn ausgewählt, Standard ist leere Pläne auch anzudrucken
            ' auch wenn nur Schablonenkreuze und Datumsfeld auf der Karte existiert!

            ' Plandaten holen
            Dim polyList As List(Of CKoordinate)
            Dim countCrossing As Integer = 0
            polyList = mapPl.GetPolylinePoints


            ' Objekte auf der Polyline holen (ohne Layoutobjekte)
            Dim planSel As CSelection = New CSelection("_MAP_CONTENT_ALLMODELOBJECTS_")
            planSel.PointList = polyList
            planSel.SelectMode = CSelection.SelectionMode.Polygon
            planSel.SelectAc = AcSelect.acSelectionSetCrossingPolygon
            planSel.SelectObjects()

            ' Counts every object that crosses the frame, then only the model-space objects with
            ' PMplus extended data. The frame counts as empty when no other object crosses it.
            Dim allCrossing As Integer = planSel.SelectionSet.Count

            ' Gilt nur für erweiterte Pline Daten
            Dim lay(1) As Short
            Dim laycod(1) As Object
            ' 1001 is the extended-data application name and 410 the layout name, so only PMplus
            ' objects in model space are counted.
            lay(0) = 1001
            laycod(0) = "PMplus"
            lay(1) = 410
            laycod(1) = "MODEL"

            Dim plArchSel As CSelection = New CSelection("_MAP_CONTENT_PMMODELOBJECTS_")
            plArchSel.FilterDataObject = laycod
            plArchSel.FilterTypeObject = lay
            plArchSel.PointList = polyList
            plArchSel.SelectMode = CSelection.SelectionMode.Polygon
            plArchSel.SelectAc = AcSelect.acSelectionSetCrossingPolygon
            plArchSel.SelectObjects()


            countCrossing = plArchSel.SelectionSet.Count


            If allCrossing > countCrossing Then
                bEmpty = False
            Else
                bEmpty = True
            End If
        Catch excp As System.Exception
            ' On an error the frame is treated as not empty, so it is kept.
            bEmpty = False
        End Try
        Return bEmpty
    End Function
    Public Function GetTempMapsList() As Dictionary(Of String, List(Of String))
        ' Funktion erzeugt eine Liste der temporären Pläne im Layout incl. eventuelle
        ' Fremdpläne aus einem anderen Layout am Zeichnungsbild
        Dim mapList As New Dictionary(Of String, List(Of String))

        Try
            ' When nothing is loaded yet, the frames are read from the drawing first.
            If Me.m_mapPolygons Is Nothing Then GetExistsTempMaps()
            If Me.m_mapPolygons IsNot Nothing Then
                Dim mPline As CPolyline

                For Each mPline In Me.m_mapPolygons.Values
                    ' Null MapNr Pläne sind gelöscht
                    If mPline.Handle <> String.Empty Then
                        Dim mapAttributeList As List(Of String) = New List(Of String)
                        mapAttributeList.Add(mPline.MapNr.ToString)
                        mapAttributeList.Add(mPline.MapName)
                        mapAttributeList.Add(mPline.Bezeichnung)
                        mapAttributeList.Add(mPline.ParentRef)
                        mapAttributeList.Add(mPline.ViewportRef)
                        ' Keyed by polyline handle. The value order is MapNr, MapName,
                        ' Bezeichnung, ParentRef, ViewportRef. A repeated handle throws, and the
                        ' result is Nothing.
                        mapList.Add(mPline.Handle, mapAttributeList)
                    End If
                Next
            End If

        Catch excp As System.Exception
            mapList = Nothing
        End Try
        Return mapList
    End Function

    ''' <summary>
    ''' existTempMap becomes True for the first frame whose stored layout and viewport still exist;
    ''' later frames are not checked. This may switch m_layout to that frame's layout. The error
    ''' result is True when no frame list is loaded.
    ''' </summary>
    Public Function SetTempMapsParentLayout(ByRef existTempMap As Boolean) As Boolean
        ' Datensätze der MapPolygons sind zu aktualisieren, ParendLayout- und 
        ' angewendetem SichtWindows_ID neu zuweisen
        Dim bError As Boolean = False
        Try
            existTempMap = False
            Dim mPline As CPolyline
            For Each mPline In Me.m_mapPolygons.Values
                ' Initieren falls möglich
                If existTempMap = False Then
                    ' Aktiven Viewport holen
                    GetActiveViewport()

                    ' Alle gespeicherten Pläne sind zu testen und anzeigen wenn keine enthalten sind noch nicht liefern
                    ' Aktuellen Plan oder Fremdpläne??
                    Dim layRef As String = mPline.ParentRef
                    Dim vpRef As String = mPline.ViewportRef

                    ' Ist die definition vorhanden
                    If layRef <> String.Empty And vpRef <> String.Empty Then
                        ' Ist noch der gleiche Plan vorhanden?
                        If layRef = m_layout.Handle And vpRef = Me.m_activeViewport Then
                            ' Wieder aanzeigen!
                            existTempMap = True
                            ' Prüfen ob Layout vorhanden
                        Else
                            ' Both handles must still exist. Only then is the frame's layout taken
                            ' over and its viewports loaded to check the viewport reference.
                            If VbExistsHandleObject(layRef) And VbExistsHandleObject(vpRef) Then
                                ' Werte übernehmen
                                m_layout = VbHandleToObject(layRef)

                                ' Layoutobjekte anlegen
                                SelectLayoutAppObjects()
                                ' Viewportprüfung
                                If Me.m_viewports IsNot Nothing Then
                                    If Me.m_viewports.ContainsKey(vpRef) = True Then
                                        existTempMap = True
                                        Me.m_activeViewport = vpRef
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next

        Catch excp As System.Exception
            bError = True
        End Try
        Return bError
    End Function

    Public Function GetExistsTempMaps() As Boolean
        ' Pläne laden
        ' Mittelpunkt muss nicht gesetzt werden
        Dim bError As Boolean
        ' Zeichnungsobjekte selektieren
        Try
            Me.m_mapPolygons = Nothing
            Dim sel As CSelection = New CSelection("_GEN_MAP_POLYLINE_MODEL_OBJECTS_")
            Dim lay(2) As Short
            Dim laycod(2) As Object
            ' Reads PMplus lightweight polylines in model space. Only extended-data type 15 counts
            ' as a frame.
            lay(0) = 0
            laycod(0) = "LWPOLYLINE"
            lay(1) = 410
            laycod(1) = "MODEL"
            lay(2) = 1001
            laycod(2) = "PMplus"
            sel.FilterTypeObject = lay
            sel.FilterDataObject = laycod
            sel.SelectMode = CSelection.SelectionMode.None
            sel.SelectAc = AcSelect.acSelectionSetAll
            sel.SelectObjects()
            ' Layoutprogrammobjekt generieren

            ' Polylineliste anlegen
            If sel.SelectionSet.Count > 0 Then
                Dim ent As AcadEntity

                ' Auslesen der MapObjekte
                Me.m_mapPolygons = New SortedList(Of Integer, CPolyline)
                For Each ent In sel.SelectionSet
                    Dim xDt As CXData = New CXData(ent.Handle, True)
                    If xDt.TypeNr = 15 Then
                        ' Planobjekt anlegen und EEDDaten eintragen
                        Dim xPl As CPolyline = xDt.GetPolylineXDataValues
                        ' Keyed by MapNr. A repeated number throws, which gives the error result
                        ' and keeps only the frames read so far.
                        Me.m_mapPolygons.Add(xPl.MapNr, xPl)
                    End If
                    xDt = Nothing

                Next
            Else
                bError = False
            End If
            If Me.m_mapPolygons IsNot Nothing AndAlso Me.m_mapPolygons.Count = 0 Then Me.m_mapPolygons = Nothing
        Catch excp As System.Exception
            bError = True
        End Try
        Return bError
    End Function

    Public Function DeleteTempMaps() As Boolean
        Return DeleteTempMaps(String.Empty)
    End Function

    ''' <summary>
    ''' An empty reference deletes every frame and drops the list. Otherwise only the polyline with
    ''' that handle is deleted, and the list is read again from the drawing.
    ''' </summary>
    Public Function DeleteTempMaps(ByVal plRef As String) As Boolean

        Dim bError As Boolean
        Try
            If Me.m_mapPolygons IsNot Nothing Then
                Dim mPline As CPolyline
                For Each mPline In Me.m_mapPolygons.Values
                    Dim bdelete As Boolean = True
                    If plRef <> String.Empty Then
                        bdelete = False
                        If mPline.Handle = plRef Then
                            bdelete = True
                        End If
                    End If
                    If bdelete = True Then
                        ' MapNr is set to -1 before the polyline is deleted.
                        mPline.MapNr = -1
                        mPline.DeletePolyline()
                    End If
                Next

            End If
            If plRef = String.Empty Then
                Me.m_mapPolygons = Nothing
            Else
                GetExistsTempMaps()
            End If
        Catch excp As System.Exception
            bError = True
        End Try
        Return bError
    End Function

    Public Function DeleteAllTempMaps() As Boolean
        Dim bError As Boolean
        Try
            Dim th As String

            ' Löschen der generieten Polylinien auf den Einzelzeichungen
            If Me.m_mapLayouts IsNot Nothing Then
                ' Each key is passed on as a polyline handle to delete. Afterwards both lists are
                ' cleared.
                For Each th In Me.m_mapLayouts.Keys
                    DeleteTempMaps(th)
                Next
            End If

            Me.m_mapLayouts = Nothing

            Me.m_mapPolygons = Nothing
        Catch excp As System.Exception
            bError = True
        End Try
        Return bError
    End Function

#End Region




End Class
