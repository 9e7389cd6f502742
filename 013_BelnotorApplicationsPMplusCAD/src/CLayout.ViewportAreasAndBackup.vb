' Manages two concerns of a layout: plan border and area operations for each viewport, looked up
' by viewport key, and an undoable backup of the layout's application objects and plot settings.
' CreateBackupLayout copies the stamp, north arrow, legends, frame polylines and viewports, and
' keys each copy in m_hiddenObjects by its original's handle. It then rewrites handle values in
' the copies' XData, hides the copies and lists their handles on an invisible paper-space point.
' RestoreBackupLayout swaps the originals for the copies, DeleteBackupLayout discards the copies,
' and CompareBackupLayout sets m_editLayout when the current objects no longer match the backup.
' Boolean results report failure: True means an error, False means success.
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Public Class CLayout

#Region "Classvariables"

#Region "Layout-Variables"

#End Region


#End Region

#Region "Kompletterzeugung-String.xml"

#End Region

#Region "Polyline-Layout-Details"

#End Region


#Region "Viewportfunktionen"


#Region "Viewport-PlanPolyline"
    ''' <summary>
    ''' Deletes every plan polyline found for the viewport key. One failed deletion marks the whole
    ''' call as failed but does not stop the rest, and an empty list gives False.
    ''' </summary>
    Public Function DeleteViewportPlanPolylines(ByVal refViewport As String) As Boolean
        Dim isError As Boolean = False
        Try
            Dim viewportPolylines As List(Of CPolyline) = GetViewportPlanPolylines(refViewport)
            For Each vpLine As CPolyline In viewportPolylines
                isError = isError Or DeletePolyline(vpLine)
            Next
        Catch eX As Exception
            isError = True
        End Try
        Return isError
    End Function

    ''' <summary>
    ''' Unknown keys and exceptions both give Nothing, so callers cannot tell them apart. Known keys
    ''' are handed to the overload that takes the viewport object.
    ''' </summary>
    Public Function GetViewportData(ByVal refViewport As String) As List(Of String)
        Try
            If m_viewports.ContainsKey(refViewport) Then
                Return GetViewportData(m_viewports(refViewport))
            Else
                Return Nothing
            End If
        Catch eX As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Stores the border visibility flag on the viewport, then redraws through
    ''' SetViewportPlanPolylines. That call also runs for an unknown key, so its result is returned
    ''' in both cases.
    ''' </summary>
    Public Function VisibleViewportPlanPolylines(ByVal refViewport As String, ByVal showViewport As Boolean) As Boolean
        Dim isError As Boolean = False

        Try
            If m_viewports.ContainsKey(refViewport) Then
                m_viewports(refViewport).PlanBorder = showViewport
                Dim xdataObj As CXData = New Global.Belnotor.Applications.PMplus.CAD.CXData(m_viewports(refViewport))
            End If
            isError = SetViewportPlanPolylines(refViewport)
        Catch eX As Exception
            isError = True
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' visible is cleared first, so an unknown key reports False without an error. The result only
    ''' flags exceptions.
    ''' </summary>
    Public Function VisibleStateViewportPlanPolylines(ByVal refViewport As String, ByRef visible As Boolean) As Boolean
        Dim isError As Boolean = False
        Try
            visible = False

            If m_viewports.ContainsKey(refViewport) Then
                visible = m_viewports(refViewport).PlanBorder
            End If
        Catch eX As Exception
            isError = True
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' An unknown key is not an error: nothing changes and the result stays False.
    ''' </summary>
    Public Function SetViewportPolylineArea(ByVal refViewport As String) As Boolean
        Dim isError As Boolean = False
        Try
            If m_viewports.ContainsKey(refViewport) Then
                isError = m_viewports(refViewport).SetPolylineArea
            End If
        Catch eX As Exception
            isError = True
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' ValidateModelObjects runs on the viewport before SetExtentsArea. An unknown key leaves
    ''' everything unchanged and returns False.
    ''' </summary>
    Public Function SetViewportExtentsArea(ByVal refViewport As String) As Boolean
        Dim isError As Boolean = False
        Dim cVp As CViewport

        Try
            If m_viewports.ContainsKey(refViewport) Then
                cVp = m_viewports(refViewport)
                cVp.ValidateModelObjects()
                isError = cVp.SetExtentsArea()
            End If
        Catch eX As Exception
            isError = True
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Same sequence as SetViewportExtentsArea, ending in SetMapExtentsArea instead.
    ''' </summary>
    Public Function SetViewportMapExtentsArea(ByVal refViewport As String) As Boolean
        Dim isError As Boolean = False
        Dim cVp As CViewport

        Try
            If m_viewports.ContainsKey(refViewport) Then
                cVp = m_viewports(refViewport)
                cVp.ValidateModelObjects()
                isError = cVp.SetMapExtentsArea()
            End If
        Catch eX As Exception
            isError = True
        End Try

        Return isError
    End Function

    Public Function SetViewportArea(ByVal refViewport As String, ByVal promptFirst As String, ByVal promptSecond As String) As Boolean
        Dim isError As Boolean = False
        Dim points As CKoordinaten

        Try
            If m_viewports.ContainsKey(refViewport) Then
                ' The document is switched to model space before prompting, so the two corners are
                ' picked there. The active space is not switched back afterwards.
                AcadDoc.ActiveSpace = AcActiveSpace.acModelSpace
                points = VbGetCorner(promptFirst, promptSecond)
                isError = m_viewports(refViewport).SetArea(points)
                ' The viewport's data names its new model polyline, as SetModelPolyline writes it.
                Dim xdata As New CXData(m_viewports(refViewport))
            End If
        Catch eX As Exception
            isError = True
        End Try

        Return isError
    End Function

#End Region


#End Region

#Region "BackupFunktionen"

    ''' <summary>
    ''' A backup exists exactly when m_hiddenObjects is set. CreateBackupLayout sets it,
    ''' RestoreBackupLayout and DeleteBackupLayout clear it, and AddHiddenPoint clears it when
    ''' nothing was copied.
    ''' </summary>
    Public Function HiddenDataExists() As Boolean
        If m_hiddenObjects Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Overload that takes no snapshot of the plot settings.
    ''' </summary>
    Public Function CreateBackupLayout() As Boolean
        Return CreateBackupLayout(False)
    End Function
    ''' <summary>
    ''' When layoutData is True, the layout's plot settings are stored first through
    ''' BackupLayoutData, without the custom scale.
    ''' </summary>
    Public Function CreateBackupLayout(ByVal layoutData As Boolean) As Boolean
        Dim isError As Boolean = False
        Dim newHandle As String
        Try
            If layoutData = True Then Me.BackupLayoutData()


            ' A previous backup, its copies and its hidden point are deleted before the new
            ' dictionary replaces it. Its failure flag seeds isError.
            If Not m_hiddenObjects Is Nothing Then _
                                        isError = DeleteBackupLayout()

            m_hiddenObjects = New Dictionary(Of String, AcadEntity)

            If Not m_stempel Is Nothing Then _
                        AddToHiddenList(m_stempel.BlockRef)


            If Not m_nordpfeil Is Nothing Then _
                        AddToHiddenList(m_nordpfeil.BlockRef)

            For Each bl As CBlock In m_legenden.Values
                AddToHiddenList(bl.BlockRef)
            Next

            ' Only page border, margin, model and plan-layout polylines are copied; polylines of
            ' any other type stay out of the backup.
            For Each pl As CPolyline In m_polylines.Values
                Select Case pl.EEDType
                    Case CXData.EEDType.Seitenumrandung,
                        CXData.EEDType.Marginrand,
                        CXData.EEDType.ModelPolyline,
                        CXData.EEDType.PlanLayout
                        AddToHiddenList(pl.Polyline)
                End Select
            Next

            ' The copy's new handle is used to read the copy's XData back as a CViewport. When the
            ' original has no text or polyline model, that model is set to Nothing on the object
            ' that was read.
            For Each vp As CViewport In m_viewports.Values
                newHandle = AddToHiddenList(vp.PViewport)
                Dim xdataObj As CXData = New Global.Belnotor.Applications.PMplus.CAD.CXData(newHandle, True)
                Dim xdata As CViewport = xdataObj.GetViewportXDataValues

                If Not vp.TextModel Is Nothing Then
                    AddToHiddenList(vp.TextModel.TextObj)
                Else
                    xdata.TextModel = Nothing
                End If
                If Not vp.PolylineModel Is Nothing Then
                    AddToHiddenList(vp.PolylineModel.Polyline)
                Else
                    xdata.PolylineModel = Nothing
                End If

            Next

            ' Maps each original handle to the handle of its copy, for example A1 to 3F2. Each
            ' copy's UpdateXDataHandleValues receives this map together with the layout handle.
            Dim handleList As New Dictionary(Of String, String)
            For Each oldHandle As String In m_hiddenObjects.Keys
                If Not handleList.ContainsKey(oldHandle) Then handleList.Add(oldHandle, m_hiddenObjects(oldHandle).Handle)
            Next

            Dim xDataObj2 As AcadEntity
            ' Errors from each copy accumulate with Or, so one failure flags the whole backup
            ' while the other copies are still processed.
            For Each xDataObj2 In m_hiddenObjects.Values
                Dim hiddenObject As CXData = New Global.Belnotor.Applications.PMplus.CAD.CXData(xDataObj2.Handle)
                isError = isError Or hiddenObject.UpdateXDataHandleValues(handleList, m_layout.Handle)
            Next

            ' The copies are hidden only after their XData has been updated.
            For Each xDataObj2 In m_hiddenObjects.Values
                xDataObj2.Visible = False
            Next

            ' The hidden point lists the copies' handles, so DeleteHiddenPoint, reached through
            ' SelectLayoutAppObjects, can find and remove a stale backup later.
            isError = isError Or AddHiddenPoint()

            ' A fresh backup matches the layout, so the edit flag starts as False.
            m_editLayout = False
        Catch eX As Exception
            isError = True
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Copies entObj, stores the copy under the original's handle and returns the copy's handle.
    ''' Nothing gives an empty string, as does any failure, including Dictionary.Add throwing when
    ''' the same original has already been added.
    ''' </summary>
    Private Function AddToHiddenList(ByVal entObj As AcadEntity) As String
        Dim newHandle As String = String.Empty
        Try
            If entObj Is Nothing Then
                newHandle = String.Empty
            Else
                Dim oldHandle As String = entObj.Handle

                entObj = entObj.Copy

                m_hiddenObjects.Add(oldHandle, entObj)
                newHandle = entObj.Handle
            End If
        Catch eX As Exception
            newHandle = String.Empty
        End Try
        Return newHandle
    End Function

    ''' <summary>
    ''' Adds an invisible point at the paper-space origin whose XData lists each distinct copy
    ''' handle once. With an empty backup, m_hiddenObjects is set to Nothing instead, so
    ''' HiddenDataExists reports False. With no backup at all, nothing is added and the result is
    ''' False.
    ''' </summary>
    Private Function AddHiddenPoint() As Boolean
        Dim isError As Boolean = False
        Dim cKoord As CKoordinate
        Dim xDataList As List(Of String)

        Try
            If Not m_hiddenObjects Is Nothing Then
                If m_hiddenObjects.Count > 0 Then
                    cKoord = New CKoordinate(0, 0, 0)
                    m_hiddenPoint = AcadDoc.PaperSpace.AddPoint(cKoord.Point)
                    m_hiddenPoint.Visible = False
                    xDataList = New List(Of String)
                    Dim xdataObj As AcadEntity
                    For Each xdataObj In m_hiddenObjects.Values
                        If Not xDataList.Contains(xdataObj.Handle) Then _
                            xDataList.Add(xdataObj.Handle)
                    Next
                    Dim xObj As CXData = New Global.Belnotor.Applications.PMplus.CAD.CXData(m_hiddenPoint.Handle)
                    isError = xObj.SetXDataToHiddenObj(xDataList)

                    cKoord = Nothing
                Else
                    m_hiddenObjects = Nothing
                End If
            End If

        Catch eX As Exception
            isError = True
        End Try
        Return isError


    End Function

    ''' <summary>
    ''' Removes hidden points that belong to other backups. The current m_hiddenPoint is skipped by
    ''' handle, so the active backup survives a reselection.
    ''' </summary>
    Private Function DeleteHiddenPoint(ByVal hiddenPoints As List(Of AcadPoint)) As Boolean
        Dim isError As Boolean = False
        Dim actPointHandle As String

        Try
            actPointHandle = String.Empty

            If Not m_hiddenPoint Is Nothing Then
                actPointHandle = m_hiddenPoint.Handle
            End If

            For Each ptObj As AcadPoint In hiddenPoints
                If Not ptObj.Handle = actPointHandle Then
                    Dim xdataObj As CXData = New Global.Belnotor.Applications.PMplus.CAD.CXData(ptObj.Handle)
                    Dim pointData As List(Of String) = xdataObj.GetXDataFromHiddenObj()

                    ' Entries before index 3 are skipped and the rest are resolved as handles. For
                    ' example, with five entries only entries 3 and 4 are looked up. A point whose
                    ' list is empty is kept.
                    If pointData.Count > 0 Then
                        Dim idx As Integer = 0
                        For Each dataItem As String In pointData
                            If idx >= 3 Then
                                Dim object1 As AcadEntity

                                object1 = VbHandleToObject(dataItem)

                                If Not object1 Is Nothing Then
                                    ' Only objects that are still invisible are deleted. A copy
                                    ' made visible by a restore now belongs to the layout and
                                    ' stays.
                                    If object1.Visible = False Then object1.Delete()
                                End If
                            End If
                            idx += 1
                        Next
                        ptObj.Delete()
                    End If

                End If
            Next

            hiddenPoints = Nothing
        Catch eX As Exception
            isError = True
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Overload that leaves the plot settings untouched.
    ''' </summary>
    Public Function RestoreBackupLayout() As Boolean
        Return RestoreBackupLayout(False)
    End Function
    ''' <summary>
    ''' Optionally restores the plot settings first. If a backup exists, it deletes the current
    ''' stamp, north arrow, legends, polylines and viewports with their models, then brings back the
    ''' hidden copies.
    ''' </summary>
    Public Function RestoreBackupLayout(ByVal layoutData As Boolean) As Boolean
        Dim isError As Boolean = False
        Try
            If layoutData = True Then Me.RestoreLayoutData()

            If Not m_hiddenObjects Is Nothing Then

                If Not m_stempel Is Nothing Then _
                            m_stempel.DeleteBlock()


                If Not m_nordpfeil Is Nothing Then
                    m_nordpfeil.DeleteBlock()
                End If

                For Each bl As CBlock In m_legenden.Values
                    bl.DeleteBlock()
                Next

                For Each pl As CPolyline In m_polylines.Values
                    pl.DeletePolyline()
                Next

                For Each vp As CViewport In m_viewports.Values
                    vp.DeleteViewport()
                    If Not vp.TextModel Is Nothing Then _
                            vp.TextModel.DeleteText()

                    If Not vp.PolylineModel Is Nothing Then _
                            vp.PolylineModel.DeletePolyline()
                Next

                ' The collections are rebuilt from the drawing after the deletions. m_hiddenPoint
                ' is still set at this point, so the DeleteHiddenPoint call inside
                ' SelectLayoutAppObjects skips it and leaves the copies it lists alone.
                Me.InitLayoutObjects()
                Me.SelectLayoutAppObjects()

                For Each xDataObj2 As AcadEntity In m_hiddenObjects.Values
                    xDataObj2.Visible = True
                Next

                Me.VisibleModelPolylines()
            End If

            ' The point is deleted last because it has to exist during the reselection above.
            If Not m_hiddenPoint Is Nothing Then
                m_hiddenPoint.Delete()
                m_hiddenPoint = Nothing
            End If

            m_editLayout = False

        Catch eX As Exception
            isError = True
        End Try
        ' This runs even after a failure above, which still gives True. With no backup,
        ' m_hiddenObjects is Nothing, the loop throws, and the result is True.
        Return VisibleHiddenObjects() Or isError

    End Function
    ''' <summary>
    ''' Shows every copy and drops the backup state. It returns the result of VisibleModelPolylines,
    ''' which replaces any earlier flag.
    ''' </summary>
    Private Function VisibleHiddenObjects()
        Dim isError As Boolean = False
        Try
            For Each xObj As AcadEntity In m_hiddenObjects.Values
                xObj.Visible = True
            Next

            m_hiddenObjects = Nothing
            isError = Me.VisibleModelPolylines

        Catch eX As Exception
            isError = True
        End Try

        Return isError
    End Function
    ''' <summary>
    ''' Overload that keeps the stored plot settings.
    ''' </summary>
    Public Function DeleteBackupLayout() As Boolean
        Return DeleteBackupLayout(False)
    End Function
    ''' <summary>
    ''' Makes the current state final. When layoutData is True, the current plot settings become the
    ''' new snapshot; then every hidden copy and the hidden point are deleted and the backup state
    ''' is cleared. Without a backup, only the point, if any, is removed.
    ''' </summary>
    Public Function DeleteBackupLayout(ByVal layoutData As Boolean) As Boolean
        Dim isError As Boolean = False
        Try
            If layoutData = True Then
                isError = Me.BackupLayoutData()
            End If

            If Not m_hiddenObjects Is Nothing Then
                For Each xDataObj2 As AcadEntity In m_hiddenObjects.Values
                    xDataObj2.Delete()
                Next
            End If
            If Not m_hiddenPoint Is Nothing Then
                m_hiddenPoint.Delete()
                m_hiddenPoint = Nothing
            End If

            m_editLayout = False

            m_hiddenObjects = Nothing

        Catch eX As Exception
            isError = True
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Overload that ignores the plot settings.
    ''' </summary>
    Public Function CompareBackupLayout() As Boolean
        Return CompareBackupLayout(False)
    End Function
    ''' <summary>
    ''' Reports changes through m_editLayout, not through the return value. The flag becomes True
    ''' when a backed-up original is no longer among the current objects or a current object was not
    ''' backed up. For example, with backup keys {A, B} and current {A, B, C}, the first loop finds
    ''' nothing and the second finds C. Without a backup, the loop over m_hiddenObjects throws and
    ''' the result is True.
    ''' </summary>
    Public Function CompareBackupLayout(ByVal layoutData As Boolean) As Boolean
        Dim isError As Boolean = False
        Dim backupList As List(Of String)
        Try
            backupList = New List(Of String)

            If Not m_stempel Is Nothing Then _
                        backupList.Add(m_stempel.BlockRef.Handle)

            If Not m_nordpfeil Is Nothing Then _
                        backupList.Add(m_nordpfeil.BlockRef.Handle)

            For Each bl As CBlock In m_legenden.Values
                backupList.Add(bl.BlockRef.Handle)
            Next

            For Each pl As CPolyline In m_polylines.Values
                backupList.Add(pl.Polyline.Handle)
            Next

            For Each vp As CViewport In m_viewports.Values
                backupList.Add(vp.PViewport.Handle)

                If Not vp.TextModel Is Nothing Then _
                            backupList.Add(vp.TextModel.TextObj.Handle)

                If Not vp.PolylineModel Is Nothing Then _
                            backupList.Add(vp.PolylineModel.Polyline.Handle)
            Next

            m_editLayout = False

            ' The keys of m_hiddenObjects are the originals' handles, which is what lets them be
            ' matched against the current handles.
            For Each handleKey As String In m_hiddenObjects.Keys
                If Not backupList.Contains(handleKey) Then
                    m_editLayout = True
                End If
            Next

            ' The reverse check runs only when the first loop found no difference.
            If m_editLayout = False Then
                For Each backupHandle As String In backupList
                    If Not m_hiddenObjects.ContainsKey(backupHandle) Then
                        m_editLayout = True
                    End If
                Next
            End If

            ' Only a positive count marks an edit; the negative codes -1 and -2 from
            ' CompareLayoutData do not.
            If layoutData = True Then
                If Me.CompareLayoutData > 0 Then
                    m_editLayout = True
                End If
            End If
        Catch eX As Exception
            isError = True
        End Try

        Return isError
    End Function

    Public Function BackupLayoutData() As Boolean
        Return BackupLayoutData(False)
    End Function
    ''' <summary>
    ''' Stores the layout's handle, name, plot device, media name, style sheet and rotation for
    ''' RestoreLayoutData and CompareLayoutData. With custmScale, paper units and the custom scale
    ''' pair are stored as well. GetCustomScale fills the two ByRef values, which start at 1.
    ''' Without a layout, the result is True.
    ''' </summary>
    Public Function BackupLayoutData(ByVal custmScale As Boolean) As Boolean
        Dim isError As Boolean

        Try
            If Not m_layout Is Nothing Then
                m_saveValue = True

                m_handle = m_layout.Handle
                m_name = m_layout.Name
                m_configname = m_layout.ConfigName
                m_medianame = m_layout.CanonicalMediaName
                m_stylesheet = m_layout.StyleSheet
                m_plotrotation = m_layout.PlotRotation

                If custmScale Then
                    m_layoutUnits = m_layout.PaperUnits

                    Dim scales(1) As Double
                    scales(0) = 1
                    scales(1) = 1


                    m_layout.GetCustomScale(scales(0), scales(1))
                    m_customScale = scales
                End If
            Else
                isError = True
            End If
        Catch eX As Exception
            ' Failures are shown to the user in a message box as well as being returned.
            MsgBox(eX.Message)
            isError = True
        End Try


        Return isError
    End Function

    Public Function CompareLayoutData() As Short
        Return CompareLayoutData(False)
    End Function
    ''' <summary>
    ''' Returns how many stored settings differ from the layout, compared case-insensitively as
    ''' text. For example, a renamed layout whose style sheet differs only in letter case gives 1.
    ''' -2 means the layout handle differs from the stored one, -1 means an exception, and 0 is also
    ''' returned when there is no layout.
    ''' </summary>
    Public Function CompareLayoutData(ByVal custScale As Boolean) As Short
        Dim isError As Short = 0
        Try
            Dim relSum As Short = 0

            If Not m_layout Is Nothing Then
                If m_layout.Handle = m_handle Then
                    relSum = relSum + CompareStringValues(m_layout.Name, m_name)
                    relSum = relSum + CompareStringValues(m_layout.ConfigName, m_configname)
                    relSum = relSum + CompareStringValues(m_layout.CanonicalMediaName, m_medianame)
                    relSum = relSum + CompareStringValues(m_layout.StyleSheet, m_stylesheet)
                    ' The rotation and scale values are converted to strings by implicit
                    ' conversion, so they are compared as text.
                    relSum = relSum + CompareStringValues(m_layout.PlotRotation, m_plotrotation)

                    If custScale Then
                        relSum = relSum + CompareStringValues(m_layout.PaperUnits, m_layoutUnits)

                        Dim scales(1) As Double
                        scales(0) = 1
                        scales(1) = 1
                        m_layout.GetCustomScale(scales(0), scales(1))

                        relSum = relSum + CompareStringValues(m_customScale(0), scales(0))
                        relSum = relSum + CompareStringValues(m_customScale(1), scales(1))
                    End If

                    isError = relSum

                    m_layout.GetPlotStyleTableNames()

                Else
                    isError = -2
                End If
            Else
                isError = 0
            End If

        Catch eX As Exception
            MsgBox(eX.Message)
            isError = -1
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Returns 1 for a difference and 0 for a match, so the results can be summed into a count.
    ''' LCase makes "A3" and "a3" equal.
    ''' </summary>
    Private Function CompareStringValues(ByVal strVal1 As String, ByVal strVal2 As String) As Short
        If Not LCase(strVal1) = LCase(strVal2) Then
            Return 1
        Else
            Return 0
        End If

    End Function

    Public Function RestoreLayoutData() As Boolean
        Return RestoreLayoutData(False)
    End Function

    ''' <summary>
    ''' Writes the snapshot back, assigning the name only when it differs. Style sheet, device and
    ''' media name are each set in a helper with its own Try, so one rejected value does not stop
    ''' the others; the helpers' results are ignored here.
    ''' </summary>
    Public Function RestoreLayoutData(ByVal custScale As Boolean) As Boolean
        Dim isError As Boolean

        Try
            If Not m_layout Is Nothing Then
                If Not m_layout.Name = m_name Then
                    m_layout.Name = m_name
                End If

                m_layout.PlotRotation = m_plotrotation

                Me.SetStyleSheet()

                Me.SetConfigName()

                ' The media name is set after the device name because valid media names depend on
                ' the selected plot device.
                Me.CanonicalMediaName()

                If custScale Then
                    m_layout.PaperUnits = m_layoutUnits
                    m_layout.SetCustomScale(m_customScale(0), m_customScale(1))
                End If
            Else
                isError = True
            End If
        Catch eX As Exception
            MsgBox(eX.Message)
            isError = True
        End Try


        Return isError
    End Function

    ''' <summary>
    ''' Builds paper-space points for a frame or fold-mark polyline from the paper size, the margins
    ''' and the inset given by position. Rahmen, Blattrand and PlanLayout get four corners in the
    ''' order lower-left, upper-left, upper-right, lower-right. FaltmarkenLinks gets a horizontal
    ''' line at height position.Top, and any other type a vertical line at x = position.Left running
    ''' from Bottom to Top. An exception returns Nothing.
    ''' </summary>
    Private Function GeneratePointList(ByVal plType As CLayout.PolylineType, ByVal position As CPosition) As List(Of CKoordinate)

        Dim pointList As New List(Of CKoordinate)

        Try
            Dim sizeKoord As CKoordinate = GetPaperSizeKoordinate()
            Dim pointKoord As CKoordinate
            Dim yOffset As Double
            Dim xOffset As Double

            Dim paperXSize As Double = sizeKoord.X
            Dim paperYSize As Double = sizeKoord.Y

            ' m_marginLeft is read only after GetPaperMargins has run.
            Me.GetPaperMargins()

            ' Shifting by the negative lower-left margin measures coordinates from the sheet edge.
            ' At 90 or 270 degrees the sheet is turned, so the margin's X and Y swap.
            If m_layout.PlotRotation = AcPlotRotation.ac0degrees Or m_layout.PlotRotation = AcPlotRotation.ac180degrees Then
                xOffset = m_marginLeft.X * -1
                yOffset = m_marginLeft.Y * -1
            Else
                xOffset = m_marginLeft.Y * -1
                yOffset = m_marginLeft.X * -1
            End If

            ' Example: paper 420 x 297 with margin (5, 5) at 0 degrees gives offsets -5 and -5,
            ' paperTop 292 and paperRight 415.
            Dim paperTop As Double = paperYSize + yOffset
            Dim paperRight As Double = paperXSize + xOffset

            ' A viewport outline (Rectangle = PlanLayout) lies on the same margins as the frame.
            If plType = PolylineType.Rahmen Or plType = PolylineType.PlanLayout Then
                ' Continuing the example with Left 20, Bottom 5, Top 5 and Right 5, a Rahmen gets
                ' the corners (15, 0), (15, 287), (410, 287) and (410, 0), while Blattrand keeps
                ' the full sheet.
                yOffset = yOffset + position.Bottom
                xOffset = xOffset + position.Left
                paperTop = paperTop - position.Top
                paperRight = paperRight - position.Right

            End If

            If plType = PolylineType.Rahmen Or plType = PolylineType.Blattrand Or plType = PolylineType.PlanLayout Then
                pointKoord = New CKoordinate(xOffset, yOffset, 0)
                pointList.Add(pointKoord)
                pointKoord = New CKoordinate(xOffset, paperTop, 0)
                pointList.Add(pointKoord)
                pointKoord = New CKoordinate(paperRight, paperTop, 0)
                pointList.Add(pointKoord)
                pointKoord = New CKoordinate(paperRight, yOffset, 0)
                pointList.Add(pointKoord)
            Else
                If plType = PolylineType.FaltmarkenLinks Then
                    pointKoord = New CKoordinate(position.Left + xOffset, position.Top + yOffset, 0)
                    pointList.Add(pointKoord)
                    pointKoord = New CKoordinate(position.Right + xOffset, position.Top + yOffset, 0)
                    pointList.Add(pointKoord)
                Else
                    pointKoord = New CKoordinate(position.Left + xOffset, position.Bottom + yOffset, 0)
                    pointList.Add(pointKoord)
                    pointKoord = New CKoordinate(position.Left + xOffset, position.Top + yOffset, 0)
                    pointList.Add(pointKoord)
                End If
            End If
            Return pointList
        Catch eX As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Each setter isolates a single assignment, so a value the layout rejects yields True for that
    ''' setting alone.
    ''' </summary>
    Private Function SetStyleSheet() As Boolean
        Dim isError As Boolean
        Try
            m_layout.StyleSheet = m_stylesheet
        Catch eX As Exception
            isError = True
        End Try
        Return isError
    End Function
    Private Function SetConfigName() As Boolean
        Dim isError As Boolean
        Try
            m_layout.ConfigName = m_configname
        Catch eX As Exception
            isError = True
        End Try
        Return isError
    End Function

    Private Function CanonicalMediaName() As Boolean
        Dim isError As Boolean
        Try
            m_layout.CanonicalMediaName = m_medianame
        Catch eX As Exception
            isError = True
        End Try
        Return isError
    End Function

