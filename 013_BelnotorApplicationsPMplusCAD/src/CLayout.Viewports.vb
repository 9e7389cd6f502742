' Keeps the layout's viewports in m_viewports, a dictionary keyed by viewport handle strings, and
' tracks one of them as the active viewport in m_activeViewport. The active handle is resolved in
' this order: from the ViewportRef stored in the stamp block (m_stempel), then from the north
' arrow (m_nordpfeil), and otherwise by choosing the largest non-overview viewport.
' SetActiveViewportInBlocks writes the handle back into both blocks, and the SetBlockValues
' methods push the active viewport's values into the stamp and its angle into the north arrow.
' AddViewport creates and registers viewports, and DeleteViewport first removes the plan polylines
' that reference a viewport from m_polylines. Many Boolean results report failure with True and
' swallow the exception.
#Region "Imports"

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Windows.Forms.Cursors
Imports System.Runtime.InteropServices
Imports Belnotor.Libraries.PMplus.CAD

#End Region 'Imports

Partial Public Class CLayout

#Region "Fields"

    ' Stempel

    ' Viewports

#End Region

#Region "Properties"

    ''' <summary>
    ''' Deletes the entities for the given handles and drops them from m_polylines;
    ''' DeleteOldViewportPlanPolylines supplies the list. Keys that are not in the dictionary are
    ''' skipped, so an empty or stale list returns False.
    ''' </summary>
    Private Function DeletePolylinesByKey(ByVal keyList As List(Of String)) As Boolean
        ' Despite its name, this is an error flag: it starts False and becomes True only through a
        ' failed delete or an exception.
        Dim success As Boolean

        Try
            Dim key As String
            ' Each entity is deleted before its key is removed; a failed delete gives True. An
            ' exception stops the loop, and the remaining keys stay.
            For Each key In keyList
                If Me.m_polylines.ContainsKey(key) Then
                    If Me.m_polylines(key).DeletePolyline() Then success = True
                    Me.m_polylines.Remove(key)
                End If
            Next
        Catch ex As Exception
            success = True
        End Try

        Return success
    End Function

#Region "Viewports"

    ''' <summary>
    ''' True when at least one stored viewport has Overview equal to the argument. The loop never
    ''' breaks, so every entry is checked. A Nothing dictionary or an empty dictionary gives False.
    ''' </summary>
    Public Function ViewportExists(ByVal overview As Boolean) As Boolean
        Dim exists As Boolean = False

        Try
            If Not Me.m_viewports Is Nothing Then
                Dim CViewport As CViewport
                For Each CViewport In Me.m_viewports.Values
                    If Not overview Then
                        If CViewport.Overview = False Then exists = True
                    Else
                        If CViewport.Overview Then exists = True
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

        Return exists
    End Function

    ''' <summary>
    ''' Tests only that the dictionary object exists, so an empty dictionary still gives True.
    ''' </summary>
    Public Function ViewportExists() As Boolean
        Dim exists As Boolean = False

        Try
            If Not Me.m_viewports Is Nothing Then
                exists = True
            End If
        Catch ex As Exception
        End Try

        Return exists
    End Function

    ''' <summary>
    ''' Hands out the stored dictionary itself. After a replacement, m_activeViewport may name a
    ''' handle the new dictionary lacks; the ActiveViewport getter checks for that.
    ''' </summary>
    Public Property Viewports() As Dictionary(Of String, CViewport)
        Get
            Return Me.m_viewports
        End Get
        Set(value As Dictionary(Of String, CViewport))
            Me.m_viewports = value
        End Set
    End Property

    ''' <summary>
    ''' Reading this property can change state: an empty handle, or one that is no longer a key,
    ''' makes the getter run GetActiveViewport first. The setter stores any string without checking
    ''' it, so a later read may replace that value.
    ''' </summary>
    Public Property ActiveViewport() As String
        Get
            If Me.m_activeViewport = String.Empty Then
                Me.GetActiveViewport()
            Else
                If Not Me.m_viewports.ContainsKey(Me.m_activeViewport) Then Me.GetActiveViewport()
            End If
            Return Me.m_activeViewport
        End Get
        Set(value As String) 'value variiert einen Bezug zu einem Viewportobjekt darstellen (Pviewport.Handle)
            Me.m_activeViewport = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike ActiveViewport, this property never resolves anything. It returns Nothing when no
    ''' handle is set or when the handle is not a key.
    ''' </summary>
    Public ReadOnly Property ActiveViewportObj() As CViewport
        Get
            Dim vpobj As CViewport = Nothing
            If Me.m_activeViewport <> String.Empty Then
                If Me.m_viewports.ContainsKey(Me.m_activeViewport) Then
                    vpobj = Me.m_viewports(Me.m_activeViewport)
                End If
            End If
            Return vpobj
        End Get
    End Property

    ''' <summary>
    ''' Picks the active viewport only when none is valid. It chooses the non-overview viewport with
    ''' the greatest Area. A single stored viewport is taken even if it is an overview. Among
    ''' several viewports that are all overviews, nothing is chosen and the handle stays empty.
    ''' Returns True only on an exception, which also clears the handle.
    ''' </summary>
    Private Function GetActiveViewport() As Boolean
        Dim fehler As Boolean = False

        Try

            ' A handle whose viewport has been removed is cleared here, so the selection below
            ' runs instead of keeping a dead reference.
            If Me.m_activeViewport <> String.Empty Then
                If Not Me.m_viewports.ContainsKey(Me.m_activeViewport) Then Me.m_activeViewport = String.Empty
            End If

            ' A handle that is already valid is kept, because the selection only runs when the
            ' handle is empty.
            If Me.m_activeViewport = String.Empty And Me.m_viewports.Count > 0 Then
                Dim ctArea As Integer = 0
                For Each CViewport As CViewport In Me.m_viewports.Values
                    ' Example: an overview of area 50, then a viewport of 30, then one of 80. The
                    ' overview is skipped, 30 beats 0, and 80 beats 30, so the 80 viewport's
                    ' handle wins. ctArea stores the area rounded by CInt.
                    If (CViewport.Area > ctArea And Not CViewport.Overview) Or Me.m_viewports.Count = 1 Then
                        ctArea = CInt(CViewport.Area)
                        Me.m_activeViewport = CViewport.Handle
                    End If
                Next
            End If

        Catch ex As Exception
            Me.m_activeViewport = String.Empty
            fehler = True
        End Try

        Return fehler
    End Function

    ''' <summary>
    ''' Returns the handle of the viewport whose Overview flag and PViewportName both equal the
    ''' arguments. If several match, the last one enumerated wins. No match, a Nothing dictionary or
    ''' an exception gives an empty string.
    ''' </summary>
    Public Function GetActiveOViewportRef(ByVal pviewName As String, ByVal overview As Boolean) As String
        Dim vpRef As String = String.Empty

        Try
            If Not Me.m_viewports Is Nothing Then
                Dim CViewport As New CViewport
                For Each CViewport In Me.m_viewports.Values
                    If CViewport.Overview = overview And CViewport.PViewportName = pviewName Then
                        vpRef = CViewport.Handle
                    End If
                Next
            End If
        Catch ex As Exception
            vpRef = String.Empty
        End Try

        Return vpRef
    End Function

