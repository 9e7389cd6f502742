' Wraps the AutoCAD COM document and application (AcadDoc, AcadApp) and the shared LayoutObj in
' small helpers for the rest of the add-in. These cover opening and regenerating drawings,
' prompting for points and entities, moving, hiding, deleting, zooming and reordering objects, and
' listing layouts, plot devices, plot styles, blocks, xrefs, text styles and line types. They also
' copy layouts, convert colours, units and angles, compute bounding boxes, and export to WMF or
' PDF. Most functions swallow exceptions and report failure as a Boolean that is True on error, or
' as Nothing for lists and objects; the On Error GoTo ones also show ErrorToString. Functions that
' touch LayoutObj first call VbValidateAcadObjects and VbLayoutObj, and formatters read system
' variables such as LUPREC, AUNITS or MEASUREMENT at call time, so their output follows the active
' drawing.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Common.EntityProperties

Imports System.IO
Imports System.Windows.Forms

Partial Module basCommon

#Region " acad document handling "
    ''' <summary>
    ''' Starts from the document's Name and replaces it with FullName when that is not empty, so a
    ''' drawing with no saved path still yields its name; any error leaves what was read so far.
    ''' </summary>
    Public Function VbGetAcadDocFullname() As String
        Dim fileName As String = String.Empty
        Try
            fileName = AcadApp.ActiveDocument.Name

            ' A drawing that has never been saved has an empty FullName, which is why the short
            ' Name is kept as the fallback.
            Dim tmp As String = AcadApp.ActiveDocument.FullName
            If tmp <> String.Empty Then
                fileName = tmp
            End If
        Catch
        End Try

        Return fileName
    End Function
#End Region

    ''' <summary>
    ''' Returns True when the file doesn't exist or opening throws; on success the function ends
    ''' without a Return and so gives False. With verifyOpen, an already open document with the same
    ''' path (compared case-insensitively) is activated instead of opened again. Either way
    ''' VbLayoutObj then refreshes the shared layout for the new active document.
    ''' </summary>
    Public Function VbOpenAcadDoc(ByVal fileName As String, _
                                  ByVal verifyOpen As Boolean) As Boolean

        Try
            If File.Exists(fileName) Then
                Dim newDoc As Boolean = False
                If verifyOpen = True Then
                    newDoc = True
                    For Each doc As AcadDocument In AcadApp.Documents
                        ' The loop keeps running after a match; newDoc stays False once any open
                        ' document matched.
                        If doc.FullName.ToUpper = fileName.ToUpper Then
                            AcadApp.ActiveDocument = doc
                            VbLayoutObj()

                            newDoc = False
                        End If
                    Next
                Else
                    newDoc = True
                End If

                ' Without verifyOpen the file is always opened anew, even if it is already open.
                If newDoc Then
                    Dim currentDoc As AcadDocument = AcadApp.Documents.Open(fileName)
                    AcadApp.ActiveDocument = currentDoc

                    VbLayoutObj()
                End If
            Else
                Return True
            End If

        Catch ex As Exception
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Regenerates all viewports or only the active one; returns True only if Regen throws, and
    ''' False by default otherwise.
    ''' </summary>
    Public Function VbRegenAcadDoc(ByVal allViewports As Boolean) As Boolean
        Try
            If allViewports Then
                AcadDoc.Regen(AcRegenType.acAllViewports)
            Else
                AcadDoc.Regen(AcRegenType.acActiveViewport)
            End If

        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Compares the drawing's MEASUREMENT with the configured paper units and asks with message key
    ''' 6060 whether to adopt the configured value. Declining leaves the drawing unchanged and still
    ''' returns False; True means an exception.
    ''' </summary>
    Public Function VbValidateMeasurement() As Boolean
        Dim error_code As Boolean = False

        Try
            Dim currentValue As Integer = VbGetMeasurement()

            Dim configValue As Integer = Config.PaperUnitsValue()

            If currentValue <> configValue Then
                If Msg.MsgBox(Msg.MessageType.QUESTION, "6060", Nothing) = DialogResult.Yes Then
                    VbSetMeasurement(configValue)
                End If
            End If

        Catch ex As Exception
            error_code = True
            MsgBox(ex.Message)
        End Try

        Return error_code
    End Function

    ''' <summary>
    ''' The single name is upper-cased because the list overload compares against the picked
    ''' ObjectName in upper case with a case-sensitive Contains.
    ''' </summary>
    Public Function VbGetEntity(ByVal promptTag As Integer, ByVal incorrectTag As Integer, ByVal nothingTag As Integer, ByVal objectName As String) As String
        Dim ObjectNames As New List(Of String)
        ObjectNames.Add(objectName.ToUpper)

        Dim PromptText As String = String.Empty
        Return VbGetEntity(promptTag, incorrectTag, nothingTag, ObjectNames)
    End Function

    ''' <summary>
    ''' Prompts until the user picks an object of an allowed type or declines to retry. Returns the
    ''' picked handle, an empty string when the user gives up, or '-' on an exception. nothingTag
    ''' and incorrectTag are message keys; answering Yes repeats the pick. objectNames must be upper
    ''' case, so {'ACDBTEXT'} matches an AcDbText pick but not an MText.
    ''' </summary>
    Public Function VbGetEntity(ByVal promptTag As Integer, ByVal incorrectTag As Integer, ByVal nothingTag As Integer, ByVal objectNames As List(Of String)) As String
        Dim retVal As String = String.Empty
        Try
            Dim resText As New Resource(Config.Language)
            Dim promptPoint As Object = New Double() {0.0, 0.0, 0.0}

            Dim exitProcess As Boolean = False
            Dim picked As AcadObject = Nothing
            Dim promptText As String = resText.GetResStringValue(promptTag)

            While Not exitProcess
                ' A cancelled or failed pick is swallowed by GetEntity and leaves picked
                ' unchanged; on the first pass that is Nothing, which leads to the nothingTag
                ' question.
                GetEntity(picked, promptPoint, promptText)
                If picked Is Nothing Then
                    If Msg.MsgBox(Msg.MessageType.QUESTION, nothingTag.ToString, Nothing) = DialogResult.Yes Then
                        exitProcess = False
                    Else
                        exitProcess = True
                    End If
                Else
                    If objectNames.Contains(picked.ObjectName.ToUpper) Then
                        retVal = picked.Handle
                        exitProcess = True
                    Else
                        If Msg.MsgBox(Msg.MessageType.QUESTION, incorrectTag.ToString, Nothing) = DialogResult.Yes Then
                            exitProcess = False
                        Else
                            exitProcess = True
                        End If
                    End If
                End If
            End While
        Catch ex As Exception
            retVal = "-"
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Returns True when Utility.GetEntity throws, which includes the user cancelling; entObj then
    ''' keeps its previous value.
    ''' </summary>
    Private Function GetEntity(ByRef entObj As AcadObject, _
                               ByRef basePnt As Object, _
                               ByVal promptText As String) As Boolean

        Dim errCode As Boolean = False
        Try
            AcadDoc.Utility.GetEntity(entObj, basePnt, promptText)

        Catch e As Exception
            errCode = True
        End Try

        Return errCode
    End Function

    ''' <summary>
    ''' Lets the user pick a Text or MText and returns its TextString, read late-bound because both
    ''' types expose it; returns an empty string if nothing was picked.
    ''' </summary>
    Public Function VbGetTextByEntity() As String
        Dim retVal As String = String.Empty
        Dim objectNames As New List(Of String)
        objectNames.Add("ACDBTEXT")
        objectNames.Add("ACDBMTEXT")

        Dim entRef As String = VbGetEntity(4250, 4251, 4252, objectNames)
        If entRef <> String.Empty Then
            retVal = CObj(VbHandleToObject(entRef)).TextString
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' Lets the user select objects under a filter built from eedType and returns their handles, or
    ''' Nothing when none were selected or on error. When nothing is selected and repeatSelection is
    ''' set, message 6050 asks whether to select again.
    ''' </summary>
    Public Function VbGetObjectsbySelection(ByVal eedType As CXData.EEDType, ByVal repeatSelection As Boolean) As List(Of String)
        Dim objRefs As New List(Of String)
        Try
            Dim entSel As New CSelection("_PMPLUS_MANUSELECTIONOBJS_")
            Dim filterTypeObject As New Dictionary(Of Short, Object)
            Dim selectProcess As Boolean

            ' For Koordinatensymbol the DXF codes mean: 1001 XData application 'PMplus', 0 INSERT
            ' entities, 2 the symbol's block name, and 410 model space only. Any other eedType
            ' leaves the filter empty.
            Select Case eedType
                Case CXData.EEDType.Koordinatensymbol
                    Dim folderName As String = String.Empty
                    Dim blockName As String = VbGetKoordSymbolName(folderName)

                    filterTypeObject.Add(1001, "PMplus")
                    filterTypeObject.Add(0, "INSERT")
                    filterTypeObject.Add(2, blockName)
                    filterTypeObject.Add(410, "Model")
            End Select
            entSel.GenerateSelectionFilterByItems(filterTypeObject)

            entSel.SelectMode = CSelection.SelectionMode.Screen
            entSel.SelectAc = AcSelect.acSelectionSetAll

            ' Each pass starts with selectProcess False, so the loop only repeats when the
            ' selection was empty, repeating is allowed and the user answered Yes.
            selectProcess = True
            While selectProcess
                'select object by access
                entSel.SelectObjects()

                selectProcess = False
                If entSel.SelectionSet.Count = 0 Then
                    If repeatSelection = True Then
                        Msg.LanguageKey = Config.Language
                        If Msg.MsgBox(Msg.MessageType.QUESTION, "6050", Nothing) = DialogResult.Yes Then
                            selectProcess = True
                        End If
                    End If
                End If
            End While

            ' An empty final selection is returned as Nothing rather than an empty list.
            If entSel.SelectionSet.Count > 0 Then
                For Each obj As AcadObject In entSel.SelectionSet
                    objRefs.Add(obj.Handle)
                Next
            Else
                objRefs = Nothing
            End If
            entSel = Nothing

        Catch ex As Exception
            objRefs = Nothing
        End Try

        Return objRefs
    End Function

    ''' <summary>
    ''' Returns the picked lightweight polyline's Coordinates as a flat list x0, y0, x1, y1 and so
    ''' on; a triangle gives six values. Returns an empty list when nothing was picked and Nothing
    ''' on error.
    ''' </summary>
    Public Function VbGetCoordinatesByPolygon() As List(Of Double)
        Dim objRefs As New List(Of Double)
        Try
            Dim objectNames As New List(Of String)
            objectNames.Add("ACDBPOLYLINE")

            Dim entRef As String = VbGetEntity(4255, 4256, 4257, objectNames)
            If entRef <> String.Empty Then
                Dim coord As Object = CType(VbHandleToObject(entRef), AcadLWPolyline).Coordinates
                For i As Integer = 0 To UBound(coord)
                    objRefs.Add(CDbl(coord(i)))
                Next
            End If

        Catch ex As Exception
            objRefs = Nothing
        End Try

        Return objRefs
    End Function

    ''' <summary>
    ''' Highlights the objects, asks for a target point, moves every object by the displacement from
    ''' basePnt to that point, and removes the highlight again. Returns True if either the move part
    ''' or the unhighlight part threw.
    ''' </summary>
    Public Function VbMoveObjects(ByVal refValues As List(Of String), _
                                  ByVal basePnt As Object, _
                                  ByVal promptPnt As String) As Boolean

        Dim errorcode As Boolean = False
        Try
            Dim entObj As AcadEntity

            'highlight marked objects
            For Each refID As String In refValues
                entObj = AcadDoc.HandleToObject(refID)
                If Not IsNothing(entObj) Then
                    entObj.Highlight(True)
                End If
            Next
            ' GetPoint with a base point drags a rubber band from basePnt; cancelling throws, so
            ' nothing moves and the catch sets the error flag.
            Dim movePnt As Object = AcadDoc.Utility.GetPoint(basePnt, promptPnt)

            If Not IsNothing(movePnt) Then
                'move objects to new location
                For Each refID As String In refValues
                    entObj = AcadDoc.HandleToObject(refID)
                    If Not IsNothing(entObj) Then
                        entObj.Move(basePnt, movePnt)
                    End If
                Next
            End If
        Catch
            errorcode = True
        End Try

        ' The highlight is cleared in its own Try so it is removed even when the pick or the move
        ' failed.
        Try
            For Each refID As String In refValues
                Dim entObj As AcadEntity = AcadDoc.HandleToObject(refID)
                If Not IsNothing(entObj) Then
                    entObj.Highlight(False)
                End If
            Next

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

