' Handles one AutoCAD paper-space layout held in m_layout through COM interop: renaming it,
' deep-copying it with XData references remapped, activating and regenerating it, working out
' paper size, margins and plot area with plot rotation applied, and placing the Stempel, Nordpfeil
' and Legende blocks on it. RenameLayout, CopyLayout, ShowLayout and DeleteLegenden report failure
' with True, and report success through Visual Basic's default return of False. The
' handle-returning functions return an empty string on failure instead. Block placement reads the
' current rows of basMain.Def, so each Select call must come before the values it exposes are
' read. Inserted blocks are kept in m_stempel, m_nordpfeil and m_legenden, which is keyed by block
' handle, and m_legendeRef names the legend the layout refers to.
Imports Autodesk.AutoCAD
Imports Belnotor.Applications.PMplus.Common

Partial Public Class CLayout

#Region " - Variablen - "

    ' Referenzierte Legende(ausgelesen aus XData)

#End Region

#Region " - Funktionen und Prozeduren - "

    ' Layout umbenennen(Achtung: nur AcObjekt, kein Eintrag in Pm-Def)
    Public Function RenameLayout(bezeichnung As String) As Boolean

        ' Returns True when there is no wrapped layout or when setting the name throws, for
        ' example on a name AutoCAD rejects; otherwise it falls through to the default False.
        Try
            If m_layout IsNot Nothing Then
                ' Only the AutoCAD layout object is renamed; the PM definition data is left as it
                ' was.
                m_layout.Name = bezeichnung
            Else
                Return True
            End If

        Catch ex As Exception
            Return True

        End Try

    End Function

    ''' <summary>
    ''' Reports failure as True and passes the new layout, or Nothing, back to the caller through
    ''' copyLayoutObj.
    ''' </summary>
    Public Function CopyLayout(bezeichnung As String, ByRef copyLayoutObj As Interop.Common.AcadLayout) As Boolean
        copyLayoutObj = CopyAcLayout(bezeichnung)

        If copyLayoutObj Is Nothing Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Same as the other overload, but the new layout object is thrown away and only the success
    ''' flag is kept.
    ''' </summary>
    Public Function CopyLayout(bezeichnung As String) As Boolean
        If CopyAcLayout(bezeichnung) Is Nothing Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Adds a layout named bezeichnung, deep-clones every entity of the source layout's block into
    ''' it, and copies the plot settings. It then rewrites the XData handle references on each copy
    ''' so they point at the copies and not at the originals. Returns Nothing when m_layout is
    ''' missing or when any step throws.
    ''' </summary>
    Private Function CopyAcLayout(bezeichnung As String) As Interop.Common.AcadLayout
        Dim acadLayout As Interop.Common.AcadLayout = Nothing

        Try       ' --> Kopieren nur mit ohne COM-Exeption übersetzbar

            If m_layout IsNot Nothing Then

                Dim idMapping = New Generic.Dictionary(Of String, String)

                Dim acadDoc As Interop.AcadDocument = basMain.AcadDoc()
                Dim destinationBlockTableRecord As Interop.Common.AcadBlock
                Dim acadObj As Interop.Common.AcadObject
                Dim xDataHandle As String
                Dim taBlock As Generic.List(Of Interop.Common.AcadObject)

                ' The new layout must exist before the clone, because its Block is the owner that
                ' CopyObjects writes into.
                acadLayout = acadDoc.Layouts.Add(bezeichnung)

                ' Referenziertes Objekt auslesen um dashalb Xdata-Verweis einstellen zu können
                ' Objekte kopieren
                If (m_layout.Block.Count > 0) Then

                    ' Anlegen der Blöcke am Layout
                    taBlock = New Generic.List(Of Interop.Common.AcadObject)
                    Dim i As Integer = 0

                    ' The source entities are gathered into a list so they can be passed as an
                    ' array and later matched to their copies by index.
                    For Each acadObj In m_layout.Block
                        taBlock.Add(acadObj)
                        i += 1
                    Next

                    ' Deep clone aller Objekte des default Layouts 
                    Dim box As Object = taBlock.ToArray()
                    Dim owner As Object = acadLayout.Block
                    Dim idPairs As New Object
                    ' The idPairs result is never read. Old and new handles are paired by position
                    ' in the loop below.
                    acadDoc.CopyObjects(box, owner, idPairs)

                    ' Auslesen aller zu kopierenden Layout Objekte
                    idMapping.Add(m_layout.Handle, acadLayout.Handle)

                    i = 0
                    ' The copy at position i in the new layout's block is taken to be the clone of
                    ' taBlock(i). For example, if the source holds a viewport and a block
                    ' reference, the mapping becomes viewport to first copy and reference to
                    ' second copy.
                    For Each acadObj In acadLayout.Block
                        ' A handle that is already a key makes Dictionary.Add throw, so the whole
                        ' copy returns Nothing through the catch.
                        idMapping.Add(taBlock(i).Handle, acadObj.Handle)
                        i += 1
                    Next

                End If

                ' Übertragen der Layout Plot Einstellungen
                acadLayout.CopyFrom(m_layout)

                ' Xdata ergänzen

                ' Für Block: Auslesen der referenzierten Objekte(Vorlage und Layout)
                ' Für Layout: Handle des Scalumeinstellungsrechtecks
                ' Auslesen des Objekt Ids der Xdata Verweise und entsprecheden Ersatz bei der referenzierten Attributinstanz einfügen
                Dim XDataObj As CXData

                ' Every mapped target is visited, including the new layout itself, which was
                ' mapped from the source layout's handle. Any XData reference to an old handle is
                ' replaced by the matching new handle. When the source block was empty, the
                ' mapping is empty and nothing is rewritten.
                For Each xDataHandle In idMapping.Values
                    XDataObj = New CXData(xDataHandle)
                    XDataObj.ReplaceXDataRefValues(idMapping)
                Next

            End If

        Catch ex As Exception
            ' On any error the caller gets Nothing, so both CopyLayout overloads return True.
            acadLayout = Nothing

        End Try

        Return acadLayout
    End Function

    Public Function RegenLayout() As Boolean
        ' Passes on the result of the document regen without zooming.
        Return basCommon.VbRegenAcadDoc(True)
    End Function

    Public Function RegenLayout(zoomExtent As Boolean) As Boolean
        Dim ret As Boolean = basCommon.VbRegenAcadDoc(True)
        ' Zoom extents runs only when the regen returned False and zoomExtent is set. In that case
        ' the zoom's result replaces the regen result. For example, regen False with zoomExtent
        ' True returns whatever VbZoomExtents returns.
        If ret = False And zoomExtent = True Then
            ret = basCommon.VbZoomExtents()
        End If
        Return ret
    End Function

    Public Function ShowLayout(updateLayout As Boolean) As Boolean
        Try
            ' Both operands of And are evaluated, so basMain.AcadDoc is read even when m_layout is
            ' Nothing.
            If m_layout IsNot Nothing And basMain.AcadDoc IsNot Nothing Then
                basMain.AcadDoc.ActiveLayout = m_layout
                If updateLayout Then
                    basMain.AcadDoc.Regen(Interop.Common.AcRegenType.acActiveViewport)
                End If
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function

    Public Function ShowLayout(bezeichnung As String, updateLayout As Boolean) As Boolean
        Try
            If basMain.AcadDoc IsNot Nothing Then
                ' Looking up an unknown layout name throws, and the catch then returns True.
                Dim acadLayout As Interop.Common.AcadLayout = basMain.AcadDoc.Layouts.Item(bezeichnung)
                basMain.AcadDoc.ActiveLayout = acadLayout
                If updateLayout Then
                    basMain.AcadDoc.Regen(Interop.Common.AcRegenType.acActiveViewport)
                End If
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function


    ''' <summary>
    ''' Returns the localized paper name of the layout's current media, or an empty string when no
    ''' media is set or the lookup throws.
    ''' </summary>
    Private Function GetFormatByLayout() As String
        Dim formatName As String = String.Empty
        Try
            ' The refresh makes sure the localized name matches the plotter configuration as it is
            ' now.
            If Not m_layout.CanonicalMediaName = String.Empty Then
                ' Update des Layouts um Änderung des Plotmediums zu erkennen
                m_layout.RefreshPlotDeviceInfo()
                ' MediaName auslesen
                formatName = m_layout.GetLocaleMediaName(m_layout.CanonicalMediaName)
            End If
        Catch ex As Exception
            formatName = String.Empty
        End Try
        Return formatName
    End Function

    ''' <summary>
    ''' Translates a localized paper name back into the canonical media name used by the plot
    ''' device. Returns an empty string when nothing matches.
    ''' </summary>
    Private Function GetMedianameByFormat(formatName As String) As String
        Dim mediaName As String = String.Empty
        Dim medianamesList As Object
        Dim i As Object
        Try
            ' Update des Layouts um Änderung des Plotmediums zu erkennen
            m_layout.RefreshPlotDeviceInfo()
            ' Auslesen der Namen der Plotausgabegeräte(Canonical Media Names)
            medianamesList = m_layout.GetCanonicalMediaNames()

            ' The canonical name list comes back as a COM array, so its bounds are read with
            ' LBound and UBound and are not assumed to start at zero.
            For i = LBound(medianamesList) To UBound(medianamesList)
                ' The match ignores case. The loop does not stop at the first hit, so when several
                ' entries match, the last one wins.
                If UCase(formatName) = UCase(m_layout.GetLocaleMediaName(medianamesList(i))) Then
                    mediaName = medianamesList(i)
                End If
            Next
        Catch ex As Exception
            mediaName = String.Empty
        End Try
        Return mediaName
    End Function

    ' Bestimmen der Papiergröße für das aktuelle Layout unter Berücksichtigung der Ausrichtung
    Private Function GetPaperSizeKoordinatenText() As String
        ' Stays empty only when the size object is Nothing. A missing layout still gives text
        ' built from the default coordinate.
        Dim koordinatenText As String = String.Empty
        Dim koordinate As CKoordinate = GetPaperSizeKoordinate()

        If Not IsNothing(koordinate) Then
            ' Produces width, then " x ", then height, using the orientation-corrected values from
            ' GetPaperSizeKoordinate.
            koordinatenText = koordinate.StrX & " x " & koordinate.StrY
        End If

        Return koordinatenText
    End Function

    ''' <summary>
    ''' Returns the paper size as drawn on screen. For 90 and 270 degree rotation, width and height
    ''' are swapped. For example, a 210 by 297 sheet plotted at 90 degrees gives X 297 and Y 210.
    ''' Any error gives 0 by 0.
    ''' </summary>
    Private Function GetPaperSizeKoordinate() As CKoordinate
        Dim koordinate As New CKoordinate
        ' Papiermaße

        Try
            If m_layout IsNot Nothing Then
                Dim paperWidth, paperHeight As Double
                m_layout.GetPaperSize(paperWidth, paperHeight)
                ' Only 0 and 180 degrees keep the native orientation; every other rotation value
                ' takes the swap branch.
                If m_layout.PlotRotation = Interop.Common.AcPlotRotation.ac0degrees Or m_layout.PlotRotation = Interop.Common.AcPlotRotation.ac180degrees Then
                    koordinate.X = paperWidth
                    koordinate.Y = paperHeight
                Else
                    koordinate.X = paperHeight
                    koordinate.Y = paperWidth
                End If
            End If

            Return koordinate

        Catch ex As Exception
            koordinate.X = 0
            koordinate.Y = 0
        End Try

        Return koordinate
    End Function

    Public Function GetViewportPositionByJigCorner() As CKoordinate
        Dim vpLowerLeftCornerPosition As CKoordinate
        vpLowerLeftCornerPosition = New CKoordinate
        ' m_jigCorner must be set before this call, because these first reads happen outside the
        ' Try.
        vpLowerLeftCornerPosition.X = m_jigCorner.KoordinateA.X
        vpLowerLeftCornerPosition.Y = m_jigCorner.KoordinateA.Y


        Try
            Dim marginKoordinaten As CKoordinaten = GetPaperMarginsKoordinate()
            ' Shifts the jig corner by the left and bottom margins. For example, a corner at 10,20
            ' with margins of 5 and 7 gives 15,27.
            vpLowerLeftCornerPosition.X = m_jigCorner.KoordinateA.X + marginKoordinaten.KoordinateA.X
            vpLowerLeftCornerPosition.Y = m_jigCorner.KoordinateA.Y + marginKoordinaten.KoordinateA.Y

        Catch ex As Exception
            ' If the margins cannot be read, the jig corner's own KoordinateA object is returned.
            vpLowerLeftCornerPosition = m_jigCorner.KoordinateA
        End Try

        Return vpLowerLeftCornerPosition
    End Function

    Private Function GetPlotAreaKoordinate() As CKoordinate
        Dim plotKoordinate As New CKoordinate

        Try
            ' Both helpers apply the same rotation swap, so the subtraction below works on
            ' matching axes.
            plotKoordinate = GetPaperSizeKoordinate()
            Dim marginKoordinaten As CKoordinaten = GetPaperMarginsKoordinate()
            ' Usable width is paper width minus the left and right margins. For example, 297 minus
            ' 5 minus 5 gives 287; height is handled the same way with the bottom and top margins.
            plotKoordinate.X = plotKoordinate.X - marginKoordinaten.KoordinateA.X - marginKoordinaten.KoordinateB.X
            plotKoordinate.Y = plotKoordinate.Y - marginKoordinaten.KoordinateA.Y - marginKoordinaten.KoordinateB.Y
        Catch ex As Exception
            plotKoordinate.X = 0
            plotKoordinate.Y = 0

        End Try

        Return plotKoordinate
    End Function

    Private Function GetPaperMarginsKoordinate() As CKoordinaten
        Dim marginKoordinate As New CKoordinaten
        Dim p1 As New CKoordinate
        Dim p2 As New CKoordinate
        marginKoordinate.KoordinateA = p1
        marginKoordinate.KoordinateB = p2

        Try

            If m_layout IsNot Nothing Then

                Dim leftBottomMargin, rightTopMargin As Object
                leftBottomMargin = New Object
                rightTopMargin = New Object
                ' AutoCAD fills two two-element arrays: the lower-left margin and the upper-right
                ' margin of the sheet.
                m_layout.GetPaperMargins(leftBottomMargin, rightTopMargin)

                If m_layout.PlotRotation = Interop.Common.AcPlotRotation.ac0degrees Or m_layout.PlotRotation = Interop.Common.AcPlotRotation.ac180degrees Then
                    marginKoordinate.KoordinateA.X = leftBottomMargin(0)
                    marginKoordinate.KoordinateA.Y = leftBottomMargin(1)
                    marginKoordinate.KoordinateB.X = rightTopMargin(0)
                    marginKoordinate.KoordinateB.Y = rightTopMargin(1)
                Else
                    ' For 90 and 270 degree rotation the components are swapped, the same way as
                    ' in GetPaperSizeKoordinate, so the margins line up with the rotated sheet
                    ' axes.
                    marginKoordinate.KoordinateA.X = leftBottomMargin(1)
                    marginKoordinate.KoordinateA.Y = leftBottomMargin(0)
                    marginKoordinate.KoordinateB.X = rightTopMargin(1)
                    marginKoordinate.KoordinateB.Y = rightTopMargin(0)
                End If
            End If

        Catch ex As Exception
            marginKoordinate.KoordinateA.X = 0
            marginKoordinate.KoordinateA.Y = 0
            marginKoordinate.KoordinateB.X = 0
            marginKoordinate.KoordinateB.Y = 0

        End Try

        Return marginKoordinate
    End Function

#Region " - Block Handling - "

    ''' <summary>
    ''' A Stempel counts as present only when the block object exists and has a non-empty handle.
    ''' </summary>
    Public Function StempelExists() As Boolean
        If m_stempel Is Nothing Then
            Return False
        Else
            If Not m_stempel.Handle = String.Empty Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Same rule as StempelExists, applied to the north arrow block.
    ''' </summary>
    Public Function NordpfeileExists() As Boolean
        If m_nordpfeil Is Nothing Then
            Return False
        Else
            If Not m_nordpfeil.Handle = String.Empty Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' True only when the legend dictionary exists and holds at least one entry.
    ''' </summary>
    Public Function LegendenExists() As Boolean
        If m_legenden Is Nothing Then
            Return False
        Else
            If m_legenden.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Public Property Stempel() As CBlock
        Get
            Return m_stempel
        End Get
        Set(value As CBlock)
            m_stempel = value
        End Set
    End Property

    Public Property Nordpfeil() As CBlock
        Get
            Return m_nordpfeil
        End Get
        Set(value As CBlock)
            m_nordpfeil = value
        End Set
    End Property

    ''' <summary>
    ''' Keys are expected to be block handles. InsertBlock and ChangeBlockRef both store and look up
    ''' legends by handle.
    ''' </summary>
    Public Property Legenden() As Generic.Dictionary(Of String, CBlock)
        Get
            Return m_legenden
        End Get
        Set(value As Generic.Dictionary(Of String, CBlock))
            m_legenden = value
        End Set
    End Property

    ' Referenzierte Legende(ausgelesen aus XData)
    Public ReadOnly Property Legende() As CBlock
        Get
            Dim legendeBlock As CBlock = Nothing
            ' An empty reference is the signal that it has not been resolved yet. GetLegendeRef is
            ' expected to fill m_legendeRef.
            If m_legendeRef = String.Empty Then
                ' Legende Ref muss ermittelt werden, da noch nicht angefordert wurde
                GetLegendeRef()
            End If

            If Not m_legenden Is Nothing Then
                If m_legenden.Count > 0 And Not m_legendeRef = String.Empty Then
                    ' If the resolved handle is not a key in the dictionary, Item throws, and the
                    ' exception is not caught here.
                    legendeBlock = m_legenden.Item(m_legendeRef)
                End If
            End If

            Return legendeBlock
        End Get
    End Property

    ''' <summary>
    ''' Setting the value to an empty string makes the next read of Legende resolve the reference
    ''' again.
    ''' </summary>
    Public Property LegendeRef() As String
        Get
            Return m_legendeRef
        End Get
        Set(value As String)
            m_legendeRef = value
        End Set
    End Property

    Public Property LegendenDataTable As DataTable
        Get
            Return m_legendenDt
        End Get
        Set(value As DataTable)
            m_legendenDt = value
        End Set
    End Property

    ''' <summary>
    ''' Returns every legend except the referenced one. Returns an empty dictionary when no legends
    ''' exist and Nothing when enumeration throws.
    ''' </summary>
    Public Function GetAdditionalLegenden() As Generic.Dictionary(Of String, CBlock)
        Dim additionalLegenden = New Generic.Dictionary(Of String, CBlock)

        Try

            If m_legenden IsNot Nothing Then
                Dim legendeName As String = String.Empty

                For Each legendeName In m_legenden.Keys
                    ' m_legendeRef is used as it stands and is not resolved first. If it is still
                    ' empty, every legend is returned.
                    If Not legendeName = m_legendeRef Then
                        additionalLegenden.Add(legendeName, m_legenden.Item(legendeName))
                    End If
                Next
            End If

        Catch ex As Exception
            ' Callers must handle Nothing as well as an empty dictionary.
            additionalLegenden = Nothing

        End Try

        Return additionalLegenden
    End Function

    Public Function GetLegendenNameList(ByVal enumeration As Boolean, ByVal enumerationSign As String) As Generic.List(Of String)
        ' Liste der Legenden Namen der Legenden DIctionary erstellen
        Dim legendeNames = New Generic.List(Of String)

        Try

            ' alle Legenden Dictionary Objekte durchlaufen und in die Liste hinzufügen
            Dim i As Integer = 0
            ' If m_legenden is Nothing, the exception is swallowed and an empty list is returned.
            ' An error partway through returns the names collected so far.
            For Each block As CBlock In m_legenden.Values
                Dim legendeName As String = block.GetBlockName(m_unknownName)

                If legendeName <> String.Empty Then
                    ' Only named blocks are counted, so numbering has no gaps. For example, with
                    ' sign "L" and the first block unnamed, the second block becomes "L1. name".
                    i += 1
                    If enumeration Then
                        legendeNames.Add(enumerationSign & i.ToString & ". " & legendeName)
                    Else
                        legendeNames.Add(legendeName)
                    End If
                End If
            Next

        Catch ex As Exception
        End Try

        Return legendeNames
    End Function

    Public Function InsertBlock(blkType As BlockType, blkId As Integer, faktor As Double, rotation As Double) As String
        ' -1 means no legend option is used, and the zero offsets place the block exactly at its
        ' configured point.
        Return InsertBlock(blkType, blkId, faktor, rotation, -1, 0, 0)
    End Function

    Public Function InsertBlock(blkType As BlockType, blkId As Integer, faktor As Double, rotation As Double, legOptId As Integer) As String
        Return InsertBlock(blkType, blkId, faktor, rotation, legOptId, 0, 0)
    End Function

    Public Function InsertBlock(blkType As BlockType, blkId As Integer, faktor As Double, rotation As Double, legOptId As Integer, offsetX As Double, offsetY As Double) As String
        Dim blockHandle As String
        Dim folder As String
        Dim blkName As String
        Dim faktorX As Double = 1
        Dim faktorY As Double = 1
        Dim faktorZ As Double = 1
        Dim einfPunktX As Double = 0
        Dim einfPunktY As Double = 0
        Dim einfPunktZ As Double = 0

        Try
            ' SelectTypen and SelectBloecke set the current rows that Def.Typen and Def.Bloecke
            ' expose, so each selection must come before the values it provides are read.
            basMain.Def.SelectTypen(blkType)
            ' The block folder is the data root from the configuration plus only the last folder
            ' name of the type's directory.
            folder = IO.Path.Combine(basMain.Config.Daten, Utils.GetLastFolderName(basMain.Def.Typen.Verzeichnis))
            basMain.Def.SelectBloecke(blkId)
            blkName = basMain.Def.Bloecke.Block
            ' The caller's factor scales both the per-axis factors and the insertion offsets. For
            ' example, faktor 2 with FaktorX 1.5 and EinfPunktX 10 gives a scale of 3 and an
            ' offset of 20.
            faktorX = faktor * basMain.Def.Bloecke.FaktorX
            faktorY = faktor * basMain.Def.Bloecke.FaktorY
            faktorZ = faktor * basMain.Def.Bloecke.FaktorZ
            einfPunktX = faktor * basMain.Def.Bloecke.EinfPunktX
            einfPunktY = faktor * basMain.Def.Bloecke.EinfPunktY
            einfPunktZ = faktor * basMain.Def.Bloecke.EinfPunktZ
            ' The definition's rotation is converted to radians and added to the rotation passed
            ' in by the caller.
            rotation += basCommon.VbConvertToRadiansAngle(basMain.Def.Bloecke.Drehung)

            Dim insertPoint(2) As Double
            Dim plotArea As CKoordinate = Nothing
            Dim pointList As Generic.List(Of CKoordinate) = Nothing

            Select Case blkType
                Case BlockType.Stempel
                    ' Mode 1 places the block relative to the fourth point of the sheet border
                    ' polyline. Mode 2 measures X from the right edge of the plot area and uses Y
                    ' as given. Any other value uses the configured point as an absolute position.
                    Select Case basMain.Def.Optionen.StempelEP
                        Case 1
                            pointList = GeneratePointList(PolylineType.Blattrand, Nothing)
                            ' Index 3 is the fourth point returned by GeneratePointList for the
                            ' sheet border.
                            insertPoint(0) = basMain.Def.Optionen.StempelEPX + pointList(3).X
                            insertPoint(1) = basMain.Def.Optionen.StempelEPY + pointList(3).Y
                            insertPoint(2) = 0
                        Case 2
                            plotArea = GetPlotAreaKoordinate()
                            ' For example, with a plot area 287 wide and StempelEPX set to -100,
                            ' the block is placed at X 187 before the offsets are added.
                            insertPoint(0) = basMain.Def.Optionen.StempelEPX + plotArea.X
                            insertPoint(1) = basMain.Def.Optionen.StempelEPY
                            insertPoint(2) = 0
                        Case Else
                            insertPoint(0) = basMain.Def.Optionen.StempelEPX
                            insertPoint(1) = basMain.Def.Optionen.StempelEPY
                            insertPoint(2) = 0
                    End Select

                Case BlockType.Nordpfeil
                    Select Case basMain.Def.Optionen.NordpfeilEP
                        Case 1
                            pointList = GeneratePointList(PolylineType.Blattrand, Nothing)
                            insertPoint(0) = basMain.Def.Optionen.NordpfeilEPX + pointList(3).X
                            insertPoint(1) = basMain.Def.Optionen.NordpfeilEPY + pointList(3).Y
                            insertPoint(2) = 0
                        Case 2
                            plotArea = GetPlotAreaKoordinate()
                            insertPoint(0) = basMain.Def.Optionen.NordpfeilEPX + plotArea.X
                            insertPoint(1) = basMain.Def.Optionen.NordpfeilEPY
                            insertPoint(2) = 0
                        Case Else
                            insertPoint(0) = basMain.Def.Optionen.NordpfeilEPX
                            insertPoint(1) = basMain.Def.Optionen.NordpfeilEPY
                            insertPoint(2) = 0
                    End Select

                Case BlockType.Legende
                    ' A positive legend option id takes the position from that legend's own
                    ' settings; otherwise the general options are used.
                    If legOptId > 0 Then
                        basMain.Def.SelectLegendeByLOId(legOptId)
                        Select Case basMain.Def.Legende.LegendeEP
                            Case 1
                                pointList = GeneratePointList(PolylineType.Blattrand, Nothing)
                                insertPoint(0) = basMain.Def.Legende.LegendeEPX + pointList(3).X
                                insertPoint(1) = basMain.Def.Legende.LegendeEPY + pointList(3).Y
                                insertPoint(2) = 0
                            Case 2
                                plotArea = GetPlotAreaKoordinate()
                                insertPoint(0) = basMain.Def.Legende.LegendeEPX + plotArea.X
                                insertPoint(1) = basMain.Def.Legende.LegendeEPY
                                insertPoint(2) = 0
                            Case Else
                                insertPoint(0) = basMain.Def.Legende.LegendeEPX
                                insertPoint(1) = basMain.Def.Legende.LegendeEPY
                                insertPoint(2) = 0
                        End Select
                    Else
                        Select Case basMain.Def.Optionen.LegendeEP
                            Case 1
                                pointList = GeneratePointList(PolylineType.Blattrand, Nothing)
                                insertPoint(0) = basMain.Def.Optionen.LegendeEPX + pointList(3).X
                                insertPoint(1) = basMain.Def.Optionen.LegendeEPY + pointList(3).Y
                                insertPoint(2) = 0
                            Case 2
                                plotArea = GetPlotAreaKoordinate()
                                insertPoint(0) = basMain.Def.Optionen.LegendeEPX + plotArea.X
                                insertPoint(1) = basMain.Def.Optionen.LegendeEPY
                                insertPoint(2) = 0
                            Case Else
                                insertPoint(0) = basMain.Def.Optionen.LegendeEPX
                                insertPoint(1) = basMain.Def.Optionen.LegendeEPY
                                insertPoint(2) = 0
                        End Select
                    End If

                ' Vorlage, and any type not listed, leaves the insert point at the array's default
                ' of zero, so only the offsets below move it.
                Case BlockType.Vorlage

            End Select

            ' The caller's offsets and the scaled insertion base point are added for X and Y. Z
            ' receives only the base point offset.
            insertPoint(0) = insertPoint(0) + offsetX + einfPunktX
            insertPoint(1) = insertPoint(1) + offsetY + einfPunktY
            insertPoint(2) = insertPoint(2) + einfPunktZ

            blockHandle = InsertBlock(blkType, blkId, folder, blkName, insertPoint, faktorX, faktorY, faktorZ, rotation)

        Catch ex As Exception
            ' Any failure along the way, including a definition row that cannot be selected,
            ' returns an empty handle.
            blockHandle = String.Empty
        End Try

        Return blockHandle
    End Function

    Public Function InsertBlock(blkType As BlockType, blkId As Integer, folder As String, blkname As String, insertPoint() As Double, faktorX As Double, faktorY As Double, faktorZ As Double, rotation As Double) As String
        Dim blockHandle As String
        Dim newHandle As String = String.Empty

        Try
            Dim block As New CBlock

            ' When no folder is given, the type's directory is used as stored, without combining
            ' it with the data root.
            If folder = String.Empty Then
                basMain.Def.SelectTypen(blkType)
                folder = basMain.Def.Typen.Verzeichnis
            End If

            block.DbId = blkId
            block.InsertBlock(folder, blkname, insertPoint, faktorX, faktorY, faktorZ, rotation)

            ' The block is registered only when the insert actually produced a reference with a
            ' handle; otherwise an empty handle is returned.
            If block.BlockRef IsNot Nothing AndAlso block.Handle <> String.Empty Then
                Select Case blkType
                    Case BlockType.Stempel
                        block.EEDType = CXData.EEDType.Stempel
                        m_stempel = block
                    Case BlockType.Nordpfeil
                        block.EEDType = CXData.EEDType.Nordpfeil
                        m_nordpfeil = block
                    Case BlockType.Legende
                        block.EEDType = CXData.EEDType.Legende
                        ' Legends are keyed by handle, so inserting a handle that already exists
                        ' replaces that entry instead of adding a duplicate.
                        If Not m_legenden.ContainsKey(block.Handle) Then
                            m_legenden.Add(block.Handle, block)
                        Else
                            m_legenden.Item(block.Handle) = block
                        End If
                    ' Sonstig blocks get no EED type and are not stored in any field. Vorlage is
                    ' not matched here, so it is neither tagged nor stored.
                    Case BlockType.Sonstig
                        block.EEDType = CXData.EEDType.None
                End Select

                newHandle = block.Handle
                ' The CXData object is created and not kept, so any effect comes from its
                ' constructor working on the block.
                Dim xData As New CXData(block)
            End If

            blockHandle = newHandle

        Catch ex As Exception
            blockHandle = String.Empty
        End Try

        Return blockHandle
    End Function

    Public Function ChangeBlockRef(blkType As BlockType, blkId As Integer) As String
        Return ChangeBlockRef(blkType, blkId, String.Empty)
    End Function

    Public Function ChangeBlockRef(blkType As BlockType, blkId As Integer, blkHandle As String) As String
        Dim newHandle As String = String.Empty
        Dim folder As String = String.Empty
        Dim blkName As String = String.Empty

        Try
            ' The folder here is the type directory as stored, which is not the combined path that
            ' the scaled InsertBlock builds.
            basMain.Def.SelectTypen(blkType)
            folder = basMain.Def.Typen.Verzeichnis
            basMain.Def.SelectBloecke(blkId)
            blkName = basMain.Def.Bloecke.Block

            Dim block As CBlock = Nothing

            Select Case blkType
                Case BlockType.Stempel
                    block = m_stempel
                Case BlockType.Nordpfeil
                    block = m_nordpfeil
                Case BlockType.Legende
                    ' Without an explicit handle, the layout's referenced legend is changed. The
                    ' reference is resolved first if it is still empty.
                    If blkHandle = String.Empty Then
                        If m_legendeRef = String.Empty Then
                            GetLegendeRef()
                        End If
                        blkHandle = m_legendeRef
                    End If
                    If blkHandle <> String.Empty And m_legenden.Count > 0 Then
                        ' A handle that is not in the dictionary makes Item throw, and the catch
                        ' then returns an empty handle.
                        block = m_legenden.Item(blkHandle)
                    End If
                Case BlockType.Sonstig
                    block = Nothing
            End Select

            ' block.ChangeBlockRef returns False on success, so only a successful swap goes on to
            ' update the handle and DbId.
            If block IsNot Nothing AndAlso Not block.ChangeBlockRef(folder, blkName) Then
                newHandle = block.BlockRef.Handle
                block.DbId = blkId

                Select Case blkType
                    Case BlockType.Legende
                        Dim legenden As New Generic.Dictionary(Of String, CBlock)
                        Dim i As Integer = 0
                        Dim legendeHandle As String = String.Empty

                        ' The dictionary is rebuilt in the order it enumerates, so the changed
                        ' legend's entry moves to its new handle while the others keep theirs.
                        For Each legendeBlock As CBlock In m_legenden.Values
                            If legendeBlock.Handle = blkHandle Then
                                legenden.Add(block.Handle, block)
                                legendeHandle = block.Handle
                            Else
                                legenden.Add(legendeBlock.Handle, legendeBlock)
                                legendeHandle = legendeBlock.Handle
                            End If

                            ' The first entry becomes the reference. For example, when changing
                            ' the second of legends A and B, the result is A and the new B, and
                            ' m_legendeRef is A's handle.
                            If i = 0 Then
                                m_legendeRef = legendeHandle
                            End If
                            i += 1
                        Next

                        m_legenden = Nothing
                        m_legenden = legenden
                End Select

                ' As in InsertBlock, creating the CXData object is what applies the block's XData;
                ' the object itself is not kept.
                Dim xData As New CXData(block)
            End If

        Catch ex As Exception
            newHandle = String.Empty
        End Try

        Return newHandle
    End Function

    Public Function DeleteStempel() As Boolean
        ' The Stempel and Nordpfeil are each held in a single field, so no handle is passed.
        Return DeleteBlock(BlockType.Stempel, String.Empty)
    End Function

    Public Function DeleteNordpfeil() As Boolean
        Return DeleteBlock(BlockType.Nordpfeil, String.Empty)
    End Function

    Public Function DeleteLegende(handle As String) As Boolean
        Return DeleteBlock(BlockType.Legende, handle)
    End Function

    Public Function DeleteLegenden() As Boolean
        ' Starts as False, so an empty legend dictionary reports success.
        Dim ret As Boolean = False
        Dim legendeBlock As CBlock

        Try
            ' True if any single deletion reported failure. A missing dictionary also yields True
            ' through the catch. A copy is walked, as each deletion removes its entry.
            For Each legendeBlock In New List(Of CBlock)(m_legenden.Values)
                If DeleteBlock(BlockType.Legende, legendeBlock.Handle) Then
                    ret = True
                End If
            Next

        Catch ex As Exception
            ret = True
        End Try

        Return ret
    End Function


#End Region

#End Region

End Class