#Region "ActiveViewport Entimmung um Schreibwerte zu beschicken"

    ''' <summary>
    ''' prüft/ermittel nach emem Laden des Layouts, 
    ''' 1. wenn Stempel oder Nordpfiel auf einen "Viewport"-Bezug haben
    ''' welcher zu dem aktiven Viewporobjekt zuordenbar ist. 
    ''' Dies funktioniert wenn ein Erstaufbau eines Layouts vorliegt.
    '''  2. wenn vorstehendes nicht zutrifft wir geprüft ob viele oder ein Viewport(ausschließlich overview)
    ''' vorhanden sind
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetActiveViewportByBlocks() As Boolean
        ' Precedence is stamp first, then north arrow. A block reference counts only if it is
        ' non-empty and is still a key in m_viewports. Only when neither block resolves does
        ' GetActiveViewport run, and its error flag becomes the result.
        Dim blockDone As Boolean
        Dim fehler As Boolean = False

        Try
            blockDone = False
            If Not Me.m_stempel Is Nothing Then
                If Me.m_stempel.ViewportRef <> String.Empty Then
                    ' check if the viewport still exists
                    If Me.m_viewports.ContainsKey(Me.m_stempel.ViewportRef) Then
                        ' The handle is taken from the stored CViewport's Handle, not from the
                        ' block's reference string, although the lookup used that string as the
                        ' key.
                        Me.m_activeViewport = Me.m_viewports(Me.m_stempel.ViewportRef).Handle
                        blockDone = True
                    End If
                End If
            End If
            If Not blockDone Then
                If Not Me.m_nordpfeil Is Nothing Then
                    If Me.m_nordpfeil.ViewportRef <> String.Empty Then
                        ' check if the viewport still exists
                        If Me.m_viewports.ContainsKey(Me.m_nordpfeil.ViewportRef) Then
                            Me.m_activeViewport = Me.m_viewports(Me.m_nordpfeil.ViewportRef).Handle
                            blockDone = True
                        End If
                    End If
                End If
            End If

            ' falls blockDone = false (1. bzw. 2. TEst hat nicht positiv zum Ergebnis geführt)
            If Not blockDone Then fehler = Me.GetActiveViewport()

        Catch ex As Exception
            ' Any exception, such as a Nothing m_viewports reached through a block reference,
            ' reports an error without changing the earlier assignments.
            fehler = True
        End Try

        Return fehler
    End Function

#End Region


#Region "manuelle Viewportauswahl"

    ''' <summary>
    ''' Matches a drawing viewport, given by its handle, to a stored viewport by geometry rather
    ''' than by key. Each stored entry with a PViewport is compared, so the last match sets
    ''' m_activeViewport. foundVp reports whether any entry matched, and the return value reports
    ''' only exceptions.
    ''' </summary>
    Public Function GetActiveViewportByViewport(ByVal vpObjRef As String, ByRef foundVp As Boolean) As Boolean
        Dim fehler As Boolean = False
        Try
            foundVp = False
            If Not Me.m_viewports Is Nothing Then
                ' A handle that does not resolve to an AcadPViewport makes the cast throw, so the
                ' result is True with foundVp still False.
                Dim cadViewport As AcadPViewport = CType(basCommon.VbHandleToObject(vpObjRef), AcadPViewport)
                For Each vpItem As CViewport In Me.m_viewports.Values
                    ' compare entities (viewports) by key parameter
                    If Not vpItem.PViewport Is Nothing Then
                        ' The center test counts as passed when CompareKoordinatenObjects returns
                        ' False, with a tolerance of 1e-6. Height, width, custom scale and twist
                        ' angle must be exactly equal as Doubles.
                        If Not basCommon.CompareKoordinatenObjects(vpItem.PViewport.Center, cadViewport.Center, 0.000001) And vpItem.PViewport.Height = cadViewport.Height And _
                        vpItem.PViewport.Width = cadViewport.Width And vpItem.PViewport.CustomScale = cadViewport.CustomScale And vpItem.PViewport.TwistAngle = cadViewport.TwistAngle Then
                            Me.m_activeViewport = vpItem.Handle
                            foundVp = True
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            fehler = True
        End Try

        Return fehler
    End Function

#End Region


    ''' <summary>
    ''' An empty vpName is replaced by the active viewport's name. The type then becomes "0" for a
    ''' normal viewport or "1" for an overview, and the passed vpType is ignored. A given vpName
    ''' passes vpType through unchanged to CDrawing.GetViewportsByName. Any exception, including
    ''' having no active viewport object, returns Nothing.
    ''' </summary>
    Public Function GetViewportsByName(ByVal vpRef As String, ByVal vpName As String, ByVal vpType As String) As Dictionary(Of String, String)
        Dim vplist As Dictionary(Of String, String) = Nothing

        Try
            If vpName = String.Empty Then
                vpName = Me.ActiveViewportObj.PViewportName
                If Not Me.ActiveViewportObj.Overview Then
                    vpType = "0"
                Else
                    vpType = "1"
                End If
            End If
            Dim cDraw As New CDrawing
            vplist = cDraw.GetViewportsByName(vpRef, vpName, vpType)
        Catch ex As Exception
            vplist = Nothing
        End Try

        Return vplist
    End Function

    ''' <summary>
    ''' Sets the active handle without validating it and copies it into the ViewportRef of whichever
    ''' blocks exist, which is what GetActiveViewportByBlocks reads back later. Each CXData instance
    ''' is discarded, so only the work its constructor does on the block takes effect.
    ''' </summary>
    Public Function SetActiveViewportInBlocks(ByVal activeViewportRef As String) As Boolean
        Dim fehler As Boolean = False

        Try
            Me.m_activeViewport = activeViewportRef
            If Not Me.m_stempel Is Nothing Then
                Me.m_stempel.ViewportRef = Me.m_activeViewport
                Dim _XDATA As New CXData(Me.m_stempel)
            End If
            If Not Me.m_nordpfeil Is Nothing Then
                Me.m_nordpfeil.ViewportRef = Me.m_activeViewport
                Dim _XDATA As New CXData(Me.m_nordpfeil)
            End If
        Catch ex As Exception
            fehler = True
        End Try

        Return fehler
    End Function

    ''' <summary>
    ''' namen und  seite aktiverViewport in Stempel kontrollieren bzw. einsetzen
    ''' </summary>
    ''' <param name="lapX"></param>
    ''' <param name="lapY"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetMapBlockValuesByActiveViewport(ByVal lapX As Double, ByVal lapY As Double) As Boolean
        ' The flag defaults to False. No active handle, an unknown handle or a missing stamp all
        ' end with False and leave the stamp unchanged.
        Dim fehler As Boolean

        Try
            If Me.m_activeViewport <> String.Empty Then
                If Me.m_viewports.ContainsKey(Me.m_activeViewport) Then
                    ' Viewport mit aktivem handle -> Name in Block (Stempel) schreiben
                    Dim vPort As CViewport = Me.m_viewports(Me.m_activeViewport)
                    If Not Me.m_stempel Is Nothing Then
                        'Block Update by Viewportvalues
                        Me.m_stempel.UpdateAttribDataTableByViewport(vPort, CBlock.UpdateMapNo.OnlyMapNo, lapX, lapY, String.Empty)
                    End If
                End If
            End If
        Catch ex As Exception
            fehler = True
        End Try

        Return fehler
    End Function

    ''' <summary>
    ''' updateValues True writes the active viewport's values into the stamp's attribute table.
    ''' False reads the stamp's table with this layout and the viewport as context. In both cases
    ''' the north arrow, if present, is rotated.
    ''' </summary>
    Public Function SetBlockValuesbyActiveViewport(ByVal updateValues As Boolean) As Boolean
        Dim fehler As Boolean = False

        Try
            If Me.m_activeViewport <> String.Empty Then
                If Me.m_viewports.ContainsKey(Me.m_activeViewport) Then
                    ' Viewport mit aktivem handle -> Name in Block (Stempel) schreiben
                    Dim vPort As CViewport = Me.m_viewports(Me.m_activeViewport)
                    If Not Me.m_stempel Is Nothing Then
                        If updateValues Then
                            'Block Update by Viewportvalues
                            Me.m_stempel.UpdateAttribDataTableByViewport(vPort)
                        Else
                            Me.m_stempel.ReadAttribDataTable(Me, vPort)
                        End If
                    End If
                    If Not Me.m_nordpfeil Is Nothing Then
                        ' The arrow gets the negated viewport angle so it turns opposite to the
                        ' viewport twist; an Angle of 0.5 gives a Rotation of -0.5.
                        Me.m_nordpfeil.Rotation = vPort.Angle * (-1)
                    End If
                End If
            End If
        Catch ex As Exception
            fehler = True
        End Try

        Return fehler
    End Function