#Region "exportate acad objects to files"
    ''' <summary>
    ''' Exports every object of a drawing to a WMF file. An empty wmfFileName is derived from the
    ''' active drawing and written back to the caller, so 'plan.dwg' becomes 'plan'. With openFile,
    ''' 'name.dwg' is opened or activated first and the active document is closed afterwards.
    ''' Returns True when no name can be formed, the drawing is missing, nothing is selectable,
    ''' zooming fails or anything throws.
    ''' </summary>
    Public Function VbExportWmf(ByRef wmfFileName As String, _
                                ByVal openFile As Boolean, _
                                ByVal zoomExtents As Boolean) As Boolean

        Dim errorcode As Boolean = False
        Try
            If wmfFileName = String.Empty Then
                ' idx > 0 needs a dot after the first character; a FullName without one leaves the
                ' name empty and the function reports an error.
                Dim idx As Integer = AcadDoc.FullName.LastIndexOf(".")
                If idx > 0 Then
                    wmfFileName = AcadDoc.FullName.Substring(0, idx)
                End If
            End If

            If wmfFileName <> String.Empty Then
                If openFile Then
                    If File.Exists(wmfFileName & ".dwg") Then
                        VbOpenAcadDoc(wmfFileName & ".dwg", True)
                    Else
                        openFile = False
                        errorcode = True
                    End If
                End If

                'write wmf file
                If Not errorcode Then
                    ' Nothing is filtered, so every object of the drawing goes into the export.
                    Dim entSel As New CSelection("_PMPLUS_WMFOBJECTS_")
                    entSel.FilterTypeObject = Nothing
                    entSel.FilterDataObject = Nothing
                    entSel.SelectMode = CSelection.SelectionMode.None
                    entSel.SelectAc = AcSelect.acSelectionSetAll

                    'select object by access
                    entSel.SelectObjects()

                    If entSel.SelectionSet.Count > 0 Then
                        If zoomExtents Then
                            errorcode = VbZoomExtents()
                        End If
                        AcadDoc.Export(wmfFileName, "wmf", entSel.SelectionSet)
                    Else
                        errorcode = True
                    End If
                End If

                ' The document is closed even if the export reported an error, as long as it was
                ' opened here.
                If openFile Then
                    AcadDoc.Close()
                End If
            Else
                errorcode = True
            End If

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function
#End Region

#Region "acad document with plotter handling"
    ''' <summary>
    ''' The extents are formatted with the drawing's LUPREC decimals, in the same order as
    ''' VbGetDocExtents; returns Nothing when the extents can't be read.
    ''' </summary>
    Public Function VbGetDocExtentsAsStrings() As List(Of String)
        Dim extValues As New List(Of String)

        Try
            Dim ents As List(Of Double) = VbGetDocExtents()

            If ents Is Nothing Then
                extValues = Nothing
            Else
                For Each ent As Double In ents
                    extValues.Add(VbConvertDoubleToString(ent))
                Next
            End If

        Catch ex As Exception
            extValues = Nothing
        End Try

        Return extValues
    End Function

    ''' <summary>
    ''' Returns six values in the order min X, Y, Z from EXTMIN followed by max X, Y, Z from EXTMAX;
    ''' returns Nothing on error.
    ''' </summary>
    Public Function VbGetDocExtents() As List(Of Double)
        Dim extValues As New List(Of Double)
        Try
            Dim value As Double
            ' EXTMIN and EXTMAX come back as three-element arrays, so indexes 0 to 2 are read from
            ' each.
            Dim lowLeft As Object = AcadApp.ActiveDocument.GetVariable("EXTMIN")
            Dim i As Integer = 0
            While i <= 2
                value = CDbl(lowLeft(i))
                extValues.Add(value)
                i += 1
            End While

            Dim upRight As Object = AcadApp.ActiveDocument.GetVariable("EXTMAX")
            i = 0
            While i <= 2
                value = CDbl(upRight(i))
                extValues.Add(value)
                i += 1
            End While

        Catch ex As Exception
            extValues = Nothing
        End Try

        Return extValues
    End Function

    ''' <summary>
    ''' Only sends the command to AutoCAD and does not wait for it. False comes from the function's
    ''' default value; True means SendCommand raised.
    ''' </summary>
    Public Function VbPlotterManager() As Boolean
        Dim errorcode As Boolean

        On Error GoTo errh
        AcadApp.ActiveDocument.SendCommand("_Plottermanager" & vbCr)
        Exit Function

errh:
        MsgBox(ErrorToString())
        Return True
    End Function

    ''' <summary>
    ''' Returns the current layout's plot device names, keyed by the upper-cased name with the
    ''' original spelling as value, so callers can look up names regardless of case. Returns Nothing
    ''' when validation fails. When VbLayoutObj fails it exits returning Nothing; on an error it
    ''' shows the message and returns what was collected so far.
    ''' </summary>
    Public Function VbPlotterList() As Dictionary(Of String, String)
        On Error GoTo errh
        If VbValidateAcadObjects() Then
            Return Nothing
        End If

        Dim plotterList As New Dictionary(Of String, String)

        ' The device list is refreshed first so devices added since the last query appear.
        If Not VbLayoutObj() Then
            LayoutObj.Layout.RefreshPlotDeviceInfo()
            Dim availList As Object = LayoutObj.Layout.GetPlotDeviceNames()

            Dim idx1 As Integer
            For idx1 = LBound(availList) To UBound(availList)
                ' The entry 'Kein' is left out of the list.
                If availList(idx1) <> "Kein" Then
                    plotterList.Add(UCase(availList(idx1).ToString), availList(idx1).ToString)
                End If
            Next
            Return plotterList
        End If

        Exit Function
errh:
        MsgBox(ErrorToString())
        Return plotterList
    End Function

    ''' <summary>
    ''' Refreshes the plot device list of the shared layout; returns True when validation or
    ''' VbLayoutObj fails or the refresh throws.
    ''' </summary>
    Public Function VbRefreshPlotDeviceInfo() As Boolean
        Dim errorcode As Boolean = False

        Try
            If VbValidateAcadObjects() Then
                errorcode = True
                Exit Try
            End If

            If VbLayoutObj() Then
                errorcode = True
                Exit Try
            End If

            LayoutObj.Layout.RefreshPlotDeviceInfo()

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Returns the raw name array from the shared layout, or Nothing when validation fails or an
    ''' error was shown.
    ''' </summary>
    Public Function VbPlotStyleTableNames() As Object
        On Error GoTo errh

        If VbValidateAcadObjects() Then
            Return Nothing
        End If

        If Not VbLayoutObj() Then
            Return LayoutObj.Layout.GetPlotStyleTableNames()
        End If

        Exit Function
errh:
        MsgBox(ErrorToString())
    End Function

    ''' <summary>
    ''' Lists only the plot style tables that fit the current plot policy: .ctb files under the
    ''' legacy policy, .stb files otherwise. The extension test is case-insensitive, so 'Acad.CTB'
    ''' counts as ctb.
    ''' </summary>
    Public Function VbPlotStyleList() As List(Of String)
        On Error GoTo errh

        If VbValidateAcadObjects() Then
            Return Nothing
        End If

        If Not VbLayoutObj() Then
            Dim reflist As New List(Of String)

            Dim indx1 As Integer
            Dim curPolicy As AcPlotPolicy = AcadApp.Preferences.Output.PlotPolicy
            Dim cStyles As Object = VbPlotStyleTableNames()
            For indx1 = LBound(cStyles) To UBound(cStyles)
                Dim sExt As String = LCase(Right(cStyles(indx1).ToString, 3))
                If curPolicy = AcPlotPolicy.acPolicyLegacy Then
                    If sExt = "ctb" Then
                        reflist.Add(cStyles(indx1).ToString)
                    End If
                Else
                    If sExt = "stb" Then
                        reflist.Add(cStyles(indx1).ToString)
                    End If
                End If
            Next
            Return reflist
        End If

        Exit Function
errh:
        MsgBox(ErrorToString())
    End Function

    ''' <summary>
    ''' Activates the named layout when it differs, ignoring case, and returns the name of the
    ''' layout that is active afterwards. An empty argument only reads the name. If switching
    ''' throws, for example for an unknown name, the name read before the switch is returned.
    ''' </summary>
    Public Function VbGetActiveLayout(ByVal newActiveLayout As String) As String
        Dim orgValue As String = String.Empty

        Try
            orgValue = AcadDoc.ActiveLayout.Name

            If newActiveLayout <> String.Empty Then
                If orgValue.ToUpper <> newActiveLayout.ToUpper Then
                    AcadDoc.ActiveLayout = AcadDoc.Layouts.Item(newActiveLayout)
                End If
            End If

            orgValue = AcadDoc.ActiveLayout.Name

        Catch
            'active layout retieval failed
        End Try

        Return orgValue
    End Function

    ''' <summary>
    ''' Returns True when the active layout's plot device is not among the listed devices or
    ''' anything fails. A Nothing list from VbPlotterList makes ContainsValue throw and also yields
    ''' True.
    ''' </summary>
    Public Function VbValidatePlotterByActiveLayout() As Boolean
        Dim errorcode As Boolean = False

        Try
            Dim LayList As Dictionary(Of String, String) = VbPlotterList()
            ' The check uses the values, so the device name must match with its original spelling.
            If Not LayList.ContainsValue(AcadDoc.ActiveLayout.ConfigName) Then
                errorcode = True
            End If

        Catch
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Layouts.Item throws for an unknown name, which becomes Nothing here.
    ''' </summary>
    Public Function VbGetLayoutByName(ByVal layoutName As String) As AcadLayout
        Try
            Return AcadDoc.Layouts.Item(layoutName)
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns an empty string when the handle does not resolve or does not belong to a layout.
    ''' </summary>
    Public Function VbGetLayoutNameByRef(ByVal layoutRef As String) As String
        Dim layName As String = String.Empty
        Try
            layName = CType(VbHandleToObject(layoutRef), AcadLayout).Name
        Catch
            layName = String.Empty
        End Try

        Return layName
    End Function

    ''' <summary>
    ''' Rebuilds the dictionary with the same layout handles as keys and the current layout names as
    ''' values. Handles that no longer resolve to a layout are dropped, and the input values are
    ''' ignored.
    ''' </summary>
    Public Function VbFillLayoutNameListByRefs(ByRef laytList As Dictionary(Of String, String)) As Boolean
        Dim errorcode As Boolean = False

        Try
            Dim nList As New Dictionary(Of String, String)
            For Each laytRef As String In laytList.Keys
                Dim laytName As String = VbGetLayoutNameByRef(laytRef)
                If laytName <> String.Empty Then
                    nList.Add(laytRef, laytName)
                End If
            Next

            ' The caller's reference is replaced only after the whole list was built, so an
            ' exception leaves the original dictionary in place.
            laytList = nList

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Returns the '_tmp_' layout, creating it if needed, or Nothing if it can neither be added nor
    ''' found.
    ''' </summary>
    Public Function VbAddTmpLayout() As AcadLayout
        Dim tmplayout As AcadLayout
        'Add Layout '_tmp_' to get the right folder if an folder was configured
        'in the tab "Files -> Drawing Templates Files -> Page Setup Files"
        'In another kind the error message 'layout name invalid' appears if the folder
        'is configured on a network drive
        On Error Resume Next
        ' With Resume Next an Add that fails, for example because the layout already exists, is
        ' ignored and Item still fetches it.
        AcadDoc.Layouts.Add("_tmp_")

        tmplayout = AcadDoc.Layouts.Item("_tmp_")

        Return tmplayout
    End Function

    ''' <summary>
    ''' Deletes '_tmp_' if it exists; errors are resumed, so the result is always False.
    ''' </summary>
    Public Function VbDeleteTmpLayout() As Boolean
        Dim errorcode As Boolean = False
        Dim tmplayout As AcadLayout
        'Add Layout '_tmp_' to get the right folder if an folder was configured
        'in the tab "Files -> Drawing Templates Files -> Page Setup Files"
        'In another kind the error message 'layout name invalid' appears if the folder
        'is configured on a network drive
        On Error Resume Next
        tmplayout = AcadDoc.Layouts.Item("_tmp_")
        tmplayout.Delete()

        tmplayout = Nothing
        Return errorcode
    End Function

    ''' <summary>
    ''' Switches between model and paper space only when needed; returns True on error.
    ''' </summary>
    Public Function VbSetActiveSpace(ByVal modelSpace As Boolean) As Boolean
        Dim errorcode As Boolean = False
        Try
            If modelSpace Then
                If AcadDoc.ActiveSpace = AcActiveSpace.acPaperSpace Then
                    AcadDoc.ActiveSpace = AcActiveSpace.acModelSpace
                End If
            Else
                If AcadDoc.ActiveSpace = AcActiveSpace.acModelSpace Then
                    AcadDoc.ActiveSpace = AcActiveSpace.acPaperSpace
                    ' After switching to paper space, the layout held by LayoutObj is made current
                    ' when it differs from the one AutoCAD activated.
                    If Not LayoutObj Is Nothing AndAlso Not LayoutObj.Layout Is Nothing AndAlso LayoutObj.Layout.Name <> AcadDoc.ActiveLayout.Name Then
                        AcadDoc.ActiveLayout = LayoutObj.Layout
                    End If
                End If
            End If

        Catch
            errorcode = True
        End Try

        Return errorcode
    End Function

#End Region

#Region "set properties for acad object"
    ''' <summary>
    ''' The layer is added first so the assignment that follows refers to an existing layer; returns
    ''' True on error.
    ''' </summary>
    Public Function VbSetLayer(ByVal layerName As String, ByVal acObject As AcadEntity) As Boolean
        Dim errorCode As Boolean = False

        Try
            AcadDoc.Layers.Add(layerName)
            acObject.Layer = layerName

        Catch ex As Exception
            errorCode = True
        End Try

        Return errorCode
    End Function

    ''' <summary>
    ''' Returns True when the layer doesn't exist or can't be switched.
    ''' </summary>
    Public Function VbLayerOn(ByVal layerName As String, ByVal layerOn As Boolean) As Boolean
        Dim errorcode As Boolean = False
        Try
            AcadDoc.Layers.Item(layerName).LayerOn = layerOn

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Sets ViewportDefault on the layer, creating it if needed; an empty name does nothing and
    ''' returns False.
    ''' </summary>
    Public Function VbSetLayerDefault(ByVal layerName As String, ByVal freezeState As Boolean) As Boolean
        Dim errorCode As Boolean = False

        Try
            If layerName <> String.Empty Then
                AcadDoc.Layers.Add(layerName).ViewportDefault = freezeState
            End If
        Catch ex As Exception
            errorCode = True
        End Try

        Return errorCode
    End Function

    ''' <summary>
    ''' Adds the linetype name before assigning it; returns True on error.
    ''' </summary>
    Public Function VbSetLinetype(ByVal ltypName As String, ByVal acObject As AcadEntity) As Boolean
        Dim errorCode As Boolean = False

        Try
            AcadDoc.Linetypes.Add(ltypName)
            acObject.Linetype = ltypName

        Catch ex As Exception
            errorCode = True
        End Try

        Return errorCode
    End Function

    ''' <summary>
    ''' Uses a linetype scale of 1.
    ''' </summary>
    Public Function VbSetLinetypeWidthLoading(ByVal ltypName As String, ByVal acObject As AcadEntity) As Boolean
        Return VbSetLinetypeWidthLoading(ltypName, 1, acObject)
    End Function

    ''' <summary>
    ''' Loads the linetype from acad.lin only if the drawing doesn't have it yet, then assigns both
    ''' linetype and scale. Returns True on error, such as a name that acad.lin doesn't define.
    ''' </summary>
    Public Function VbSetLinetypeWidthLoading(ByVal ltypName As String, _
                                              ByVal ltypScale As Double, _
                                              ByVal acObject As AcadEntity) As Boolean

        Dim errorCode As Boolean = False

        Try
            Dim lFound As Boolean = False
            ' Loading a linetype that is already loaded raises an error, so the name is looked up
            ' first with a case-insensitive comparison.
            For Each lpLinetype As AcadLineType In AcadDoc.Linetypes
                'Lookup the type if it's already loaded
                If StrComp(lpLinetype.Name, ltypName, CompareMethod.Text) = 0 Then
                    lFound = True
                    Exit For
                End If
            Next

            If lFound = False Then
                AcadDoc.Linetypes.Load(ltypName, "acad.lin")
            End If

            acObject.Linetype = ltypName
            acObject.LinetypeScale = ltypScale

        Catch ex As Exception
            errorCode = True
        End Try

        Return errorCode
    End Function

    ''' <summary>
    ''' Adds the text style and assigns it; returns True when the entity has no StyleName.
    ''' </summary>
    Public Function VbSetTextStyle(ByVal tstyleName As String, ByVal acObject As AcadEntity) As Boolean
        Dim errorCode As Boolean = False

        Try
            AcadDoc.TextStyles.Add(tstyleName)
            ' StyleName is set late-bound because AcadEntity itself doesn't declare it.
            CObj(acObject).StyleName = tstyleName

        Catch ex As Exception
            errorCode = True
        End Try

        Return errorCode
    End Function
#End Region

#Region " plotter-, plottyp-, layout- handling "
    ''' <summary>
    ''' Returns the localised paper size names the given plotter offers on a layout. Returns Nothing
    ''' when validation fails or an error was shown, and also when VbLayoutObj fails. A non-empty
    ''' plotter is set as the layout's ConfigName before the list is read, and that setting stays on
    ''' the layout.
    ''' </summary>
    Public Function VbPlotFormatListe(ByVal plotter As String, _
                                      ByVal layoutName As String) As List(Of String)
        On Error GoTo errh
        If VbValidateAcadObjects() Then
            Return Nothing
        End If

        Dim formatList As New List(Of String)
        If Not VbLayoutObj() Then
            Dim localLayoutObj As AcadLayout

            ' Layout choice: the named layout, else the shared LayoutObj layout, else a temporary
            ' '_tmp_' layout. layoutName is filled in the second case so the error path below does
            ' not delete anything.
            If layoutName = String.Empty Then
                If LayoutObj.Layout Is Nothing Then
                    localLayoutObj = VbAddTmpLayout()
                Else
                    localLayoutObj = LayoutObj.Layout
                    layoutName = LayoutObj.Layout.Name
                End If
            Else
                localLayoutObj = AcadDoc.Layouts.Item(layoutName)
            End If

            If plotter <> String.Empty Then
                localLayoutObj.ConfigName = plotter
            End If

            localLayoutObj.RefreshPlotDeviceInfo()
            ' Canonical names are device keys; GetLocaleMediaName turns each into the name shown
            ' to users, and duplicates are skipped.
            Dim pMedia As Object = localLayoutObj.GetCanonicalMediaNames

            Dim idx As Object

            For idx = LBound(pMedia) To UBound(pMedia)
                If Not formatList.Contains(localLayoutObj.GetLocaleMediaName(pMedia(idx))) Then
                    formatList.Add(localLayoutObj.GetLocaleMediaName(pMedia(idx)))
                End If
            Next

            Return formatList
        End If

        Exit Function
errh:
        MsgBox(ErrorToString())

        ' After an error the temporary layout is removed, but only when no layout name was known.
        If layoutName = String.Empty Then
            VbDeleteTmpLayout()
        End If
    End Function

    ''' <summary>
    ''' Makes sure LayoutObj holds a layout that still exists. When it holds none, or its layout was
    ''' deleted, the active layout is fetched again. Returns True only when validation fails or an
    ''' error was shown; every Exit Function path returns False.
    ''' </summary>
    Public Function VbLayoutObj() As Boolean
        On Error GoTo errh
        If VbValidateAcadObjects() Then
            Return True
        End If

        If IsNothing(LayoutObj.Layout) Then
            LayoutObj.GetActiveLayout()
            Exit Function
        Else
            ' A deleted layout object throws when its Name is read, which is how VbIsLayoutDeleted
            ' detects it.
            If VbIsLayoutDeleted() Then
                LayoutObj.GetActiveLayout()
                Exit Function
            End If
        End If

        Exit Function