#End Region

#Region "Layout-Funktionen"

    ''' <summary>
    ''' Rebuilds the object collections from the drawing. After InitLayoutObjects, hidden points
    ''' from other backups are removed along with their still-hidden copies, then each selected
    ''' object is sorted by the type number in its XData. Stamp and north arrow keep the last match;
    ''' legends, viewports and polylines are keyed by handle.
    ''' </summary>
    Public Function SelectLayoutAppObjects() As Boolean
        Dim isError As Boolean = False
        Try
            Dim xdataObj As CXData

            Dim layoutObject As AcadObject

            InitLayoutObjects()

            Dim hiddenPoints As List(Of AcadPoint) = SelectHiddenPoint()
            If Not hiddenPoints Is Nothing Then
                isError = DeleteHiddenPoint(hiddenPoints)
            End If

            ' This overwrites the cleanup result, so only the selection's outcome decides whether
            ' objects are read.
            isError = SelectLayoutObjects()

            If Not isError Then
                For Each layoutObject In m_selectionSet
                    xdataObj = New Global.Belnotor.Applications.PMplus.CAD.CXData(layoutObject.Handle, True)
                    Select Case xdataObj.TypeNr
                        Case PObjectType.Stempel
                            m_stempel = xdataObj.GetBlockXDataValues
                        Case PObjectType.Nordpfeil
                            m_nordpfeil = xdataObj.GetBlockXDataValues
                        Case PObjectType.Legende
                            m_legenden.Add(layoutObject.Handle, xdataObj.GetBlockXDataValues)
                        Case PObjectType.Viewport
                            m_viewports.Add(layoutObject.Handle, xdataObj.GetViewportXDataValues)
                        Case PObjectType.Seitenumrandung,
                             PObjectType.Marginrand,
                             PObjectType.PlanLayout,
                             PObjectType.ModelPolyline,
                             CXData.EEDType.Faltmarken

                            m_polylines.Add(layoutObject.Handle, xdataObj.GetPolylineXDataValues)
                    End Select

                    xdataObj = Nothing
                Next
            End If
        Catch eX As Exception
            isError = True
        End Try

        ' A throw while sorting, for example from Dictionary.Add, keeps the objects read so far
        ' and returns True.
        SelectLayoutAppObjects = isError
    End Function

#End Region

End Class