#End Region

#Region "Models"

    ''' <summary>
    ''' Model polylines of overview viewports are always hidden. The others are visible unless their
    ''' viewport handle is a key in m_hiddenObjects. Viewports without a model polyline are skipped,
    ''' and a Nothing m_viewports fails through the exception path with True.
    ''' </summary>
    Public Function VisibleModelPolylines() As Boolean
        Dim fehler As Boolean = False

        Try

            For Each vPort As CViewport In Me.m_viewports.Values
                If Not vPort.PolylineModel Is Nothing Then
                    If Not vPort.PolylineModel.Polyline Is Nothing Then
                        If vPort.Overview Then
                            vPort.PolylineModel.Polyline.Visible = False
                        Else
                            Dim visible As Boolean = True
                            If Not Me.m_hiddenObjects Is Nothing Then
                                If Me.m_hiddenObjects.ContainsKey(vPort.Handle) Then
                                    visible = False
                                End If
                            End If
                            vPort.PolylineModel.Polyline.Visible = visible
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            fehler = True
        End Try

        Return fehler
    End Function

    ''' <summary>
    ''' Zooms out only when the current view is narrower or lower than twice the model bounding box.
    ''' The new window keeps the view's midpoint and spans twice the bounding size in each
    ''' direction. Example: a bounding box of 10 x 5 and a view of 15 x 20 centered at (100,100); 15
    ''' &lt; 20, so the window becomes (90,95)-(110,105). An unknown refVPort makes the indexer
    ''' throw, which gives True.
    ''' </summary>
    Public Function ZoomSizeByModelPolylines(ByVal refVPort As String) As Boolean
        Dim fehler As Boolean = False

        Try
            If Me.m_viewports Is Nothing = False Then
                Dim vpItem As CViewport = Me.m_viewports(refVPort)
                If Not vpItem Is Nothing AndAlso Not vpItem.PolylineModel Is Nothing Then
                    Dim currentView As CKoordinaten = basCommon.VbGetViewInformation()
                    Dim boundingModel As CKoordinaten = vpItem.PolylineModel.Bounding

                    If currentView.Width < boundingModel.Width * 2 Or currentView.Height < boundingModel.Height * 2 Then
                        basCommon.VbZoomWindow(New CKoordinaten With { _
                        .KoordinateA = New CKoordinate(currentView.MidPointX - boundingModel.Width, currentView.MidPointY - boundingModel.Height, currentView.MidPointZ), _
                        .KoordinateB = New CKoordinate(currentView.MidPointX + boundingModel.Width, currentView.MidPointY + boundingModel.Height, currentView.MidPointZ)})
                    End If
                End If
            End If

        Catch ex As Exception
            fehler = True
        End Try

        Return fehler
    End Function

    ''' <summary>
    ''' Returns Nothing for an unknown key or a Nothing dictionary instead of throwing.
    ''' </summary>
    Public Function GetViewportByRef(vportRef As String) As CViewport
        Dim oVPort As CViewport = Nothing

        Try
            If Not Me.m_viewports Is Nothing Then
                If Me.m_viewports.ContainsKey(vportRef) Then
                    oVPort = Me.m_viewports(vportRef)
                End If
            End If
        Catch ex As Exception
            oVPort = Nothing
        End Try

        Return oVPort
    End Function

    ''' <summary>
    ''' ValidateModelPolyline runs before IsPolylineModel is read, so the answer reflects the state
    ''' after validation. Unknown keys give False.
    ''' </summary>
    Public Function ExistsModelPolylineByViewportRef(ByVal vportRef As String) As Boolean
        Dim exists As Boolean = False

        Try
            If Not Me.m_viewports Is Nothing Then
                If Me.m_viewports.ContainsKey(vportRef) Then
                    Dim ok As Boolean = Me.m_viewports(vportRef).ValidateModelPolyline()
                    exists = Me.m_viewports(vportRef).IsPolylineModel
                End If
            End If
        Catch ex As Exception
            exists = False
        End Try

        Return exists
    End Function

#End Region


#Region "Adding Viewports"

    ''' <summary>
    ''' Adds the viewport without shifting its frame.
    ''' </summary>
    Public Function AddViewport(pviewportName As String, position As CPosition, layer As String,
                                scale As Double, overview As Boolean) As String
        Return AddViewport(pviewportName, position, layer, scale, overview, 0, 0)
    End Function

    ''' <summary>
    ''' Builds the frame outline for position, shifts it by the offset, and creates the viewport
    ''' from two opposite corners. The viewport is then placed on layer, given scale if positive,
    ''' registered under its PViewport handle and written out through CXData. Returns that handle,
    ''' or an empty string on any failure.
    ''' </summary>
    Public Function AddViewport(ByVal pviewportName As String, ByVal position As CPosition, ByVal layer As String,
                                 ByVal scale As Double, ByVal overview As Boolean, ByVal offsetX As Double, ByVal offsetY As Double) _
                                                                   As String

        Try
            Dim nViewport As New CViewport
            nViewport.Overview = overview
            nViewport.PViewportName = pviewportName
            nViewport.ParentRef = Me.Handle
            Dim viewportPoints As List(Of CKoordinate) = Me.GeneratePointList(CLayout.PolylineType.Rahmen, position)
            ' PointOffset is applied to each point in place, so the shifted list is what reaches
            ' the viewport creation.
            If Not (offsetX = 0 And offsetY = 0) Then
                For Each punkt As CKoordinate In viewportPoints
                    punkt.PointOffset(offsetX, offsetY)
                Next
            End If

            Dim fehler As Boolean
            If Not viewportPoints Is Nothing Then
                ' Index 2 is read below, so fewer than three points counts as an error.
                If viewportPoints.Count > 2 Then
                    'Umrechnen der erwarteten Größe (AddViewportwithLayerDefault arbeitet nur wenn 1xy (sonst auf 1 : 1000
                    Dim scalependList As New List(Of CKoordinate)
                    ' Points 0 and 2 of the frame outline serve as diagonal corners, giving
                    ' AddViewportWithLayerDefault just the two points that span the rectangle.
                    scalependList.Add(viewportPoints(0))
                    scalependList.Add(viewportPoints(2))
                    fehler = nViewport.AddViewportWithLayerDefault(scalependList)

                    basCommon.VbSetLayer(layer, nViewport.PViewport)
                    ' A scale of zero or less keeps the scale set by AddViewportWithLayerDefault.
                    If scale > 0 Then nViewport.Scale = scale
                Else
                    fehler = True
                End If
            Else
                fehler = True
            End If

            If fehler = False Then
                If Not nViewport.PViewport Is Nothing Then
                    Dim vpref As String = nViewport.PViewport.Handle
                    'überschreiben von vorhanden
                    If Me.m_activeViewport = String.Empty Then
                        ' A new viewport becomes active when none was active, or when it is not an
                        ' overview. An overview never replaces an existing active viewport.
                        Me.m_activeViewport = nViewport.PViewport.Handle
                    ElseIf Not overview Then
                        'overview ist in active-viewport überschreib nicht möglich
                        Me.m_activeViewport = nViewport.PViewport.Handle
                    End If

                    ' A handle already in the dictionary has its entry replaced instead of causing
                    ' a duplicate-key exception.
                    If Me.m_viewports.ContainsKey(nViewport.PViewport.Handle) = False Then
                        Me.m_viewports.Add(nViewport.PViewport.Handle, nViewport)
                    Else
                        Me.m_viewports(nViewport.PViewport.Handle) = nViewport
                    End If

                    If scale = 0 Then
                        ' Only a scale of exactly 0 fits the viewport to the extents area; a
                        ' negative scale gets neither an explicit scale nor this fitting.
                        Me.SetViewportExtentsArea(nViewport.PViewport.Handle)
                    End If

                    ' The CXData instance is discarded; only its constructor's effect on the new
                    ' viewport matters.
                    Dim _xdata As New CXData(nViewport)

                    Return vpref
                Else
                    Return String.Empty
                End If
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