errh:
        Dim errorcode As Boolean = True
        MsgBox(ErrorToString())
        Return errorcode
    End Function

    ''' <summary>
    ''' True when reading the layout's name throws; that also covers LayoutObj.Layout being Nothing.
    ''' </summary>
    Public Function VbIsLayoutDeleted() As Boolean
        Dim errorcode As Boolean = False
        Try
            Dim lName As String = LayoutObj.Layout.Name

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    Public Function VbLayoutListe() As List(Of String)
        Return VbLayoutListe(False)
    End Function

    ''' <summary>
    ''' Lists paper space layout names only, optionally upper-cased for case-free comparison;
    ''' returns Nothing when validation fails or an error was shown.
    ''' </summary>
    Public Function VbLayoutListe(ByVal uppercase As Boolean) As List(Of String)
        On Error GoTo errh
        If VbValidateAcadObjects() Then
            Return Nothing
        End If

        Dim LayoutList As New List(Of String)

        Dim aLayout As AcadLayout
        For Each aLayout In AcadDoc.Layouts
            If aLayout.ModelType Then
                'model layout
            Else
                'papersapce layout
                If uppercase Then
                    LayoutList.Add(aLayout.Name.ToUpper)
                Else
                    LayoutList.Add(aLayout.Name)
                End If
            End If
        Next
        Return LayoutList
        Exit Function
errh:
        MsgBox(ErrorToString())
    End Function

    ''' <summary>
    ''' Lists every layout including the model layout; on error it shows the message and returns the
    ''' names collected so far.
    ''' </summary>
    Public Function VbAllLayoutListe() As List(Of String)
        Dim layoutList As New List(Of String)

        Try
            Dim aLayout As AcadLayout
            For Each aLayout In AcadDoc.Layouts
                layoutList.Add(aLayout.Name)
            Next

        Catch
            MsgBox(ErrorToString())
        End Try

        Return layoutList
    End Function

    ''' <summary>
    ''' The model layout's name is read from the drawing, which covers drawings where it is not
    ''' called 'Model'; 'Model' is the fallback.
    ''' </summary>
    Public Function VbModelLayoutName() As String
        Dim modelLayoutName As String = "Model"

        Try
            Dim aLayout As AcadLayout
            For Each aLayout In AcadDoc.Layouts
                If aLayout.ModelType Then
                    modelLayoutName = aLayout.Name
                End If
            Next

        Catch
            MsgBox(ErrorToString())
        End Try

        Return modelLayoutName
    End Function

    ''' <summary>
    ''' Lists the handles of the paper space layouts; returns Nothing when validation fails. An
    ''' exception leaves the handles collected so far.
    ''' </summary>
    Public Function VbLayoutRefListe() As List(Of String)
        Dim layList As New List(Of String)

        Try
            If VbValidateAcadObjects() Then
                layList = Nothing
            Else
                Dim layObj As AcadLayout

                For Each layObj In AcadDoc.Layouts
                    If layObj.ModelType Then
                        'model layout
                    Else
                        'papersapce layout
                        layList.Add(layObj.Handle)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

        Return layList
    End Function

    ''' <summary>
    ''' True when a layout in the active document has exactly this handle; the handle comparison is
    ''' case-sensitive.
    ''' </summary>
    Public Function VbIsLayoutRefInActiveDoc(layRef As String) As Boolean
        Dim retVal As Boolean = False
        Try
            Dim actDoc As AcadDocument = AcadApp.ActiveDocument
            For Each layObj As AcadLayout In actDoc.Layouts
                If layObj.Handle = layRef Then
                    retVal = True
                End If
            Next
        Catch ex As Exception
            retVal = False
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Maps each layout's block ObjectID32 to the layout handle. An entity's OwnerID32 is the ID of
    ''' the block that holds it, so GetLayoutRefByObject can find the layout from it. Returns
    ''' Nothing on error.
    ''' </summary>
    Public Function VbLayoutIdListe() As Dictionary(Of Integer, String)
        Dim layList As New Dictionary(Of Integer, String)

        Try
            Dim actDoc As AcadDocument = AcadApp.ActiveDocument
            For Each layObj As AcadLayout In actDoc.Layouts
                ' Block and ObjectID32 are reached late-bound through CObj.
                layList.Add(CObj(layObj.Block).ObjectID32, layObj.Handle)
            Next

        Catch ex As Exception
            layList = Nothing
        End Try

        Return layList
    End Function

    ''' <summary>
    ''' Returns the layers sorted case-insensitively by name. Each value is a list in fixed order:
    ''' name, on, frozen, locked, RGB colour, linetype, description. Callers index into it, so the
    ''' order must not change.
    ''' </summary>
    Public Function VbLayerPoperties() As SortedDictionary(Of String, List(Of Object))
        Dim layerList As New SortedDictionary(Of String, List(Of Object))(StringComparer.OrdinalIgnoreCase)
        Try
            For Each lay As AcadLayer In AcadDoc.Layers()
                Dim pList As New List(Of Object)
                pList.Add(lay.Name)
                pList.Add(lay.LayerOn)
                pList.Add(lay.Freeze)
                pList.Add(lay.Lock)

                ' The layer's true colour is turned into a System.Drawing.Color from its red,
                ' green and blue parts.
                Dim layerColor As System.Drawing.Color = System.Drawing.Color.FromArgb(lay.TrueColor.Red, lay.TrueColor.Green, lay.TrueColor.Blue)
                pList.Add(layerColor)
                pList.Add(lay.Linetype)
                If IsNothing(lay.Description) Then
                    pList.Add(String.Empty)
                Else
                    pList.Add(lay.Description)
                End If

                layerList.Add(lay.Name, pList)
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return layerList
    End Function

    Public Function VbViewportListe() As Dictionary(Of String, String)
        Return VbViewportListe(False)
    End Function

    ''' <summary>
    ''' Starts AutoCAD's Layout command with the Template option; returns True only if VbSendCommand
    ''' throws.
    ''' </summary>
    Public Function VbLayoutByTemplate() As Boolean

        Try
            VbSendCommand("_Layout" & vbCr & "_template" & vbCr, False)
        Catch
            Return True
        End Try
    End Function

    ''' <summary>
    ''' CDrawing.GetViewportNames returns False on success; the names are only taken then, otherwise
    ''' the result is Nothing.
    ''' </summary>
    Public Function VbViewportListe(ByVal uppercase As Boolean) As Dictionary(Of String, String)
        Dim ViewPortList As Dictionary(Of String, String) = Nothing
        Try
            Dim drawingHandling As New CDrawing
            If Not drawingHandling.GetViewportNames(uppercase) Then
                ViewPortList = drawingHandling.ViewportNames
            End If
            drawingHandling = Nothing

        Catch ex As Exception
            ViewPortList = Nothing
        End Try

        Return ViewPortList
    End Function

#End Region

#Region "block-, xref-handling"
    ''' <summary>
    ''' Lists the names of xref blocks; returns Nothing when validation fails or after an error was
    ''' shown.
    ''' </summary>
    Public Function VbXRefListe() As List(Of String)
        On Error GoTo errh
        If VbValidateAcadObjects() Then
            Return Nothing
        End If

        Dim reflist As New List(Of String)

        Dim aBlock As AcadBlock
        For Each aBlock In AcadDoc.Blocks
            If aBlock.IsXRef Then
                reflist.Add(aBlock.Name)
            End If
        Next
        Return reflist
        Exit Function
errh:
        MsgBox(ErrorToString())
    End Function

    ''' <summary>
    ''' Maps each xref name to its saved path, sorted and compared case-insensitively; returns
    ''' Nothing when validation fails or on error.
    ''' </summary>
    Public Function VbXRefListWithPath() As SortedDictionary(Of String, String)
        Dim reflist As New SortedDictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Try
            If VbValidateAcadObjects() Then
                reflist = Nothing
            Else
                Dim aBlock As AcadBlock
                For Each aBlock In AcadDoc.Blocks
                    If aBlock.IsXRef Then
                        reflist.Add(aBlock.Name, aBlock.Path)
                    End If
                Next
            End If

        Catch ex As Exception
            reflist = Nothing
            MsgBox(ex.Message)
        End Try

        Return reflist
    End Function

    ''' <summary>
    ''' Lists every block in the table, including layout blocks and xrefs.
    ''' </summary>
    Public Function VbBlockListe() As List(Of String)
        On Error GoTo errh
        If VbValidateAcadObjects() Then
            Return Nothing
        End If

        Dim reflist As New List(Of String)

        Dim aBlock As AcadBlock
        For Each aBlock In AcadDoc.Blocks
            reflist.Add(aBlock.Name)
        Next
        Return reflist
        Exit Function
errh:
        MsgBox(ErrorToString())
    End Function

    ''' <summary>
    ''' handleKey decides the direction: handle to name, or name to handle. Keys compare
    ''' case-insensitively; returns Nothing on any error.
    ''' </summary>
    Public Function VbBlockHandleListe(ByVal handleKey As Boolean) As Dictionary(Of String, String)
        Dim reflist As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Try
            If VbValidateAcadObjects() Then
                reflist = Nothing
            Else
                Dim aBlock As AcadBlock
                If handleKey Then
                    For Each aBlock In AcadDoc.Blocks
                        reflist.Add(aBlock.Handle, aBlock.Name)
                    Next
                Else
                    For Each aBlock In AcadDoc.Blocks
                        reflist.Add(aBlock.Name, aBlock.Handle)
                    Next
                End If
            End If

        Catch
            reflist = Nothing
        End Try

        Return reflist
    End Function

    ''' <summary>
    ''' Lists ordinary block definitions only, leaving out xrefs and the blocks behind layouts.
    ''' </summary>
    Public Function VbStandardBlockListe() As List(Of String)
        On Error GoTo errh
        If VbValidateAcadObjects() Then
            Return Nothing
        End If

        Dim reflist As New List(Of String)

        Dim aBlock As AcadBlock
        For Each aBlock In AcadDoc.Blocks
            If Not aBlock.IsXRef And Not aBlock.IsLayout Then
                reflist.Add(aBlock.Name)
            End If
        Next
        Return reflist
        Exit Function
errh:
        MsgBox(ErrorToString())
    End Function

#End Region

#Region "textstyle-, linetype- handling"
    ''' <summary>
    ''' Lists the names of all text styles in the drawing; returns Nothing when validation fails or
    ''' after an error was shown.
    ''' </summary>
    Public Function VbTextStyleListe() As List(Of String)
        On Error GoTo errh
        If VbValidateAcadObjects() Then
            Return Nothing
        End If

        Dim reflist As New List(Of String)

        Dim aTStyle As AcadTextStyle
        For Each aTStyle In AcadDoc.TextStyles
            reflist.Add(aTStyle.Name)
        Next
        Return reflist
        Exit Function
errh:
        MsgBox(ErrorToString())
    End Function

    ''' <summary>
    ''' Lists the names of the linetypes loaded in the drawing; returns Nothing when validation
    ''' fails or after an error was shown.
    ''' </summary>
    Public Function VbLinetypeListe() As List(Of String)
        On Error GoTo errh
        If VbValidateAcadObjects() Then
            Return Nothing
        End If

        Dim reflist As New List(Of String)
        Dim aLType As AcadLineType

        For Each aLType In AcadDoc.Linetypes
            reflist.Add(aLType.Name)
        Next

        Return reflist
        Exit Function
errh:
        MsgBox(ErrorToString())
    End Function

    Private Function VbGetLayoutTemplateNameByRes() As String
        Dim templateName As String = "PM_Legendenvorlage"

        Try
            Dim resText As New Resource(Config.Language)
            resText.GetResStringValue(9501)
        Catch
            templateName = "PM_Legendenvorlage"
        End Try

        Return templateName
    End Function

    ''' <summary>
    ''' Returns the path of the legend template inside the configured data folder. An empty
    ''' templateName falls back to the name from VbGetLayoutTemplateNameByRes. If no template
    ''' exists, the bundled Support\Templates\PM_Legend_Template.dwg next to the assembly is copied
    ''' in. The path is returned even when the copy fails; the error is only shown.
    ''' </summary>
    Public Function VbGetLayoutTemplateFullName(ByVal templateName As String) As String
        Dim tName As String = String.Empty

        Try
            ' The folder name comes from an entry in Def.GetTypenDictionary and is combined with
            ' Config.Daten.
            Dim templateFolder As String = Def.GetTypenDictionary()(8)(1)
            templateFolder = IO.Path.Combine(Config.Daten, templateFolder)

            'get the templatename by resource-file
            Dim templateNameByRes As String = VbGetLayoutTemplateNameByRes()

            If templateName = String.Empty Then
                templateName = templateNameByRes
            End If

            tName = IO.Path.Combine(templateFolder, templateName & ".dwg")
            If Not File.Exists(tName) Then
                ' Only a requested name that differs from the default gets a second try under the
                ' default name. For example, a missing 'A.dwg' falls back to the default template
                ' file.
                If templateName.ToLower <> templateNameByRes.ToLower Then
                    tName = IO.Path.Combine(templateFolder, templateNameByRes & ".dwg")
                End If

                ' The bundled template is copied under the last tried name, so a later call finds
                ' it and does not copy again.
                If Not File.Exists(tName) Then
                    FileCopy(IO.Path.Combine(IO.Path.Combine(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(CDrawing).Assembly.Location), "Support"), "Templates"), _
                                             "PM_Legend_Template.dwg"), _
                             tName)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

        Return tName
    End Function

    Private Function VbGetKoordSymbolNameByRes() As String
        Dim koordSymbol As String = "PM_Koordinatensymbol"

        Try
            Dim resText As New Resource(Config.Language)
            resText.GetResStringValue(9500)
        Catch
            koordSymbol = "PM_Koordinatensymbol"
        End Try

        Return koordSymbol
    End Function

    ''' <summary>
    ''' Returns the coordinate symbol's block name and ensures its drawing exists in the template
    ''' folder. An empty folderName is chosen through Def.SelectTypen and written back to the
    ''' caller. The name comes from the options, else from VbGetKoordSymbolNameByRes, else from a
    ''' drawing found in the folder, else 'PM_Koordinatensymbol'. Returns an empty string on error.
    ''' </summary>
    Public Function VbGetKoordSymbolName(ByRef folderName As String) As String
        Dim symbolName As String = String.Empty

        Try
            If folderName = String.Empty Then
                'select the template folder
                Def.SelectTypen(5)
                folderName = IO.Path.Combine(Config.Daten, Utils.GetLastFolderName(Def.Typen.Verzeichnis))
            End If

            'get the symbol by access
            Dim symbolNa As String = String.Empty
            ' IsKoordSymbNull is checked before reading KoordSymb, so an unset option leaves the
            ' name empty.
            If Not Def.Optionen.IsKoordSymbNull Then
                symbolNa = Def.Optionen.KoordSymb
            End If

            'get the templatename by resource-file
            If symbolNa = String.Empty Then
                symbolNa = VbGetKoordSymbolNameByRes()
            End If

            If symbolNa = String.Empty Then
                'search a template in the folder
                Dim templates() As String = Directory.GetFiles(folderName, "*.dwg", SearchOption.TopDirectoryOnly)
                If templates.Length > 0 Then
                    symbolName = IO.Path.GetFileNameWithoutExtension(templates(templates.Length - 1))
                End If

            Else
                ' A named symbol must exist as '<name>.dwg'; when it is missing, the folder is
                ' created and the bundled PM_Coordinate_Symbol.dwg is copied under that name.
                Dim fName As String = IO.Path.Combine(folderName, symbolNa) & ".dwg"
                If Not File.Exists(fName) Then
                    'the file is not available
                    Directory.CreateDirectory(folderName)
                    FileCopy(IO.Path.Combine(IO.Path.Combine(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(CDrawing).Assembly.Location), "Support"), "Templates"), _
                                             "PM_Coordinate_Symbol.dwg"), _
                             fName)
                End If

                symbolName = symbolNa
            End If

            If symbolName = String.Empty Then
                symbolName = "PM_Koordinatensymbol"
            End If

        Catch ex As Exception
            symbolName = String.Empty
        End Try

        Return symbolName
    End Function


    ''' <summary>
    ''' Converts an AutoCAD colour index to red, green and blue through an AcCmColor; on error the
    ''' array stays 0, 0, 0.
    ''' </summary>
    Public Function VbGetRgbColorByIndex(ByVal colorIndex As Integer) As Integer()
        Dim rgbColor(2) As Integer

        Try
            Dim acColor As AcadAcCmColor = New AcadAcCmColor With {
                .ColorIndex = colorIndex
            }
            rgbColor(0) = acColor.Red
            rgbColor(1) = acColor.Green
            rgbColor(2) = acColor.Blue

        Catch ex As Exception
        End Try


        Return rgbColor
    End Function

    ''' <summary>
    ''' Converts RGB values to a colour index through an AcCmColor; returns -1 on error.
    ''' </summary>
    Public Function VbGetRgbColorByIndex(ByVal valueR As Integer, _
                                         ByVal valueG As Integer, _
                                         ByVal valueB As Integer) As Integer
        Dim colorIndex As Integer
        Try
            Dim acColor As AcadAcCmColor = New AcadAcCmColor
            acColor.SetRGB(valueR, _
                           valueG, _
                           valueB)
            colorIndex = CInt(acColor.ColorIndex)

        Catch ex As Exception
            colorIndex = -1
        End Try

        Return colorIndex
    End Function

    ''' <summary>
    ''' Accepts 'BYLAYER' (index 256), 'BYBLOCK' (index 0) or 'r;g;b' such as '255;0;0'. Any other
    ''' text, or fewer than three parts, ends in -1.
    ''' </summary>
    Public Function VbGetRgbColorByIndex(ByVal sColor As String) As Integer
        Dim colorIndex As Integer

        Try
            If sColor.ToUpper = "BYLAYER" Then
                colorIndex = 256

            ElseIf sColor.ToUpper = "BYBLOCK" Then
                colorIndex = 0

            Else
                Dim values() As String
                ' The parts are passed as strings and converted implicitly to the numbers SetRGB
                ' takes, so a non-numeric part throws and yields -1.
                values = Split(sColor, ";")

                Dim acColor As AcadAcCmColor = New AcadAcCmColor
                acColor.SetRGB(values(0).ToString,
                               values(1).ToString,
                               values(2).ToString)
                colorIndex = CInt(acColor.ColorIndex)
            End If

        Catch ex As Exception
            colorIndex = -1
        End Try

        Return colorIndex
    End Function

    ''' <summary>
    ''' Builds an AcCmColor from the same string forms as VbGetRgbColorByIndex(String); text that
    ''' can't be read gives a ByLayer colour.
    ''' </summary>
    Public Function VbGetAcadAcCmColorByString(ByVal sColor As String) As AcadAcCmColor
        Dim acColor As AcadAcCmColor = New AcadAcCmColor

        Try
            If sColor.ToUpper = "BYLAYER" Then
                acColor.ColorMethod = AcColorMethod.acColorMethodByLayer

            ElseIf sColor.ToUpper = "BYBLOCK" Then
                acColor.ColorMethod = AcColorMethod.acColorMethodByBlock

            Else
                Dim values() As String
                values = Split(sColor, ";")

                acColor.SetRGB(values(0).ToString,
                               values(1).ToString,
                               values(2).ToString)
            End If

        Catch ex As Exception
            acColor.ColorMethod = AcColorMethod.acColorMethodByLayer
        End Try

        Return acColor
    End Function

#End Region

#Region "system objects handling"
    ''' <summary>
    ''' Reads MEASUREMENT, which VbValidateMeasurement compares with the configured paper units;
    ''' returns -1 when it can't be read.
    ''' </summary>
    Public Function VbGetMeasurement() As Integer
        Dim value As Integer = -1

        Try
            value = AcadDoc.GetVariable("MEASUREMENT")
        Catch
            value = -1
        End Try

        Return value
    End Function

    Public Function VbSetMeasurement(ByVal measurement As Integer) As Boolean
        Dim errorcode As Boolean = False

        Try
            AcadDoc.SetVariable("MEASUREMENT", measurement)

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Sets the current multiline style; returns True if it fails.
    ''' </summary>
    Public Function VbSetMLinetype(ByVal mltypeName As String) As Boolean
        Dim assignmentErr As Boolean = False

        Try
            AcadDoc.SetVariable("CMLSTYLE", mltypeName)

        Catch ex As Exception
            assignmentErr = True
            ' A rejected style name makes STANDARD current, so CMLSTYLE never keeps a failed
            ' value.
            AcadDoc.SetVariable("CMLSTYLE", "STANDARD")
        End Try

        Return assignmentErr
    End Function

    ''' <summary>
    ''' Sets the snap spacing and the snap mode; returns True on error.
    ''' </summary>
    Public Function VbSetSnap(ByVal snapValue As Double, _
                              ByVal snapMode As Boolean) As Boolean
        Dim errorcode As Boolean = False
        Try
            Dim point(1) As Double
            point(0) = snapValue
            point(1) = snapValue

            ' SNAPUNIT takes an X and a Y spacing; both get the same value.
            AcadDoc.SetVariable("SNAPUNIT", point)
            If snapMode Then
                AcadDoc.SetVariable("SNAPMODE", 1)
            Else
                AcadDoc.SetVariable("SNAPMODE", 0)
            End If

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Reads SNAPMODE and SNAPUNIT back; returns True on error.
    ''' </summary>
    Public Function VbGetSnap(ByRef snapValue As Double, _
                              ByRef snapMode As Boolean) As Boolean
        Dim errorcode As Boolean = False
        Try
            Dim value As Integer = AcadDoc.GetVariable("SNAPMODE")
            If value = 1 Then
                snapMode = True
            Else
                snapMode = False
            End If

            Dim point As Object = AcadDoc.GetVariable("SNAPUNIT")
            ' Only the X spacing is returned.
            snapValue = point(0)

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Returns True when REGENMODE is 1, which means automatic regeneration.
    ''' </summary>
    Public Function VbGetRegenmode() As Boolean
        Dim automatic As Boolean = False
        Try
            Dim value As Integer = AcadDoc.GetVariable("REGENMODE")
            If value = 1 Then
                automatic = True
            Else
                automatic = False
            End If

        Catch ex As Exception
            ' When the variable can't be read, automatic regeneration is assumed.
            automatic = True
        End Try

        Return automatic
    End Function

    Public Function VbSetRegenmode(ByVal autoRegenMode As Boolean) As Boolean
        Dim errorcode As Boolean = False
        Try
            If autoRegenMode Then
                AcadDoc.SetVariable("REGENMODE", 1)
            Else
                AcadDoc.SetVariable("REGENMODE", 0)
            End If

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Returns TEXTSIZE, or 2.5 when it can't be read.
    ''' </summary>
    Public Function VbGetTextSize() As Double
        Dim textSize As Double = 2.5
        Try
            textSize = AcadDoc.GetVariable("TEXTSIZE")
        Catch ex As Exception
            textSize = 2.5
        End Try

        Return textSize
    End Function

    ''' <summary>
    ''' An ANGDIR of 1 means angles are measured clockwise; any other value or an error gives False.
    ''' </summary>
    Public Function VbGetClockwise() As Boolean
        Dim cwValue As Boolean = False
        Try
            Dim value As Object = AcadDoc.GetVariable("ANGDIR")
            If value = 1 Then cwValue = True
        Catch ex As Exception
            cwValue = False
        End Try

        Return cwValue
    End Function

    ''' <summary>
    ''' Copies the plot style name from one entity to another; returns True when the assignment is
    ''' rejected.
    ''' </summary>
    Public Function VbSetPlotStyle(ByVal sourceEnt As AcadEntity, ByVal targetEnt As AcadEntity) As Boolean
        Dim errorCode As Boolean = False

        Try
            targetEnt.PlotStyleName = sourceEnt.PlotStyleName
        Catch
            errorCode = True
        End Try

        Return errorCode
    End Function