#End Region

#Region "Deleting Viewports"

    ''' <summary>
    ''' Deletes the plan polylines that reference the viewport, then the viewport itself, then its
    ''' dictionary entry. The result carries only the viewport's own delete result. An unknown
    ''' refVPort makes the indexer throw, which returns True.
    ''' </summary>
    Public Function DeleteViewport(ByVal refVPort As String) As Boolean
        Dim fehler, fehler2 As Boolean

        Try
            If Not Me.m_viewports Is Nothing Then
                Dim CViewport As CViewport
                CViewport = Me.m_viewports(refVPort)
                If Not CViewport Is Nothing Then
                    'zugehörige Polylinien löschen
                    Dim planPolylines As List(Of CPolyline) = Me.GetViewportPlanPolylines(refVPort)
                    For Each plObj As CPolyline In planPolylines
                        fehler2 = Me.DeletePolyline(plObj)
                    Next

                    fehler = CViewport.DeleteViewport()
                    If Me.m_viewports.ContainsKey(refVPort) Then
                        Me.m_viewports.Remove(refVPort)
                    End If
                End If
            End If

            Return fehler

        Catch ex As Exception
            Return True
        End Try

    End Function


#End Region

#Region "Listenfüllungen"

#Region " ViewportNamen für aktives Layout: "

    ''' <summary>
    ''' Lists non-overview viewports only.
    ''' </summary>
    Public Function GetViewportNames() As Dictionary(Of String, String)
        Return Me.GetViewportNames(False)
    End Function

    ''' <summary>
    ''' Also finds a free default name and returns it through defaultName. Example: defaultName
    ''' "Plan" and defaultValue 0, with "Plan" and "Plan 1" taken. "Plan" is taken, so ctr becomes
    ''' 1, then 2, and the result is "Plan 2". A positive defaultValue such as 3 starts at "Plan 3".
    ''' An empty defaultName is left unchanged.
    ''' </summary>
    Public Function GetViewportNames(overViewport As Boolean, ByRef defaultName As String, defaultValue As Integer) As Dictionary(Of String, String)
        Dim vPortNames As Dictionary(Of String, String) = Me.GetViewportNames(overViewport)
        If Not defaultName = String.Empty Then
            Dim name As String = defaultName
            If Not vPortNames Is Nothing Then
                Dim ctr As Integer = defaultValue
                If defaultValue > 0 Then
                    name = defaultName & " " & ctr.ToString
                End If

                While vPortNames.ContainsValue(name)
                    ctr += 1
                    name = defaultName & " " & ctr.ToString
                End While
            End If
            defaultName = name
        End If
        Return vPortNames
    End Function

    ''' <summary>
    ''' Maps handle to display name for viewports whose Overview equals the argument. Empty names
    ''' become m_unknownName, and repeats of it become "&lt;name&gt; (1)", "&lt;name&gt; (2)" and so
    ''' on, with one counter shared across the loop. Non-empty duplicate names stay as they are.
    ''' After an exception the result is an empty dictionary, not a partial one.
    ''' </summary>
    Public Function GetViewportNames(overViewport As Boolean) As Dictionary(Of String, String)
        Dim vPortNames As Dictionary(Of String, String) = New Dictionary(Of String, String)

        Try
            If Not Me.m_viewports Is Nothing Then
                Dim counter As Integer
                For Each key As String In Me.m_viewports.Keys
                    Dim cVp As CViewport = Me.m_viewports(key)
                    If cVp.Overview = overViewport Then
                        Dim vpName As String = cVp.PViewportName
                        If vpName = String.Empty Then
                            vpName = Me.m_unknownName
                            While vPortNames.ContainsValue(vpName)
                                counter += 1
                                vpName = Me.m_unknownName & " (" & counter.ToString & ")"
                            End While
                        End If
                        vPortNames.Add(key, vpName)
                    End If
                Next
            End If
        Catch ex As Exception
            vPortNames = New Dictionary(Of String, String)
        End Try

        Return vPortNames
    End Function

    ''' <summary>
    ''' When several viewports share the name, the last one with a non-empty handle wins. No match
    ''' gives an empty string.
    ''' </summary>
    Public Function GetViewportRefByName(ByVal vportName As String) As String
        Dim viewportRef As String = String.Empty

        Try
            If Not Me.m_viewports Is Nothing Then
                For Each vpItem As CViewport In Me.m_viewports.Values
                    If vpItem.PViewportName = vportName Then
                        Dim vpref As String = vpItem.Handle
                        If vpref <> String.Empty Then viewportRef = vpref
                    End If
                Next
            End If

        Catch ex As Exception
            viewportRef = String.Empty
        End Try

        Return viewportRef
    End Function

    ''' <summary>
    ''' The counter only advances for included viewports, so numbering has no gaps. Example:
    ''' enumeration on, sign "#", scale info on and Scale 500 give "#1. Name (M. 1:500)". An
    ''' exception ends the loop and returns the entries built so far.
    ''' </summary>
    Public Function GetViewportNameList(overview As Boolean, scaleInfo As Boolean, enumeration As Boolean, _
    enumerationSign As String) As List(Of String)
        Dim viewportNames As New List(Of String)

        Try
            Dim counter As Integer = 0
            For Each ocViewport As CViewport In Me.m_viewports.Values
                If ocViewport.Overview = overview Then
                    counter += 1
                    Dim viewportName As String = ocViewport.PViewportName
                    If viewportName = String.Empty Then
                        viewportName = Me.m_unknownName
                    End If
                    Dim mValue As String = String.Empty
                    If scaleInfo Then
                        mValue = " (M. 1:" & ocViewport.Scale.ToString & ")"
                    End If
                    If enumeration Then
                        viewportNames.Add(enumerationSign & counter.ToString & ". " & viewportName & mValue)
                    Else
                        viewportNames.Add(viewportName & mValue)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

        Return viewportNames
    End Function

#End Region

#Region "Viewports List-Daten"

    ''' <summary>
    ''' Builds one display row in a fixed column order: name (or m_unknownName), overview flag "1"
    ''' or "0", scale without decimals, paper size "width x height", model size, angle in degrees,
    ''' and handle. The model size is paper size divided by CustomScale, so width 400 at CustomScale
    ''' 0.002 gives 200,000.00. It is an empty string when there is no model polyline, and zero by
    ''' zero when CustomScale is 0. Returns Nothing on an exception.
    ''' </summary>
    Private Function GetViewportData(ByVal vpO As CViewport) As List(Of String)
        Try
            Dim vpList As New List(Of String)

            If vpO.PViewportName <> String.Empty Then
                vpList.Add(vpO.PViewportName)
            Else
                vpList.Add(Me.m_unknownName)
            End If

            If vpO.Overview Then
                vpList.Add("1")
            Else
                vpList.Add("0")
            End If
            vpList.Add((vpO.Scale).ToString("0"))   'Maßstab
            vpList.Add((vpO.Width).ToString("##,##0.00") & " x " & (vpO.Height).ToString("##,##0.00")) 'Größe im Viewports

            Dim uVal As Double
            If vpO.PolylineModel Is Nothing Then
                vpList.Add("")
            ElseIf Not vpO.PolylineModel.Polyline Is Nothing Then  'Größe In Modell (nur mit Modell?!?!)
                If vpO.CustomScale <> 0 Then
                    uVal = (vpO.Width / vpO.CustomScale)
                    vpList.Add((uVal).ToString("##,##0.00") & " x " & (vpO.Height / vpO.CustomScale).ToString("##,##0.00"))
                Else
                    uVal = 0
                    vpList.Add((uVal).ToString("##,##0.00") & " x " & (uVal).ToString("##,##0.00"))
                End If
            Else
                vpList.Add("")
            End If

            ' The angle is negated like the north arrow rotation and moved into the range 0 to 2π
            ' before conversion. An Angle of 0.5 becomes -0.5 and then about 5.783 radians.
            uVal = vpO.Angle * (-1)
            If uVal < 0 Then
                uVal = uVal + Math.PI * 2
            End If
            vpList.Add(basCommon.VbConvertToAngle(uVal)) 'angle in grad

            vpList.Add(vpO.Handle)
            Return vpList

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Includes overview viewports.
    ''' </summary>
    Public Function GetViewportSortedList() As SortedDictionary(Of String, List(Of String))
        Return Me.GetViewportSortedList(False)
    End Function

    ''' <summary>
    ''' </summary>
    ''' <param name="overviewOff">wenn true werden Übersichtsfenster ausgelassen </param>
    ''' <returns> NAME FENSTER,art(0 oder 1)
    '''           Maßstab,Größe,angle,ref</returns>
    ''' <remarks>nach Namen</remarks>
    Public Function GetViewportSortedList(ByVal overviewOff As Boolean) As SortedDictionary(Of String, List(Of String))
        ' Keys are name + ";#;#;" + handle, so the sorted dictionary orders rows by name while the
        ' handle keeps each key distinct even for equal names. Rows with a Nothing result from
        ' GetViewportData are left out. An exception stops the loop and returns the rows collected
        ' so far.
        Dim listItems As New SortedDictionary(Of String, List(Of String))


        Try
            'Viewports(Fenster)
            For Each vpItem As CViewport In Me.m_viewports.Values
                If overviewOff = False Or vpItem.Overview = False Then
                    Dim vpList As List(Of String) = Me.GetViewportData(vpItem)
                    If Not vpList Is Nothing Then
                        'item muß erstellt werden 
                        listItems.Add(vpItem.PViewportName & ";#;#;" & vpItem.Handle, vpList)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

        Return listItems
    End Function


#End Region

#End Region

#Region "Viewport Zuordnungen"

    ''' <summary>
    ''' Drops the polyline from m_polylines before deleting the entity and returns the polyline's
    ''' own DeletePolyline result. An exception returns True.
    ''' </summary>
    Private Function DeletePolyline(ByVal plObj As CPolyline) As Boolean
        Try
            If Me.m_polylines.ContainsKey(plObj.Handle) Then
                Me.m_polylines.Remove(plObj.Handle)
            End If
            Return plObj.DeletePolyline
        Catch ex As Exception
            Return True
        End Try

    End Function

#End Region


    ''' <summary>
    ''' Gives the same model-size text as the model column of GetViewportData, or an empty string
    ''' when the viewport has no model polyline. An unknown key or a Nothing PolylineModel fails
    ''' through the exception path, which also gives an empty string.
    ''' </summary>
    Public Function GetModelPolylineInfoByViewportRef(pvRef As String) As String
        Dim info As String = String.Empty
        Try
            If Not Me.m_viewports Is Nothing Then
                Dim vPort As CViewport = Me.m_viewports(pvRef)
                If Not vPort.PolylineModel.Polyline Is Nothing Then  'Größe In Modell (nur mit Modell?!?!)
                    If vPort.CustomScale <> 0 Then
                        info = (vPort.Width / vPort.CustomScale).ToString("##,##0.00") & " x " & (vPort.Height / vPort.CustomScale).ToString("##,##0.00")
                    Else
                        Dim uVal As Double = 0
                        info = (uVal).ToString("##,##0.00") & " x " & (uVal).ToString("##,##0.00")
                    End If
                End If
            End If

        Catch ex As Exception
            info = String.Empty
        End Try

        Return info
    End Function

    ''' <summary>
    ''' Abruf aller datentechnisch "für die Viewportdaten " relevanten Polylines
    ''' All Polylines zu Viewport mit  VP+(OVP) oder Overview =Vority
    ''' </summary>
    ''' <param name="refVp">depricated</param>
    ''' <param name="refOVp"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetViewportPlanPolylines(ByVal refVp As String, refOVp As String) As List(Of CPolyline)
        ' Both references must match exactly, so refOVp empty selects polylines with no second
        ' reference. Only PlanLayout polylines are considered, and an exception returns Nothing
        ' instead of an empty list.
        Dim vpPolylines As New List(Of CPolyline)

        Try
            For Each vpObj As CPolyline In Me.m_polylines.Values
                If vpObj.EEDType = CXData.EEDType.PlanLayout Then
                    'und (!) Eigenschaften (Refs) übereinstimmen und es ist Vorrang gegeben bei inkonsistent (bei grundsätzlicher Inkonsistenz durch Verlust des phys. RefObjekt
                    If vpObj.ViewportRef = refVp And vpObj.SecondViewportRef = refOVp Then
                        vpPolylines.Add(vpObj)
                    End If
                End If
            Next
        Catch ex As Exception
            vpPolylines = Nothing
        End Try

        Return vpPolylines
    End Function

    ''' <summary>
    ''' löscht Polylinien welche zu einem Viewport ohne overview sich beziehen  
    ''' und die "stehen geblieben sind. 
    ''' Grund:        Aufruf der 1. Iteration SplitRoom bzw. Umkreiser geht fehl
    '''               Polylines bleiben obwohl kein Viewport besteht stehen
    '''               ->kein Planobjekt (kein "löschen" im Drawing möglich EntityDelete wirft Error!!!
    '''               ->keine Kopplung kann erfolgen (darum Lösch-Funktion erstellt) 
    '''                   dieser können die Koordinaten-Angaben verwendet werden???
    ''' </summary>
    ''' <param name="refVp"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteOldViewportPlanPolylines(ByVal refVp As String) As Boolean
        ' Keys are gathered first and deleted afterwards, because removing entries from
        ' m_polylines while enumerating its Values would throw. Only PlanLayout polylines with
        ' this ViewportRef and an empty SecondViewportRef are selected.
        Dim fehler As Boolean = False
        Try
            Dim keyList As New List(Of String)
            For Each vpObj As CPolyline In Me.m_polylines.Values
                If vpObj.EEDType = CXData.EEDType.PlanLayout Then
                    'und (!) Eigenschaften (Refs) übereinstimmen und es ist Vorrang gegeben bei inkonsistent (bei grundsätzlicher Inkonsistenz durch Verlust des phys. RefObjekt
                    If vpObj.ViewportRef = refVp And vpObj.SecondViewportRef = String.Empty Then
                        keyList.Add(vpObj.Handle)
                    End If
                End If
            Next

            fehler = Me.DeletePolylinesByKey(keyList)

        Catch ex As Exception
            fehler = True
        End Try

        Return fehler
    End Function


    ''' <summary>
    ''' Abruf aller datentechnisch "für die Viewportdaten " relevanten Polylines
    ''' </summary>
    ''' <param name="refViewport">depricated</param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Sortierung kann mit Hilfe der Liste intern  erfolgen
    ''' </remarks>
    Public Function GetViewportPlanPolylines(ByVal refViewport As String) As List(Of CPolyline)
        ' Matches a PlanLayout polyline when either of its references equals refViewport. An
        ' exception returns Nothing.
        Dim vpPolylines As New List(Of CPolyline)

        Try

            For Each vpObj As CPolyline In Me.m_polylines.Values
                If vpObj.EEDType = CXData.EEDType.PlanLayout Then
                    'und (!) Eigenschaften (Refs) übereinstimmen und es ist Vorrang gegeben bei inkonsistent (bei grundsätzlicher Inkonsistenz durch Verlust des phys. RefObjekt
                    If vpObj.SecondViewportRef = refViewport Or vpObj.ViewportRef = refViewport Then
                        vpPolylines.Add(vpObj)
                    End If
                End If
            Next
        Catch ex As Exception
            vpPolylines = Nothing
        End Try

        Return vpPolylines
    End Function


#Region "Handling im DWG (Display)"

    ''' <summary>
    ''' Returns the model polyline's handle, followed by the text model's handle when that exists.
    ''' Returns Nothing when the viewport is unknown, has no PolylineModel, or has a PolylineModel
    ''' without a polyline object.
    ''' </summary>
    Public Function GetViewportModelObjectRefs(ByVal refViewport As String) As List(Of String)
        Dim viewportObjects As New List(Of String)

        Try
            Dim vpItem As CViewport = Nothing
            If Me.m_viewports.ContainsKey(refViewport) Then vpItem = Me.m_viewports(refViewport)

            If vpItem Is Nothing Then
                ' Fehler
                viewportObjects = Nothing
            Else
                If Not vpItem.PolylineModel Is Nothing Then
                    If Not vpItem.PolylineModel.Polyline Is Nothing Then
                        viewportObjects.Add(vpItem.PolylineModel.Handle)
                        If Not (vpItem.TextModel Is Nothing) AndAlso Not (vpItem.TextModel.TextObj Is Nothing) Then
                            viewportObjects.Add(vpItem.TextModel.Handle)
                        End If
                    Else
                        ' Fehler
                        viewportObjects = Nothing
                    End If
                Else
                    ' Fehler
                    viewportObjects = Nothing
                End If
            End If
        Catch ex As Exception
            viewportObjects = Nothing
        End Try

        Return viewportObjects
    End Function

#End Region

#End Region

End Class