#End Region

#Region "conversion of datatypes"
    ''' <summary>
    ''' Resolves a 32-bit object ID late-bound through CObj; returns Nothing on error.
    ''' </summary>
    Public Function VbObjectIdToObject32(ByVal idValue As Integer) As AcadObject
        Dim accadObj As AcadObject

        Try
            accadObj = CObj(AcadDoc).ObjectIdToObject32(idValue)

        Catch ex As Exception
            accadObj = Nothing
        End Try

        Return accadObj
    End Function

    ''' <summary>
    ''' HandleToObject throws for an unknown handle. Turning that into Nothing lets the many callers
    ''' here test for Nothing instead of catching.
    ''' </summary>
    Public Function VbHandleToObject(ByVal refValue As String) As AcadObject
        Dim accadObj As AcadObject

        Try
            accadObj = AcadDoc.HandleToObject(refValue)

        Catch ex As Exception
            accadObj = Nothing
        End Try

        Return accadObj
    End Function
#End Region

#Region "explode objects"
    ''' <summary>
    ''' Returns the handles and object names of the entities that Explode creates, with handles
    ''' compared case-insensitively; returns Nothing on error.
    ''' </summary>
    Public Function VbExplodeBlockReference(ByVal blkRef As AcadBlockReference) As Dictionary(Of String, String)
        Dim explodedList As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Try
            ' COM Explode returns new entities and leaves the block reference in place.
            Dim blckEnts As Object = blkRef.Explode()

            For Each ent As AcadEntity In blckEnts
                explodedList.Add(ent.Handle, ent.ObjectName)
            Next
        Catch ex As Exception
            explodedList = Nothing
        End Try

        Return explodedList
    End Function

#End Region

#Region "order of objects"
    Public Function VbDrawOrder(ByVal entObjRf As String, ByVal moveToBottom As Boolean) As Boolean
        Return VbDrawOrder(New List(Of AcadEntity) From {VbHandleToObject(entObjRf)}, moveToBottom)
    End Function

    ''' <summary>
    ''' Moves entities to the top or bottom of the draw order of the current space. It uses the
    ''' ACAD_SORTENTS table in that space's extension dictionary and creates the table when it is
    ''' missing. Returns True on error.
    ''' </summary>
    Public Function VbDrawOrder(ByVal entObjs As List(Of AcadEntity), ByVal moveToBottom As Boolean) As Boolean
        Dim errorcode As Boolean = False

        Dim dictId As AcadObject

        If AcadDoc.ActiveSpace = AcActiveSpace.acPaperSpace Then
            dictId = AcadDoc.PaperSpace.GetExtensionDictionary
        Else
            dictId = AcadDoc.ModelSpace.GetExtensionDictionary
        End If

        Dim acSortEnts As AcadSortentsTable = Nothing
        ' GetObject throws when the dictionary has no ACAD_SORTENTS entry yet; the empty catch
        ' leaves acSortEnts Nothing so the table is created below.
        Try
            acSortEnts = CObj(dictId).GetObject("ACAD_SORTENTS")
        Catch

        End Try

        Try
            If IsNothing(acSortEnts) Then
                'create a AcDbSortentsTable, and get the result
                acSortEnts = CObj(dictId).AddObject("ACAD_SORTENTS", "AcDbSortentsTable")
            End If

            ' MoveToTop and MoveToBottom expect an array of objects, so the list is copied into
            ' one.
            Dim entities(entObjs.Count - 1) As AcadObject
            For pos As Integer = 0 To entObjs.Count - 1
                entities(pos) = entObjs(pos)
            Next

            If moveToBottom Then
                acSortEnts.MoveToBottom(entities)
            Else
                acSortEnts.MoveToTop(entities)
            End If

            ' Updates the application so the new order is drawn at once.
            AcadDoc.Application.Update()

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

#End Region

#Region "visibility of objects"
    ''' <summary>
    ''' True when the handle resolves to an object; an unknown handle throws and gives False.
    ''' </summary>
    Public Function VbExistsHandleObject(ByVal refValue As String) As Boolean
        Dim acObj As Boolean = True

        Try
            If AcadDoc.HandleToObject(refValue) Is Nothing Then
                acObj = False
            Else
                acObj = True
            End If
        Catch ex As Exception
            acObj = False
        End Try

        Return acObj
    End Function

    ''' <summary>
    ''' Applies the visibility to each handle and returns True if any single handle reported an
    ''' error.
    ''' </summary>
    Public Function VbVisibleObjectByHandles(ByVal refValues As List(Of String), ByVal visible As Boolean) As Boolean
        Dim errorcode As Boolean = False

        Try
            For Each refValue As String In refValues
                If VbVisibleObjectByHandle(refValue, visible) Then
                    errorcode = True
                End If
            Next
        Catch ex As Exception
            errorcode = False
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Returns True when the handle does not resolve to an object; a visible object is updated so
    ''' the change is drawn at once.
    ''' </summary>
    Public Function VbVisibleObjectByHandle(ByVal refValue As String, ByVal visible As Boolean) As Boolean
        Dim errorcode As Boolean = False

        Try
            Dim acObj As AcadEntity
            acObj = AcadDoc.HandleToObject(refValue)

            If acObj Is Nothing Then
                errorcode = True
            Else
                acObj.Visible = visible
                acObj.Update()
            End If

        Catch ex As Exception
            errorcode = False
        End Try

        Return errorcode
    End Function

#End Region

#Region "copy - delete - zoom - highlight objects"
    ''' <summary>
    ''' newLayout reports whether a layout was actually created, by comparing the layout count
    ''' before and after. Layouts.Add returns an existing layout of the same name without adding
    ''' one.
    ''' </summary>
    Public Function VbCopyLayout(ByVal sourceLayout As String, _
                                 ByVal targetLayout As String, _
                                 ByRef newLayout As Boolean) As Boolean
        Dim LayoutCount As Integer = AcadDoc.Layouts.Count

        newLayout = False
        Dim copyErr As Boolean = VbCopyLayout(sourceLayout, targetLayout)

        If AcadDoc.Layouts.Count > LayoutCount Then
            newLayout = True
        End If

        Return copyErr
    End Function

    ''' <summary>
    ''' Copies the layout named sourceLayout; returns True when the copy returned Nothing or the
    ''' name is unknown.
    ''' </summary>
    Public Function VbCopyLayout(ByVal sourceLayout As String, ByVal targetLayout As String) As Boolean
        Dim errorcode As Boolean = False

        Try
            If VbCopyLayout(AcadDoc.Layouts.Item(sourceLayout),
                            targetLayout) Is Nothing Then
                errorcode = True
            End If

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Copies the shared LayoutObj layout under a new name; returns True when the copy failed.
    ''' </summary>
    Public Function VbCopyLayout(ByVal layoutName As String) As Boolean
        Dim errorcode As Boolean

        If VbCopyLayout(LayoutObj.Layout, layoutName) Is Nothing Then
            errorcode = True
        Else
            errorcode = False
        End If

        Return errorcode
    End Function

    ''' <summary>
    ''' Creates or fetches layoutName and copies all entities of the source layout's block into it,
    ''' followed by the plot settings. It then rewrites the handle references stored in PM+ XData of
    ''' the copies so they point to the new handles. Returns the target layout, or Nothing on error.
    ''' </summary>
    Public Function VbCopyLayout(ByVal sourceLayout As AcadLayout, ByVal layoutName As String) As AcadLayout
        Dim targetLayoutObj As AcadLayout

        Try
            Dim currentDoc As AcadDocument = AcadDoc
            Dim handleList As New Dictionary(Of String, String)
            ' Layouts.Add returns the existing layout when the name is already taken, so the
            ' copies are added next to whatever that layout already holds.
            targetLayoutObj = currentDoc.Layouts.Add(layoutName)

            If sourceLayout.Block.Count > 0 Then
                Dim entities(sourceLayout.Block.Count - 1) As AcadObject
                Dim count As Integer = 0

                For Each layBlock As AcadObject In sourceLayout.Block
                    entities(count) = layBlock
                    count += 1
                Next

                ' CopyObjects takes the entity array and the owner as Variants, which is why both
                ' are handed over as Object.
                Dim lhs As Object = entities
                Dim ownerKeySwapArray As New Object
                Dim rhs As Object = targetLayoutObj.Block

                'copy all objects from source layout to target layout
                currentDoc.CopyObjects(lhs, rhs, ownerKeySwapArray)
                ' The map pairs old handles with new ones, starting with the layouts themselves.
                ' For example, source entities [A, B] copied to [A', B'] give {layout: layout', A:
                ' A', B: B'}.
                handleList.Add(sourceLayout.Handle, targetLayoutObj.Handle)

                'fill the handle list
                count = 0
                ' Copies are paired with sources by position, which assumes the target block was
                ' empty and lists the copies in source order.
                For Each toBlock As AcadObject In targetLayoutObj.Block
                    handleList.Add(entities(count).Handle, toBlock.Handle)
                    count += 1
                Next
            End If

            'copy the plot configuration
            targetLayoutObj.CopyFrom(sourceLayout)

            'search for pmplus-data of copied entities
            For Each hValue As String In handleList.Values
                ' Each copy's XData is searched for old handles, which are replaced by their new
                ' counterparts from the map.
                Dim cData As New CXData(hValue)
                cData.ReplaceXDataRefValues(handleList)
            Next

        Catch ex As Exception
            targetLayoutObj = Nothing
        End Try

        Return targetLayoutObj
    End Function

    ''' <summary>
    ''' Returns the name of the layout whose block directly owns the object, or an empty string.
    ''' </summary>
    Public Function GetLayoutNameByObject(ByVal refValue As String) As String
        Dim laytName As String = String.Empty

        Try
            Dim handleRef As String = GetLayoutRefByObject(refValue)
            If handleRef <> String.Empty Then
                laytName = CType(VbHandleToObject(handleRef), AcadLayout).Name
            End If

        Catch ex As Exception
            laytName = String.Empty
        End Try

        Return laytName
    End Function

    ''' <summary>
    ''' Returns the layout handle for the object's owner block, or an empty string when the owner is
    ''' no layout block, such as for an entity inside a block definition.
    ''' </summary>
    Public Function GetLayoutRefByObject(ByVal refValue As String) As String
        Dim laytRef As String = String.Empty

        Try
            Dim accadObj As AcadObject = VbHandleToObject(refValue)
            If Not accadObj Is Nothing Then
                Dim layList As Dictionary(Of Integer, String) = VbLayoutIdListe()

                ' OwnerID32 is read late-bound and looked up in the block-ID map built by
                ' VbLayoutIdListe.
                If layList.ContainsKey(CObj(accadObj).OwnerID32) Then
                    laytRef = layList(CObj(accadObj).OwnerID32)
                End If
            End If

        Catch ex As Exception
            laytRef = String.Empty
        End Try

        Return laytRef
    End Function

    ''' <summary>
    ''' Deletes each handle and returns how many deletions failed; with no document it returns 0
    ''' without trying.
    ''' </summary>
    Public Function VbDeleteObjectsByRefs(ByVal objRefs As List(Of String)) As Integer
        Dim errorCount As Integer = 0

        Try
            If Not AcadDoc Is Nothing Then
                For Each refValue As String In objRefs
                    If VbDeleteObjectByRef(refValue) Then
                        errorCount = errorCount + 1
                    End If
                Next
            End If

        Catch ex As Exception

        End Try

        Return errorCount
    End Function

    ''' <summary>
    ''' Returns True only when Delete throws; an unknown handle resolves to Nothing, deletes nothing
    ''' and gives False.
    ''' </summary>
    Public Function VbDeleteObjectByRef(ByVal objRef As String) As Boolean
        Try
            Dim obj As AcadObject = VbHandleToObject(objRef)
            If Not obj Is Nothing Then
                obj.Delete()
            End If

        Catch ex As Exception
            Return True

        End Try
    End Function

    ''' <summary>
    ''' Deletes a layout by name; returns True when there is no document or the deletion fails.
    ''' </summary>
    Public Function VbDeleteLayoutByName(ByVal bezeichnung As String) As Boolean
        Try
            If Not AcadDoc Is Nothing Then
                AcadDoc.Layouts.Item(bezeichnung).Delete()
            Else
                Return True
            End If

        Catch ex As Exception
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Zooms to the drawing extents; returns True on error.
    ''' </summary>
    Public Function VbZoomExtents() As Boolean
        Dim errorcode As Boolean = False

        Try
            AcadApp.ZoomExtents()

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Makes the requested space active, zooms to the object's bounding box enlarged on every side,
    ''' and returns True on error or when the handle has no box.
    ''' </summary>
    Public Function VbZoomObjectExtents(ByVal handle As String, _
                                        ByVal modelSpace As Boolean) As Boolean
        Dim errorcode As Boolean = False
        Try
            VbSetActiveSpace(modelSpace)
            Dim bData As CKoordinaten = VbGetBoundingData(handle)

            If Not bData Is Nothing Then
                ' The box grows by a quarter of its size on each side. With Width 100 and Height
                ' 40, corner A moves by (-25, -10) and corner B by (+25, +10).
                Dim height As Double = bData.Height * 0.25
                Dim width As Double = bData.Width * 0.25
                bData.KoordinateA.X -= width
                bData.KoordinateA.Y -= height
                bData.KoordinateB.X += width
                bData.KoordinateB.Y += height
                errorcode = VbZoomWindow(bData)
            Else
                errorcode = True
            End If

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Turns highlighting on or off for every handle that resolves; returns True on error.
    ''' </summary>
    Public Function VbHighlightObjects(ByVal handleVals As List(Of String), ByVal highlight As Boolean) As Boolean
        Dim errorcode As Boolean = False
        Try
            For Each hValue As String In handleVals
                Dim accadObj As AcadEntity = VbHandleToObject(hValue)
                If Not IsNothing(accadObj) Then
                    accadObj.Highlight(highlight)
                End If
            Next
        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Zooms the application to the window between the two corners; returns True on error.
    ''' </summary>
    Public Function VbZoomWindow(ByVal rectangle As CKoordinaten) As Boolean
        Dim errorcode As Boolean = False

        Try
            AcadApp.ZoomWindow(rectangle.KoordinateA.Point, rectangle.KoordinateB.Point)

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Zooms to the combined box of the handles after CKoordinaten.ChangeSize applies factor. When
    ''' no handle resolves nothing happens and the result is False.
    ''' </summary>
    Public Function VbZoomObjectsExtents(ByVal handleVals As List(Of String), ByVal factor As Double) As Boolean
        Dim errorcode As Boolean = False
        Try
            Dim cPoints As CKoordinaten = VbGetBoundingDataHandles(handleVals)
            If Not IsNothing(cPoints) Then
                cPoints.ChangeSize(factor)
                AcadApp.ZoomWindow(cPoints.KoordinateA.Point, cPoints.KoordinateB.Point)
            End If
        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    Public Function VbGetCorner(ByVal promptFirst As String, ByVal promptSecond As String) As CKoordinaten
        Return VbGetCorner(promptFirst, promptSecond, False)
    End Function

    ''' <summary>
    ''' Asks for a point and then an opposite corner shown as a rubber rectangle; returns Nothing
    ''' when the user cancels. With pointOrder the corners are passed through SetPointOrder.
    ''' </summary>
    Public Function VbGetCorner(ByVal promptFirst As String, ByVal promptSecond As String, ByVal pointOrder As Boolean) As CKoordinaten
        Dim cPoints As New CKoordinaten
        Try

            ' The base point argument is left out, so GetPoint prompts without a rubber band.
            Dim firstPoint As Object = AcadDoc.Utility.GetPoint(, promptFirst)
            Dim secondPoint As Object = AcadDoc.Utility.GetCorner(firstPoint, promptSecond)

            cPoints.AddNewKoordinate(firstPoint(0), firstPoint(1), firstPoint(2), True)
            cPoints.AddNewKoordinate(secondPoint(0), secondPoint(1), secondPoint(2), False)

            If pointOrder Then
                cPoints.SetPointOrder()
            End If

        Catch ex As Exception
            cPoints = Nothing
        End Try
        Return cPoints
    End Function

    ''' <summary>
    ''' Asks for the corner opposite firstPoint; returns Nothing on cancel.
    ''' </summary>
    Public Function VbGetSecondCornerPoint(ByVal firstPoint As CKoordinate, ByVal promptSecond As String) As CKoordinate
        Dim secondKoordinate As CKoordinate = Nothing

        Try
            Dim secondPoint As Object = AcadDoc.Utility.GetCorner(firstPoint.Point, promptSecond)
            secondKoordinate = New CKoordinate(secondPoint(0), secondPoint(1), secondPoint(2))

        Catch ex As Exception
            secondKoordinate = Nothing
        End Try

        Return secondKoordinate
    End Function

    ''' <summary>
    ''' Asks for a point; returns Nothing on cancel.
    ''' </summary>
    Public Function VbGetPoint(ByVal promptInput As String) As CKoordinate
        Dim cKoordinate As New CKoordinate

        Try
            Dim refpoint As Object = AcadDoc.Utility.GetPoint(, promptInput)
            cKoordinate = New CKoordinate(refpoint(0), refpoint(1), refpoint(2))

        Catch ex As Exception
            cKoordinate = Nothing
        End Try

        Return cKoordinate
    End Function

    ''' <summary>
    ''' Returns True when X, Y or Z differ by more than tolerance, or when either value isn't a
    ''' Double array of at least three elements. With tolerance 0.001, (0, 0, 0) and (0, 0.0005, 0)
    ''' count as unchanged.
    ''' </summary>
    Public Function CompareKoordinatenObjects(ByVal coordA As Object, _
                                              ByVal coordB As Object, _
                                              ByVal tolerance As Double) As Boolean
        Dim contentChanged As Boolean = False

        Try
            Dim kA As Double() = CType(coordA, Double())
            Dim kB As Double() = CType(coordB, Double())

            If Math.Abs(kA(0) - kB(0)) > tolerance Then contentChanged = True
            If Math.Abs(kA(1) - kB(1)) > tolerance Then contentChanged = True
            If Math.Abs(kA(2) - kB(2)) > tolerance Then contentChanged = True

        Catch ex As Exception
            contentChanged = True
        End Try

        Return contentChanged
    End Function

    Public Function VbAddBlockattribute(ByVal textValue As String, _
                                        ByVal textPrompt As String, _
                                        ByVal defaultText As String, _
                                        ByVal textHeight As Double, _
                                        ByVal textAngle As Double, _
                                        ByVal promptInput As String) As Boolean
        Return VbAddBlockattribute(textValue, textPrompt, defaultText, textHeight, textAngle, promptInput, String.Empty)
    End Function

    ''' <summary>
    ''' Asks for a point and adds an attribute definition in model space in verify mode. A
    ''' textPosition other than '0' is read as an alignment number and applied. The attribute is
    ''' then turned by textAngle degrees about the picked point. Errors are only shown, so the
    ''' function returns False whether or not the attribute was added.
    ''' </summary>
    Public Function VbAddBlockattribute(ByVal textValue As String, _
                                        ByVal textPrompt As String, _
                                        ByVal defaultText As String, _
                                        ByVal textHeight As Double, _
                                        ByVal textAngle As Double, _
                                        ByVal promptInput As String, _
                                        ByVal textPosition As String) As Boolean
        Try
            VbSetActiveSpace(True)

            Dim cKoordinate As CKoordinate = VbGetPoint(promptInput)
            If Not cKoordinate Is Nothing Then
                Dim refpoint As Object = cKoordinate.Point

                Dim textObj As AcadAttribute
                textObj = AcadDoc.ModelSpace.AddAttribute(textHeight, _
                                                          AcAttributeMode.acAttributeModeVerify, _
                                                          textPrompt, _
                                                          refpoint, _
                                                          textValue, _
                                                          defaultText)

                ' Non-default alignments place text by TextAlignmentPoint, so it is set to the
                ' picked point so the text stays there.
                If textPosition <> "0" Then
                    textObj.Alignment = Convert.ToInt32(textPosition)
                    textObj.TextAlignmentPoint = refpoint
                End If

                ' textAngle is always read as degrees, whatever the drawing's AUNITS is.
                textObj.Rotate(refpoint, VbConvertDegreeToRadiansAngle(textAngle))
                textObj.Update()
            End If

        Catch e As Exception
            MsgBox(e.Message, MsgBoxStyle.OkOnly, "PM+")
        End Try
    End Function

#End Region

#Region "values datatyps"
    ''' <summary>
    ''' Maps the numbers 0 to 8 to a value data type and unit type pair, as listed in the case
    ''' comments; any other number returns True and leaves both outputs unchanged.
    ''' VbGetValueDataTypeNo is the reverse mapping.
    ''' </summary>
    Public Function VbGetValueDataType(ByVal nDatatype As Integer, ByRef pDatType As AcValueDataType, ByRef pUnType As AcValueUnitType) As Boolean
        Dim errorcode As Boolean = False
        Select Case nDatatype
            Case 0      '{ general }
                pDatType = AcValueDataType.acGeneral
                pUnType = AcValueUnitType.acUnitless
                Exit Select
            Case 1      '{ double }
                pDatType = AcValueDataType.acDouble
                pUnType = AcValueUnitType.acUnitless
                Exit Select
            Case 2      '{ angle    }
                pDatType = AcValueDataType.acDouble
                pUnType = AcValueUnitType.acUnitAngle
                Exit Select
            Case 3      '{ string }
                pDatType = AcValueDataType.acString
                pUnType = AcValueUnitType.acUnitless
                Exit Select
            Case 4      '{ date }
                pDatType = AcValueDataType.acDate
                pUnType = AcValueUnitType.acUnitless
                Exit Select
            Case 5      '{ integer  }
                pDatType = AcValueDataType.acLong
                pUnType = AcValueUnitType.acUnitless
                Exit Select
            Case 6      '{ point }
                pDatType = AcValueDataType.acPoint3d
                pUnType = AcValueUnitType.acUnitless
                Exit Select
            Case 7      '{ distance   }
                pDatType = AcValueDataType.acDouble
                pUnType = 32
                Exit Select
            Case 8      '{ scale  }
                pDatType = AcValueDataType.acDouble
                pUnType = 16
                Exit Select
            Case Else
                errorcode = True
                Exit Select
        End Select

        Return errorcode
    End Function

    ''' <summary>
    ''' Builds the key '&lt;data type&gt;;&lt;unit type&gt;' from the enum values, so acDouble with
    ''' acUnitAngle gives '2;2'.
    ''' </summary>
    Public Function VbGetValueDataTypeNo(ByVal pDatType As AcValueDataType, ByVal pUnType As AcValueUnitType) As Integer
        Dim sTyp1 As Integer = CInt(pDatType)
        Dim sTyp2 As Integer = CInt(pUnType)
        Return VbGetValueDataTypeNo(sTyp1.ToString & ";" & sTyp2.ToString)
    End Function

    ''' <summary>
    ''' Reverse of VbGetValueDataType: '2;2' gives 2, and an unknown pair gives -1.
    ''' </summary>
    Public Function VbGetValueDataTypeNo(ByVal sValuesDataType As String) As Integer
        Dim value As Integer = -1
        Select Case sValuesDataType
            Case "512;0"
                'acGeneral / acUnitless
                value = 0
                Exit Select
            Case "2;0"
                'acDouble / acUnitless
                value = 1
                Exit Select
            Case "2;2"
                'acDouble / acUnitAngle
                value = 2
                Exit Select
            Case "4;0"
                'acString / acUnitless
                value = 3
                Exit Select
            Case "8;0"
                'acDate / acUnitless
                value = 4
                Exit Select
            Case "1;0"
                'acLong / acUnitless
                value = 5
                Exit Select
            Case "32;0"
                'acPoint3d / acUnitless
                value = 6
                Exit Select
            Case "2;32"
                'acDouble / distance 
                value = 7
                Exit Select
            Case "2;16"
                'acDouble / scale 
                value = 8
                Exit Select
        End Select

        Return value
    End Function
#End Region

#Region "convert number in string"
    ''' <summary>
    ''' Formats the number with as many decimals as LUPREC says. With LUPREC 3 the format is
    ''' '##0.000', so 12.5 becomes '12.500'; with 0 it is rounded to a whole number. The decimal
    ''' sign follows the current culture, and an error gives an empty string.
    ''' </summary>
    Public Function VbConvertDoubleToString(ByVal dblValue As Double) As String
        Dim sValue As String = String.Empty

        Try
            Dim prec As String = "##0"
            Dim dPrec As Integer = AcadDoc.GetVariable("LUPREC")
            ' One '0' is appended per decimal place, which forces that many digits even when they
            ' are zeros.
            If dPrec > 0 Then
                prec = "##0."
                For idx As Integer = 1 To dPrec
                    prec = prec & "0"
                Next
            End If

            sValue = dblValue.ToString(prec)

        Catch ex As Exception
            sValue = String.Empty
        End Try

        Return sValue
    End Function

    ''' <summary>
    ''' Same as VbConvertDoubleToString but with digit grouping. With LUPREC 2, 12345.678 becomes
    ''' '12,345.68' in a culture that groups with commas.
    ''' </summary>
    Public Function VbConvertLengthToString(ByVal lengthValue As Double) As String
        Dim sValue As String = String.Empty

        Try
            Dim prec As String = "##,##0"
            Dim dPrec As Integer = AcadDoc.GetVariable("LUPREC")
            If dPrec > 0 Then
                prec = "##,##0."
                For idx As Integer = 1 To dPrec
                    prec = prec & "0"
                Next
            End If

            sValue = lengthValue.ToString(prec)

        Catch ex As Exception
            sValue = String.Empty
        End Try

        Return sValue
    End Function

    ''' <summary>
    ''' Converts radians to grads when AUNITS is 2 and to degrees for every other setting, with
    ''' AUPREC decimals. For π/2 that gives '100' or '90'.
    ''' </summary>
    Public Function VbConvertToAngle(ByVal angleValue As Double) As String
        Dim sValue As String = String.Empty

        Try
            Dim aUnit As Integer = CInt(AcadDoc.GetVariable("AUNITS"))
            Dim lPrec As Integer = CInt(AcadDoc.GetVariable("AUPREC"))

            Dim dblAngl As Double = angleValue
            Dim prec As String = "##,##0"

            ' 200 grads and 180 degrees both equal π, which gives the two conversion factors.
            If aUnit = 2 Then
                dblAngl = (angleValue / Math.PI) * 200
            Else
                dblAngl = (angleValue / Math.PI) * 180
            End If

            If lPrec > 0 Then
                prec = "##,##0."
                For idx As Integer = 1 To lPrec
                    prec = prec & "0"
                Next
            End If

            sValue = dblAngl.ToString(prec)

        Catch ex As Exception
            sValue = String.Empty
        End Try

        Return sValue

    End Function

    ''' <summary>
    ''' Reverse of VbConvertToAngle: reads the value in grads when AUNITS is 2 and in degrees
    ''' otherwise, so 100 grads gives π/2. An error gives 0.
    ''' </summary>
    Public Function VbConvertToRadiansAngle(ByVal angleValue As Double) As Double
        Dim dblValue As Double = 0.0

        Try
            Dim aUnit As Integer = CInt(AcadDoc.GetVariable("AUNITS"))

            If aUnit = 2 Then
                dblValue = (angleValue * Math.PI) / 200
            Else
                dblValue = (angleValue * Math.PI) / 180
            End If

        Catch ex As Exception
            dblValue = 0.0
        End Try

        Return dblValue
    End Function

    ''' <summary>
    ''' Always treats the value as degrees, so 180 gives π.
    ''' </summary>
    Public Function VbConvertDegreeToRadiansAngle(ByVal angleValue As Double) As Double
        Dim dblValue As Double = 0.0

        Try
            dblValue = (angleValue * Math.PI) / 180

        Catch ex As Exception
            dblValue = 0.0
        End Try

        Return dblValue
    End Function

    ''' <summary>
    ''' Returns 1.0 for any INSUNITS value that can be read and 0.0 when reading fails.
    ''' </summary>
    Public Function VbGetInsFactorByInsUnit() As Double
        Dim dblValue As Double = 0.0

        Try
            Dim accadObj As Integer = AcadDoc.GetVariable("INSUNITS")
            If accadObj = 6 Then
                dblValue = 1.0
            Else
                dblValue = 1.0
            End If

        Catch ex As Exception
            dblValue = 0.0
        End Try

        Return dblValue
    End Function

#End Region

#Region "Polyline handling"
    ''' <summary>
    ''' Returns two segment lengths from the polyline's flat x, y list: index 0 is the second
    ''' segment and index 1 the first; index 2 stays 0. For a rectangle (0,0), (10,0), (10,5), (0,5)
    ''' the result is 5, 10, 0.
    ''' </summary>
    Public Function VbGetPolylineLimits(ByVal plObject As AcadLWPolyline) As Double()
        Dim polyLength(2) As Double
        polyLength(0) = 0
        polyLength(1) = 0

        Try
            Dim koord As Object = plObject.Coordinates
            ' UBound 7 or more means at least eight values, that is four vertices; shorter
            ' polylines return zeros.
            If UBound(koord) >= 7 Then
                'use only polylines with two points at minimum
                polyLength(0) = Math.Sqrt(Math.Abs(koord(4) - koord(2)) * Math.Abs(koord(4) - koord(2)) + _
                                          Math.Abs(koord(5) - koord(3)) * Math.Abs(koord(5) - koord(3)))
                polyLength(1) = Math.Sqrt(Math.Abs(koord(2) - koord(0)) * Math.Abs(koord(2) - koord(0)) + _
                                          Math.Abs(koord(3) - koord(1)) * Math.Abs(koord(3) - koord(1)))
            End If

        Catch
            polyLength(0) = 0.0
            polyLength(1) = 0.0
        End Try

        Return polyLength
    End Function

    ''' <summary>
    ''' Returns the constant width of a lightweight or 2D polyline and 0 for other entity types or
    ''' on error.
    ''' </summary>
    Public Function VbGetPolylineConstantWidth(ByVal plObj As AcadEntity) As Double
        Dim plWidth As Double = 0.0

        Try
            MsgBox(plObj.EntityName)
            Select Case plObj.EntityName
                Case "AcDbPolyline"
                    plWidth = CType(plObj, AcadLWPolyline).ConstantWidth

                Case "AcDb2dPolyline"
                    plWidth = CType(plObj, AcadPolyline).ConstantWidth
            End Select

        Catch
            plWidth = 0
        End Try

        Return plWidth
    End Function

#End Region

#Region "Koordinaten anhand Objekt bestimmen"
    ''' <summary>
    ''' Returns the bounding box of the entity with this handle, or Nothing when the handle doesn't
    ''' resolve.
    ''' </summary>
    Public Function VbGetBoundingData(ByVal handle As String) As CKoordinaten
        Dim boundResults As CKoordinaten = Nothing

        Dim acObj As AcadEntity = VbHandleToObject(handle)
        If Not IsNothing(acObj) Then
            boundResults = VbGetBoundingData(acObj)
        End If

        Return boundResults
    End Function

    ''' <summary>
    ''' Returns the entity's bounding box, or Nothing for Nothing or on error.
    ''' </summary>
    Public Function VbGetBoundingData(ByVal acEnt As AcadEntity) As CKoordinaten
        Dim boundResults As New CKoordinaten
        Try
            If Not acEnt Is Nothing Then
                Dim pMax As Object = New Object
                Dim pMin As Object = New Object
                ' GetBoundingBox fills its two arguments with the minimum and maximum corners,
                ' stored as KoordinateA and KoordinateB.
                acEnt.GetBoundingBox(pMin, pMax)
                boundResults.AddNewKoordinate(pMin(0), pMin(1), pMin(2), True)
                boundResults.AddNewKoordinate(pMax(0), pMax(1), pMax(2), False)
            Else
                boundResults = Nothing
            End If

        Catch ex As Exception
            boundResults = Nothing
        End Try

        Return boundResults
    End Function

    ''' <summary>
    ''' Builds one box around every handle that resolves and ignores the rest; returns Nothing when
    ''' none resolves.
    ''' </summary>
    Public Function VbGetBoundingDataHandles(ByVal handleVals As List(Of String)) As CKoordinaten
        Dim boundBox As CKoordinaten = Nothing

        Try
            Dim entObjs As New List(Of AcadEntity)
            For Each hValue As String In handleVals
                Dim accadObj As AcadEntity = VbHandleToObject(hValue)
                If Not IsNothing(accadObj) Then
                    entObjs.Add(accadObj)
                End If
            Next

            If entObjs.Count > 0 Then
                boundBox = VbGetBoundingDataEntities(entObjs)
            Else
                boundBox = Nothing
            End If

        Catch ex As Exception
            boundBox = Nothing
        End Try

        Return boundBox
    End Function

    ''' <summary>
    ''' The first entity sets the box and each later one widens it in X and Y; Z comes from the
    ''' first entity only. Returns Nothing on error.
    ''' </summary>
    Public Function VbGetBoundingDataEntities(ByVal entObjs As List(Of AcadEntity)) As CKoordinaten
        Dim boundBox As CKoordinaten = Nothing

        Try
            For Each accadObj As AcadEntity In entObjs
                ' A box with two origin corners is made first so GetBoundingBox has points to
                ' write into.
                If IsNothing(boundBox) Then
                    'first object -> create the boundingbox
                    boundBox = New CKoordinaten(New CKoordinate(0, 0, 0), New CKoordinate(0, 0, 0))
                    accadObj.GetBoundingBox(boundBox.KoordinateA.Point, boundBox.KoordinateB.Point)
                    boundBox.SetPointOrder()

                Else
                    Dim actBBox As New CKoordinaten(New CKoordinate(0, 0, 0), New CKoordinate(0, 0, 0))
                    accadObj.GetBoundingBox(actBBox.KoordinateA.Point, actBBox.KoordinateB.Point)
                    actBBox.SetPointOrder()

                    ' Each box is ordered first, so taking the minimum for A and the maximum for B
                    ' gives the union.
                    boundBox.KoordinateA.X = Math.Min(boundBox.KoordinateA.X, actBBox.KoordinateA.X)
                    boundBox.KoordinateA.Y = Math.Min(boundBox.KoordinateA.Y, actBBox.KoordinateA.Y)
                    boundBox.KoordinateB.X = Math.Max(boundBox.KoordinateB.X, actBBox.KoordinateB.X)
                    boundBox.KoordinateB.Y = Math.Max(boundBox.KoordinateB.Y, actBBox.KoordinateB.Y)
                End If
            Next

        Catch ex As Exception
            boundBox = Nothing
        End Try

        Return boundBox
    End Function

    ''' <summary>
    ''' Returns the smallest box that holds all the coordinates in X, Y and Z. For (1,5,0) and
    ''' (4,2,0) the corners are (1,2,0) and (4,5,0). An empty list fails on the first index and
    ''' gives Nothing.
    ''' </summary>
    Public Function VbGetBoundingDataByKoordinaten(ByVal allCoords As List(Of CKoordinate)) As CKoordinaten
        Dim boundBox As New CKoordinaten

        Try
            ' Both corners start at the first coordinate, so each axis can only grow outward from
            ' a real point.
            boundBox.AddNewKoordinate(allCoords(0).X, _
                                      allCoords(0).Y, _
                                      allCoords(0).Z, _
                                      True)
            boundBox.AddNewKoordinate(allCoords(0).X, _
                                      allCoords(0).Y, _
                                      allCoords(0).Z, _
                                      False)
            For Each ks As CKoordinate In allCoords
                If ks.X < boundBox.KoordinateA.X Then
                    boundBox.KoordinateA.X = ks.X
                End If
                If ks.X > boundBox.KoordinateB.X Then
                    boundBox.KoordinateB.X = ks.X
                End If

                If ks.Y < boundBox.KoordinateA.Y Then
                    boundBox.KoordinateA.Y = ks.Y
                End If
                If ks.Y > boundBox.KoordinateB.Y Then
                    boundBox.KoordinateB.Y = ks.Y
                End If

                If ks.Z < boundBox.KoordinateA.Z Then
                    boundBox.KoordinateA.Z = ks.Z
                End If
                If ks.Z > boundBox.KoordinateB.Z Then
                    boundBox.KoordinateB.Z = ks.Z
                End If
            Next

        Catch ex As Exception
            boundBox = Nothing
        End Try

        Return boundBox
    End Function

    ''' <summary>
    ''' Returns the four corners in order around the rectangle: A, (A.X, B.Y), B, (B.X, A.Y).
    ''' </summary>
    Public Function VbGetKoordinatenListByCornerKoordinaten(ByVal cPoints As CKoordinaten) As List(Of CKoordinate)
        Return New List(Of CKoordinate) From {cPoints.KoordinateA, _
                                              New CKoordinate(cPoints.KoordinateA.X, cPoints.KoordinateB.Y), _
                                              cPoints.KoordinateB, _
                                              New CKoordinate(cPoints.KoordinateB.X, cPoints.KoordinateA.Y)}
    End Function

    Public Function VbGetPointsByKoordinatenList(ByVal coordList As List(Of CKoordinate), ByVal yValue As Boolean) As List(Of Double)
        Dim doubleList As New List(Of Double)

        For Each coord As CKoordinate In coordList
            doubleList.Add(coord.X)
            doubleList.Add(coord.Y)
            If yValue Then
                doubleList.Add(coord.Y)
            End If
        Next

        Return doubleList
    End Function

    ''' <summary>
    ''' Flattens the two corners to six values, A's X, Y, Z then B's; VbGetKoordinatenByCornerPoints
    ''' reads that order back.
    ''' </summary>
    Public Function VbGetPointsByCornerKoordinaten(ByVal cPoints As CKoordinaten) As List(Of Double)
        Return New List(Of Double) From { _
            cPoints.KoordinateA.X, _
            cPoints.KoordinateA.Y, _
            cPoints.KoordinateA.Z, _
            cPoints.KoordinateB.X, _
            cPoints.KoordinateB.Y, _
            cPoints.KoordinateB.Z _
        }
    End Function

    ''' <summary>
    ''' Expects at least six values in the order VbGetPointsByCornerKoordinaten writes them.
    ''' </summary>
    Public Function VbGetKoordinatenByCornerPoints(ByVal doublePoints As List(Of Double)) As CKoordinaten
        Return New CKoordinaten(doublePoints(0), doublePoints(1), doublePoints(2), _
                                doublePoints(3), doublePoints(4), doublePoints(5))
    End Function

    ''' <summary>
    ''' Builds the box from a flat value list; zValue decides whether three or two values make a
    ''' point.
    ''' </summary>
    Public Function VbGetBoundingDataByPoints(ByVal allPoints As List(Of Double), _
                                              ByVal zValue As Boolean) As CKoordinaten
        Dim boundBox As CKoordinaten

        Try
            Dim cPoints As List(Of CKoordinate) = VbGetKoordinatenbyDoubleValues(allPoints, zValue)
            If cPoints Is Nothing Then
                boundBox = Nothing
            Else
                boundBox = VbGetBoundingDataByKoordinaten(cPoints)
            End If

        Catch ex As Exception
            boundBox = Nothing
        End Try

        Return boundBox
    End Function

    ''' <summary>
    ''' Groups a flat list into points of two values (Z set to 0) or three values. An incomplete
    ''' last group is dropped, so [1, 2, 3, 4, 5] with stride 2 gives (1,2) and (3,4). A list
    ''' shorter than one point returns Nothing.
    ''' </summary>
    Public Function VbGetKoordinatenbyDoubleValues(ByVal doubleValues As List(Of Double), _
                                                   ByVal zValue As Boolean) As List(Of CKoordinate)
        Dim cPoints As New List(Of CKoordinate)
        Try
            If (doubleValues.Count < 2 And Not zValue) _
                Or (doubleValues.Count < 3 And zValue) Then
                cPoints = Nothing

            Else
                Dim cValue As Double
                Dim point As Integer = 0
                Dim cKoordinate As New CKoordinate
                For Each cValue In doubleValues
                    ' point counts the position inside the current group, and a new CKoordinate
                    ' starts at each X.
                    Select Case point
                        Case 0
                            cKoordinate = New CKoordinate
                            cKoordinate.X = cValue
                            cKoordinate.Y = 0.0
                            cKoordinate.Z = 0.0
                        Case 1
                            cKoordinate.Y = cValue

                        Case 2
                            cKoordinate.Z = cValue
                    End Select

                    point += 1
                    ' The point is stored only once its group is complete, which is what drops
                    ' trailing values.
                    If (zValue And point = 3) Or (Not zValue And point = 2) Then
                        point = 0
                        cPoints.Add(cKoordinate)
                    End If
                Next
            End If

        Catch ex As Exception
            cPoints = Nothing
        End Try

        Return cPoints
    End Function

    ''' <summary>
    ''' Returns the midpoint of a six-value box list per axis, so [0, 0, 0, 10, 4, 0] gives (5, 2,
    ''' 0); a shorter list gives Nothing.
    ''' </summary>
    Public Function VbGetCenterByBounding(ByVal doubleValues As List(Of Double)) As CKoordinate
        Dim cKoordinate As New CKoordinate

        Try
            cKoordinate.X = (doubleValues(0) + doubleValues(3)) * 0.5
            cKoordinate.Y = (doubleValues(1) + doubleValues(4)) * 0.5
            cKoordinate.Z = (doubleValues(2) + doubleValues(5)) * 0.5

        Catch ex As Exception
            cKoordinate = Nothing
        End Try

        Return cKoordinate
    End Function

    ''' <summary>
    ''' Rotates every point by angle in radians around the middle of their bounding box, keeping
    ''' each point's distance in the XY plane. The result always holds three values per point, even
    ''' when the input had two.
    ''' </summary>
    Public Function VbTranformatePointsByAngle(ByVal pointList As List(Of Double), _
                                               ByVal angle As Double, _
                                               ByVal zValue As Boolean) As List(Of Double)
        Dim transPointList As New List(Of Double)
        Try
            Dim coordList As List(Of CKoordinate) = VbGetKoordinatenbyDoubleValues(pointList, zValue)
            ' The centre of the points' bounding box is the pivot, so a square turned by π/2 stays
            ' on the same centre.
            Dim midPoint As CKoordinate = VbGetBoundingDataByKoordinaten(coordList).GetMidPoint

            For Each coord As CKoordinate In coordList
                'transpose the points
                Dim distance As Double = Math.Sqrt((midPoint.X - coord.X) * (midPoint.X - coord.X) _
                                                   + (midPoint.Y - coord.Y) * (midPoint.Y - coord.Y))

                ' Each point's current angle from the pivot is found and the rotation angle added,
                ' so PolarPoint places it at the same distance along the new direction.
                Dim curAngle As Double = AcadDoc.Utility.AngleFromXAxis(midPoint.Point, coord.Point)

                curAngle += angle

                Dim tmp As Object = AcadDoc.Utility.PolarPoint(midPoint.Point, curAngle, distance)
                transPointList.Add(tmp(0))
                transPointList.Add(tmp(1))
                transPointList.Add(tmp(2))
            Next

        Catch ex As Exception
            transPointList = Nothing
        End Try

        Return transPointList
    End Function

    ''' <summary>
    ''' Returns the visible window's two corners as six strings formatted with LUPREC; returns
    ''' Nothing on error.
    ''' </summary>
    Public Function VbGetViewInformationAsStrings() As List(Of String)
        Dim strViewPort As New List(Of String)

        Try
            Dim cPoints As CKoordinaten = VbGetViewInformation()
            strViewPort.Add(VbConvertDoubleToString(cPoints.KoordinateA.X))
            strViewPort.Add(VbConvertDoubleToString(cPoints.KoordinateA.Y))
            strViewPort.Add(VbConvertDoubleToString(cPoints.KoordinateA.Z))
            strViewPort.Add(VbConvertDoubleToString(cPoints.KoordinateB.X))
            strViewPort.Add(VbConvertDoubleToString(cPoints.KoordinateB.Y))
            strViewPort.Add(VbConvertDoubleToString(cPoints.KoordinateB.Z))

        Catch ex As Exception
            strViewPort = Nothing
        End Try

        Return strViewPort
    End Function

    ''' <summary>
    ''' Computes the visible area of the current view around the viewport centre. VIEWSIZE gives the
    ''' view height in drawing units, and the width follows from the SCREENSIZE aspect ratio. With
    ''' VIEWSIZE 100 and a 1600 by 800 screen the width is 200, so the corners are the centre minus
    ''' and plus (100, 50).
    ''' </summary>
    Public Function VbGetViewInformation() As CKoordinaten
        Dim cPoints As New CKoordinaten

        Try
            Dim vSize As Object = AcadDoc.GetVariable("SCREENSIZE")
            Dim viewSize As Object = AcadDoc.GetVariable("VIEWSIZE")
            Dim centerPoint As CKoordinate = VbGetViewportCenter()

            Dim vpCenter(2) As Double
            vpCenter(0) = centerPoint.X
            vpCenter(1) = centerPoint.Y
            vpCenter(2) = centerPoint.Z

            Dim viewHeight As Double = CDbl(viewSize)
            Dim viewPort(1) As Double
            Dim viewWidth As Double

            viewPort(0) = vSize(0)
            viewPort(1) = vSize(1)
            ' Width is the height times the screen's width-to-height ratio; both are then halved
            ' to get offsets from the centre.
            viewWidth = viewHeight * (viewPort(0) / viewPort(1))

            viewWidth /= 2
            viewHeight /= 2

            cPoints.AddNewKoordinate(vpCenter(0) - viewWidth, _
                                     vpCenter(1) - viewHeight, _
                                     True)
            cPoints.AddNewKoordinate(vpCenter(0) + viewWidth, _
                                     vpCenter(1) + viewHeight, _
                                     False)
        Catch ex As Exception
            cPoints = Nothing
        End Try

        Return cPoints
    End Function

    Public Function VbGetViewportCenter() As CKoordinate
        Return VbGetViewportCenter(False)
    End Function

    ''' <summary>
    ''' Reads the centre of the document's first viewport, or VIEWCTR when viewCtr is set. If
    ''' reading the viewport fails, VIEWCTR is used.
    ''' </summary>
    Public Function VbGetViewportCenter(ByVal viewCtr As Boolean) As CKoordinate
        Dim centerPoint As New CKoordinate
        Try
            If Not viewCtr Then
                ' Viewports is enumerated only to take its first element, whose Center gives X and
                ' Y; Z is set to 0.
                Dim vpObject As Object = CType(AcadDoc.Viewports.Cast(Of Object).ElementAtOrDefault(0), AcadViewport).Center

                centerPoint.X = vpObject(0)
                centerPoint.Y = vpObject(1)
                centerPoint.Z = 0.0
            Else
                Dim varValue As Object = AcadDoc.GetVariable("VIEWCTR")
                centerPoint.X = varValue(0)
                centerPoint.Y = varValue(1)
            End If

        Catch ex As Exception
            Dim varValue As Object = AcadDoc.GetVariable("VIEWCTR")
            centerPoint.X = varValue(0)
            centerPoint.Y = varValue(1)
        End Try

        Return centerPoint
    End Function

#End Region

#Region "export drawing"
    ''' <summary>
    ''' Puts the given handles into a named selection set, zooms to the drawing extents and exports
    ''' that set; returns True on error.
    ''' </summary>
    Public Function VbExportByHandles(ByVal fileName As String, _
                                      ByVal extension As String, _
                                      ByVal selObjectHandles As List(Of String)) As Boolean
        Dim errorcode As Boolean = False
        Try
            Dim entSel As New CSelection("_tmpExportBlockRefs")
            For Each objRef As String In selObjectHandles
                entSel.AddObjectToSelectionSetByHandle(objRef)
            Next

            'zoom on all entities in the selection set
            VbZoomExtents()

            errorcode = VbExport(fileName, extension, entSel.SelectionSet)

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Exports a selection to fileName in the format given by extension; with no selection, every
    ''' object of the active layout is used. An empty file name becomes the drawing's name without
    ''' extension. Returns True when there is nothing to export or Export throws.
    ''' </summary>
    Public Function VbExport(ByVal fileName As String, _
                             ByVal extension As String, _
                             ByVal selObjects As AcadSelectionSet) As Boolean
        Dim errorcode As Boolean = False
        Try
            If selObjects Is Nothing Then
                selObjects = VbSelectAllLayoutObjects()
            End If

            If Not selObjects Is Nothing Then
                If selObjects.Count > 0 Then
                    If fileName = String.Empty Then
                        fileName = Utils.GetFileNameWithoutExtension(AcadDoc.FullName)
                    End If

                    AcadDoc.Export(fileName, extension, selObjects)
                Else
                    errorcode = True
                End If
            Else
                errorcode = True
            End If

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Selects every object on the active layout and returns the set, or Nothing when it is empty
    ''' or an error occurs.
    ''' </summary>
    Public Function VbSelectAllLayoutObjects() As AcadSelectionSet
        Dim result As AcadSelectionSet

        Try
            Dim entSel As New CSelection("_PMPLUS_ALLCURLAYOUTOBJECTS_")

            Dim filterByType(0) As Short
            Dim filterByData(0) As Object
            ' Group code 410 filters on the layout name, so model space and each paper space
            ' layout select only their own objects.
            filterByType(0) = 410
            filterByData(0) = AcadDoc.ActiveLayout.Name

            entSel.FilterTypeObject = filterByType
            entSel.FilterDataObject = filterByData
            entSel.SelectMode = CSelection.SelectionMode.None
            entSel.SelectAc = AcSelect.acSelectionSetAll

            'select object by access
            entSel.SelectObjects()
            result = entSel.SelectionSet
            If Not result Is Nothing Then
                If result.Count = 0 Then
                    result = Nothing
                End If
            Else
                result = Nothing
            End If

        Catch ex As Exception
            result = Nothing
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Plots the active layout to a PDF file, scaled to fit, with 'DWG To PDF.pc3' and Acad.ctb. An
    ''' empty name becomes the drawing's name with '.pdf'. Returns True when PlotToFile reports
    ''' failure or anything throws.
    ''' </summary>
    Public Function VbPlotPdf(ByVal fileName As String) As Boolean
        Dim errorcode As Boolean = False

        Try
            If fileName = String.Empty Then
                fileName = Utils.GetFileNameWithoutExtension(AcadDoc.FullName) & ".pdf"
            End If

            Dim plot As AcadPlot = AcadDoc.Plot
            Dim plotConfigEnum As IAcadPlotConfigurations = AcadDoc.PlotConfigurations

            ' The second argument is the ModelType flag; False makes 'PDF' a paper space plot
            ' configuration.
            plotConfigEnum.Add("PDF", False)
            Dim plotconfig As AcadPlotConfiguration = plotConfigEnum.Item("PDF")

            plotconfig.StandardScale = AcPlotScale.acScaleToFit
            plotconfig.RefreshPlotDeviceInfo()
            plotconfig.ConfigName = "DWG To PDF.pc3"
            plotconfig.StyleSheet = "Acad.ctb"
            plotconfig.PlotWithPlotStyles = True

            ' BACKGROUNDPLOT is switched off so PlotToFile finishes before the settings are given
            ' back; the old value is restored afterwards.
            Dim varstore = AcadDoc.GetVariable("BACKGROUNDPLOT")
            AcadDoc.SetVariable("BACKGROUNDPLOT", 0)

            plotconfig.RefreshPlotDeviceInfo()
            ' The layout plots with the configuration's settings; its own settings are kept in a
            ' second configuration and given back after plotting.
            Dim plotLayout As AcadLayout = AcadDoc.ActiveLayout
            ' The layout's own settings are saved in 'PDF_Layout' before the PDF settings are
            ' copied onto it, and are copied back after plotting.
            Dim layoutConfig As AcadPlotConfiguration = plotConfigEnum.Add("PDF_Layout", plotLayout.ModelType)
            layoutConfig.CopyFrom(plotLayout)
            plotLayout.CopyFrom(plotconfig)
            ' PlotToFile returns False when the plot fails, which becomes the error flag.
            If Not plot.PlotToFile(fileName, plotconfig.ConfigName) Then
                errorcode = True
            End If
            plotLayout.CopyFrom(layoutConfig)
            layoutConfig.Delete()

            'delete configuration
            plotConfigEnum.Item("PDF").Delete()
            plotconfig = Nothing

            AcadDoc.SetVariable("BACKGROUNDPLOT", varstore)

        Catch ex As Exception
            errorcode = True
        End Try

        Return errorcode
    End Function
#End Region

End Module
