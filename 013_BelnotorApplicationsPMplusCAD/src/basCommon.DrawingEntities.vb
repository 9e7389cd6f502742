' Collects the PM+ property data of drawing entities for the object types, layers and xrefs a
' caller asks for, so that entities carrying the same property values are reported only once.
' VbSelectDrawingEntitiesByFilter first walks model space once per requested type, then walks the
' entities inside each accepted xref block, and groups the results per source: '|' for the main
' drawing and the xref block name for each xref. The VbAnalyzeDrawingEntitiesBy... functions build
' the same handle or property-string to property-values shape from a type, a handle list or a
' single handle. VbAnalyzeDrawingEntitiesByTypeAndXRef writes into a dictionary that its caller
' passes in. Most functions catch their own exceptions, show the message and return Nothing, or
' True for the xref helper.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Common.EntityProperties
Imports System.IO
Imports System.Windows.Forms

Partial Module basCommon
    ''' <summary>
    ''' Returns one DocEntityItems per source, keyed case-insensitively: '|' for the host drawing
    ''' and the xref block name for each xref that gets analysed; each entry maps entity handles to
    ''' their property values. inValidLayer lists layers to leave out. With inValidXRefs = Nothing
    ''' no xref is analysed and every key gets a '#G&lt;n&gt;' suffix; otherwise xrefs not in that
    ''' list are scanned in a second pass. autoSelection switches the picking mode and, when
    ''' BlockRef is not requested, queues every xref in the block table.
    ''' </summary>
    Public Function VbSelectDrawingEntitiesByFilter(ByVal entPrpCadObjTypes As Dictionary(Of CadObjectType, EntityProperties), _
                                                    ByVal inValidLayer As List(Of String), _
                                                    ByVal inValidXRefs As List(Of String), _
                                                    ByVal autoSelection As Boolean) As Dictionary(Of String, DocEntityItems)

        'string value is formed this way:
        'pmplus objects is formed this way: <pmplus prefix *>|structur1(value1)*structur2(value2)...
        'hatch objects are formed this way: <pmplus prefix *>|structur1(value1)*structur2(value2)......#P1
        '                                   #Pn single polyline or polyline component(s)
        Dim rValues As New Dictionary(Of String, DocEntityItems)(StringComparer.OrdinalIgnoreCase)

        ' Any exception discards everything gathered so far: the catch shows the message and the
        ' function returns Nothing instead of a partial dictionary.
        Try
            ' The xref block names tell xref inserts apart from ordinary block references, both in
            ' model space and nested inside xrefs.
            Dim xrefList As List(Of String) = VbXRefListe()
            ' Xref names accepted for the second pass. They are filled from xref inserts found in
            ' model space and, with autoSelection, from the block table; names in inValidXRefs
            ' never get in.
            Dim xrefValidList As New List(Of String)
            Dim entTypes As New CCadObjectTypes
            Dim rhKey As New Dictionary(Of String, EntityProperties.CadObjectType)(StringComparer.OrdinalIgnoreCase)
            Dim cadObj As CCadObject = Nothing
            Dim keyValue As String = String.Empty

            ' Maps each accepted handle to its property dictionary for the host drawing. The
            ' variable gets a new instance for each xref, so every DocEntityItems owns a separate
            ' dictionary.
            Dim validLayerHandles As New Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))(StringComparer.OrdinalIgnoreCase)
            Dim docEntityItem As DocEntityItems = Nothing

            'property keys already found
            Dim foundKeys As New List(Of String)

            ' The counter runs across all requested types, so '#G' numbers are unique within one
            ' call. For example, three accepted entities get #G1, #G2 and #G3 in the order they
            ' are found.
            Dim gNo As Integer = 1

            For Each kvp As KeyValuePair(Of CadObjectType, EntityProperties) In entPrpCadObjTypes
                'get pmplus-datatype
                Dim entType As String = entTypes.GetElementTypeName(kvp.Key)

                'select all cad objects for current redlining type
                If entType <> String.Empty Then
                    ' DXF group code 0 filters on the entity type name and 410 on the layout name,
                    ' so only model space entities of the current PM+ type are selected.
                    Dim filterByType() As Short = New Short(1) {}
                    Dim filterByData() As Object = New Object(1) {}
                    filterByType(0) = 0
                    filterByType(1) = 410
                    filterByData(0) = entType
                    filterByData(1) = "Model"

                    ' A new GUID in the set name gives each pass its own named selection set, so
                    ' passes don't reuse one set name.
                    Dim entSel As New CSelection("_PMPLUS_" & Guid.NewGuid.ToString, CSelection.SelectionMode.Screen, AcSelect.acSelectionSetAll, Nothing, filterByType, filterByData)
                    entSel.FilterTypeObject = filterByType
                    entSel.FilterDataObject = filterByData

                    ' autoSelection picks with SelectionMode.None; otherwise the Screen mode is
                    ' used. The meaning of each mode lies in CSelection.
                    If autoSelection Then
                        entSel.SelectMode = CSelection.SelectionMode.None
                    Else
                        entSel.SelectMode = CSelection.SelectionMode.Screen
                    End If
                    entSel.SelectAc = AcSelect.acSelectionSetAll

                    'select all objects of the current pmplus-type
                    entSel.SelectObjects()

                    'exists selected objects
                    If Not IsNothing(entSel.SelectionSet) AndAlso entSel.SelectionSet.Count > 0 Then

                        'get all pmplus-informations of the objects
                        For Each objFounded As AcadEntity In entSel.SelectionSet
                            'is valid selection
                            Dim validEntity As Boolean = False
                            'xref or block
                            If kvp.Key = CadObjectType.BlockRef Then
                                ' For BlockRef, an insert of an xref block is marked with
                                ' validEntity = True. That flag excludes it from the host results
                                ' below; its xref name is queued for the second pass instead.
                                Dim objRef As AcadBlockReference = CType(objFounded, AcadBlockReference)
                                If xrefList.Contains(objRef.Name, StringComparer.OrdinalIgnoreCase) Then
                                    validEntity = True
                                    'it is an xref
                                    If (IsNothing(inValidXRefs) OrElse Not inValidXRefs.Contains(objRef.Name, StringComparer.OrdinalIgnoreCase)) And _
                                       Not xrefValidList.Contains(objRef.Name, StringComparer.OrdinalIgnoreCase) Then
                                        xrefValidList.Add(objRef.Name)
                                    End If
                                End If
                            End If

                            'filter cad objects by layers and xrefs with filter layer '0'
                            If Not inValidLayer.Contains(objFounded.Layer, StringComparer.OrdinalIgnoreCase) _
                                And Not validEntity Then
                                ' GetEntityPropertyValues builds the property string for this
                                ' entity from the EntityProperties of the requested type. That
                                ' string is both the uniqueness key and the stored PmKlasse value.
                                cadObj = New CCadObject(objFounded.Handle)
                                keyValue = cadObj.GetEntityPropertyValues(kvp.Value)

                                'IfcObjectSelection = xref or dwg-dateien and layer '0'
                                If IsNothing(inValidXRefs) Then
                                    ' Without an xref list, the suffix makes each key distinct, so
                                    ' no entity is merged with another. For example, two entities
                                    ' that both yield 'X' are stored as 'X#G1' and 'X#G2'.
                                    keyValue = keyValue & "#G" & gNo.ToString
                                    gNo += 1
                                End If

                                ' Only the first entity per property string is kept; later
                                ' entities with the same string are dropped. foundKeys is shared
                                ' with the xref pass, so a value already seen in the host drawing
                                ' is not reported again from an xref.
                                If Not foundKeys.Contains(keyValue) Then
                                    cadObj.AddPropertyValue(EntityPropertyType.PmKlasse, keyValue)
                                    cadObj.AddPropertyValue(EntityPropertyType.DwgFile, AcadDoc.FullName)
                                    validLayerHandles.Add(objFounded.Handle, cadObj.PropertyValues)
                                    foundKeys.Add(keyValue)
                                End If
                                rhKey.Add(objFounded.Handle, kvp.Key)
                            End If
                        Next
                    End If
                    entSel.SelectionSet.Clear()
                    entSel = Nothing
                End If
            Next
            'values from entities from acad-main-file
            'Datei = '|'
            docEntityItem = New DocEntityItems("|", String.Empty, validLayerHandles)
            ' The host entry is added even when no entity matched, so callers always find the '|'
            ' key in a successful result.
            rValues.Add("|", docEntityItem)

            'analyze xref-files
            '----------------------------------------------------------------
            If Not IsNothing(inValidXRefs) Then
                ' Xref inserts are only examined in model space when BlockRef is requested.
                ' Otherwise, with autoSelection, every xref block in the block table that is not
                ' excluded is queued.
                If autoSelection And Not entPrpCadObjTypes.ContainsKey(EntityProperties.CadObjectType.BlockRef) Then
                    For Each blkRef As AcadBlock In AcadDoc.Blocks
                        'search all xref-blocks
                        If blkRef.IsXRef Then
                            If Not inValidXRefs.Contains(blkRef.Name, StringComparer.OrdinalIgnoreCase) _
                               And Not xrefValidList.Contains(blkRef.Name, StringComparer.OrdinalIgnoreCase) Then
                                xrefValidList.Add(blkRef.Name)
                            End If
                        End If
                    Next
                End If

                If xrefValidList.Count > 0 Then
                    ' These are the requested types. GetEntityGroupByType uses them to fold an
                    ' xref entity's own type into one of the requested group types.
                    Dim keylist As List(Of EntityProperties.CadObjectType) = entPrpCadObjTypes.Keys.ToList
                    'xref or dwg-dateien 
                    For Each blkRef As AcadBlock In AcadDoc.Blocks
                        'search all xref-blocks
                        If blkRef.IsXRef Then
                            'found a xref
                            If xrefValidList.Contains(blkRef.Name, StringComparer.OrdinalIgnoreCase) Then
                                'find entities
                                validLayerHandles = New Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))(StringComparer.OrdinalIgnoreCase)
                                ' Filled per xref but not read after the loop; results for the
                                ' xref go into validLayerHandles.
                                Dim xRhKey As New Dictionary(Of String, EntityProperties.CadObjectType)(StringComparer.OrdinalIgnoreCase)
                                ' Walks the entities defined inside the xref block itself, not
                                ' model space inserts, so entities here are read from the attached
                                ' drawing's content.
                                For Each ssRef As AcadEntity In blkRef
                                    ' The entity's own type is mapped to the requested group type,
                                    ' so entPrpCadObjTypes(xRef) finds the properties to read. A type
                                    ' that is not requested maps to BlockRef, the enum's default.
                                    Dim xRef As EntityProperties.CadObjectType = entTypes.GetEntityNameType(ssRef.EntityName)
                                    xRef = entTypes.GetEntityGroupByType(xRef, keylist)
                                    ' Skips types that were not requested. Because unrequested
                                    ' types fall back to BlockRef, the TypeOf test also drops any
                                    ' non-insert that only landed on BlockRef by that default.
                                    If Not entPrpCadObjTypes.ContainsKey(xRef) OrElse (xRef = CadObjectType.BlockRef AndAlso Not TypeOf ssRef Is AcadBlockReference) Then
                                        Continue For
                                    Else
                                        Dim validEntity As Boolean = False
                                        'xref or block
                                        If xRef = CadObjectType.BlockRef Then
                                            ' Xref inserts nested inside an xref are left out,
                                            ' just as in the host pass.
                                            Dim objRef As AcadBlockReference = CType(ssRef, AcadBlockReference)
                                            If xrefList.Contains(objRef.Name, StringComparer.OrdinalIgnoreCase) Then
                                                validEntity = True
                                            End If
                                        End If

                                        If Not inValidLayer.Contains(ssRef.Layer, StringComparer.OrdinalIgnoreCase) _
                                           And Not validEntity Then

                                            'filter cad objects by layers and xrefs
                                            xRhKey.Add(ssRef.Handle, xRef)
                                            ' The properties come from the mapped group type, so
                                            ' an entity is read with the same EntityProperties as
                                            ' the requested type it belongs to.
                                            Dim epObj As EntityProperties = entPrpCadObjTypes(xRef)

                                            cadObj = New CCadObject(ssRef.Handle)
                                            keyValue = cadObj.GetEntityPropertyValues(epObj)

                                            If Not foundKeys.Contains(keyValue) Then
                                                ' Xref entries also record the xref block name and
                                                ' the entity's handle inside the xref; DwgFile still
                                                ' names the host document.
                                                cadObj.AddPropertyValue(EntityPropertyType.PmKlasse, keyValue)
                                                cadObj.AddPropertyValue(EntityPropertyType.Block, blkRef.Name)
                                                cadObj.AddPropertyValue(EntityPropertyType.DwgFile, AcadDoc.FullName)
                                                cadObj.AddPropertyValue(EntityPropertyType.XRefEntityHandle, ssRef.Handle)
                                                validLayerHandles.Add(ssRef.Handle, cadObj.PropertyValues)
                                                foundKeys.Add(keyValue)

                                                'handle attachments for hatch
                                                If xRef = CadObjectType.HATCH Then
                                                    ' VbGetHatchLoopEntities returns Nothing when the
                                                    ' hatch has no loops, so HatchMultiple is only added
                                                    ' when there is at least one loop handle.
                                                    Dim dblist As Dictionary(Of String, String)
                                                    dblist = VbGetHatchLoopEntities(ssRef)
                                                    If Not IsNothing(dblist) Then
                                                        cadObj.AddPropertyValue(EntityPropertyType.HatchMultiple, dblist)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                Next

                                'values from entities from xref-files
                                docEntityItem = New DocEntityItems(blkRef.Name, blkRef.Path, validLayerHandles)
                                ' Block names are unique in the block table, so each analysed xref
                                ' adds exactly one key next to '|'.
                                rValues.Add(blkRef.Name, docEntityItem)
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Nothing tells callers the scan failed, as opposed to an empty host entry.
            rValues = Nothing
            MsgBox(ex.Message)
        End Try

        Return rValues
    End Function

    ''' <summary>
    ''' Returns the keys of CHatch.LoopObjects with empty values, or Nothing when no loop was found.
    ''' </summary>
    Private Function VbGetHatchLoopEntities(ByVal hatchObj As AcadHatch) As Dictionary(Of String, String)
        Dim rValue As New Dictionary(Of String, String)
        Dim hatchClass As New CHatch(hatchObj)

        ' CHatch.GetHatchLoopEntities returns False on success, the same True-is-error convention
        ' used throughout this module.
        If Not hatchClass.GetHatchLoopEntities Then
            If Not IsNothing(hatchClass.LoopObjects) Then
                For Each hLoop As String In hatchClass.LoopObjects.Keys
                    rValue.Add(hLoop, String.Empty)
                Next
            End If
        End If

        ' An empty result is turned into Nothing, so callers test a single condition.
        If rValue.Count = 0 Then
            rValue = Nothing
        End If

        Return rValue
    End Function

    Public Function VbAnalyzeDrawingEntities(ByVal entHandles As Dictionary(Of String, Dictionary(Of String, CadObjectType))) As Dictionary(Of String, Dictionary(Of String, CadObjectType))

        'string value is formed this way:
        'p1 pmplus objects is formed this way: <pmplus prefix *>|structur1(value1)*structur2(value2)...
        'p1 hatch objects are formed this way: <pmplus prefix *>|structur1(value1)*structur2(value2)......#P1
        'pn                                       #Pn single polyline or polyline component(s)

        Dim rValues As New Dictionary(Of String, Dictionary(Of String, CadObjectType))

        Try
            For Each kvp As KeyValuePair(Of String, Dictionary(Of String, CadObjectType)) In entHandles
                For Each ent As KeyValuePair(Of String, CadObjectType) In kvp.Value
                Next
            Next

        Catch ex As Exception
            rValues = Nothing
            MsgBox(ex.Message)
        End Try

        Return rValues
    End Function

    ''' <summary>
    ''' Convenience overload with no group selection and no hatch check; the validity flag it
    ''' receives is discarded.
    ''' </summary>
    Public Function VbSelectDrawingEntitiesByCadObjectKey(ByVal entPrpCadObjType As CadObjectType) As List(Of String)
        Dim ValidSelection As Boolean = True
        Return VbSelectDrawingEntitiesByCadObjectKey(entPrpCadObjType, False, False, ValidSelection)
    End Function

    ''' <summary>
    ''' Returns the handles the user picked, or Nothing on error. In group mode, when a valid member
    ''' is found, the list is reordered to 'grouped', then the chosen entity, then the rest.
    ''' hatchPolyline is in and out: as input it asks for the hatch check, and it stays True only if
    ''' that hatch's border loop is an AcDbPolyline. isValidSelection is only written in group mode.
    ''' </summary>
    Public Function VbSelectDrawingEntitiesByCadObjectKey(ByVal entPrpCadObjType As CadObjectType, _
                                                          ByVal groupSelection As Boolean, _
                                                          ByRef hatchPolyline As Boolean, _
                                                          ByRef isValidSelection As Boolean) As List(Of String)

        Dim objRefs As New List(Of String)

        Try
            Dim entTypes As New CCadObjectTypes
            Dim entType As String = entTypes.GetElementTypeName(entPrpCadObjType)

            If entType <> String.Empty Then
                'select all cad objects for current redlining type
                Dim entSel As CSelection = Nothing

                ' A single-type pick filters on type and model space; a group pick has no filter,
                ' so any entity can be chosen and is checked afterwards.
                If Not groupSelection Then
                    Dim filterByType() As Short = New Short(1) {}
                    Dim filterByData() As Object = New Object(1) {}
                    filterByType(0) = 0
                    filterByType(1) = 410
                    filterByData(0) = entType
                    filterByData(1) = "Model"

                    entSel = New CSelection("_PMPLUS_" & Guid.NewGuid.ToString, _
                                                                   CSelection.SelectionMode.Screen, _
                                                                   AcSelect.acSelectionSetAll, _
                                                                   Nothing, filterByType, filterByData)

                    entSel.FilterTypeObject = filterByType
                    entSel.FilterDataObject = filterByData

                    entSel.SelectMode = CSelection.SelectionMode.Screen
                    entSel.SelectAc = AcSelect.acSelectionSetAll

                    'select all objects of the current pmplus-type
                    entSel.SelectObjects()
                Else
                    entSel = New CSelection("_PMPLUS_" & Guid.NewGuid.ToString, _
                                                                               CSelection.SelectionMode.Screen, _
                                                                               AcSelect.acSelectionSetAll, _
                                                                               Nothing, Nothing, Nothing)

                    entSel.SelectMode = CSelection.SelectionMode.Screen
                    entSel.SelectAc = AcSelect.acSelectionSetAll

                    'select all objects of the current pmplus-type
                    entSel.SelectObjects()
                End If

                'are selected objects
                If Not IsNothing(entSel.SelectionSet) Then

                    ' Every selected handle is collected first, in selection-set order; the group
                    ' step below only reorders this list.
                    If (entSel.SelectionSet.Count > 0) Then
                        'all types
                        'all selected objects 
                        For Each ent As AcadEntity In entSel.SelectionSet
                            'get the handle
                            objRefs.Add(ent.Handle)
                        Next

                        If groupSelection Then
                            'validate the content of the selectionset
                            Dim validEnts As List(Of CadObjectType) = entTypes.GetEntityTypesByGroup(entPrpCadObjType, True)
                            Dim validEntNames As New List(Of String)
                            For Each validEnt As CadObjectType In validEnts
                                validEntNames.Add(entTypes.GetEntityTypeName(validEnt))
                            Next

                            Dim newObjRefs As New List(Of String)
                            ' The first matching entity goes to the front; any later matches are
                            ' appended in order like the rest. For example, a pick of [A (line), B
                            ' (valid), C (valid)] becomes [B, A, C].
                            isValidSelection = False
                            For Each objHandle As String In objRefs
                                Dim ent As AcadEntity = VbHandleToObject(objHandle)
                                If validEntNames.Contains(ent.ObjectName, StringComparer.OrdinalIgnoreCase) And Not isValidSelection Then
                                    isValidSelection = True
                                    newObjRefs.Insert(0, objHandle)
                                Else
                                    newObjRefs.Add(objHandle)
                                End If
                            Next

                            ' If no member type was picked but a hatch is wanted, the picked
                            ' handles are searched for a related hatch with GetHatchObjByEntity.
                            ' The search stops asking once a hatch is found, and that hatch's
                            ' handle goes to the front.
                            If Not isValidSelection And hatchPolyline Then
                                Dim hatchClass As New CHatch
                                For Each objFounded As String In objRefs
                                    If IsNothing(hatchClass.HatchObj) Then
                                        hatchClass.GetHatchObjByEntity(objFounded)
                                    End If
                                Next

                                If Not IsNothing(hatchClass.HatchObj) Then
                                    newObjRefs.Insert(0, hatchClass.Handle)
                                    isValidSelection = True
                                End If
                            End If

                            ' The hatch check looks only at the front entry, which is the chosen
                            ' entity or the hatch found above.
                            If isValidSelection Then
                                If hatchPolyline Then
                                    Dim hatchClass As New CHatch(newObjRefs(0))
                                    If IsNothing(hatchClass.HatchObj) Then
                                        hatchPolyline = False
                                    Else
                                        hatchClass.GetHatchLoopEntities()
                                        If IsNothing(hatchClass.BorderLoop) Then
                                            hatchPolyline = False
                                        Else
                                            If Not hatchClass.BorderLoop.EntityName = "AcDbPolyline" Then
                                                hatchPolyline = False
                                            End If
                                        End If
                                    End If
                                End If
                                ' The marker goes in at index 0, so callers find 'grouped' at 0
                                ' and the chosen entity at 1. The earlier example becomes
                                ' ['grouped', B, A, C].
                                newObjRefs.Insert(0, "grouped")
                            End If

                            ' Without a valid member the plain handle list is returned unchanged
                            ' and isValidSelection stays False.
                            If isValidSelection Then
                                objRefs = newObjRefs
                            End If
                        End If
                    End If
                End If
                entSel.SelectionSet.Clear()
                entSel = Nothing
            End If

        Catch ex As Exception
            ' Nothing here means failure; an empty list means nothing was selected.
            objRefs = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return objRefs
    End Function

    ''' <summary>
    ''' Maps each distinct property string to one entity's property values, keeping the first handle
    ''' that produces that string. No layer filter applies here. GivenKey and AdditiveKey are set
    ''' before the string is built.
    ''' </summary>
    Public Function VbAnalyzeDrawingEntitiesByType(ByVal entPrp As EntityProperties, ByVal entRefs As List(Of String), _
                                                   ByVal givenKey As String, ByVal additiveKey As String) As Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))
        Dim result As New Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))

        Try
            For Each entRef As String In entRefs
                Dim cadObj As New CCadObject(entRef)

                cadObj.GivenKey = givenKey
                cadObj.AdditiveKey = additiveKey
                Dim propertyValues As String = cadObj.GetEntityPropertyValues(entPrp)
                ' A later handle with the same property string is skipped, so the result can have
                ' fewer entries than entRefs.
                If Not result.ContainsKey(propertyValues) Then
                    cadObj.AddPropertyValue(EntityPropertyType.DwgFile, AcadDoc.FullName)
                    result.Add(propertyValues, cadObj.PropertyValues)
                End If
            Next
        Catch ex As Exception
            result = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Collects model space entities of entPrp's type on the selected layers, minus xref inserts,
    ''' and then entities of the type's group inside the xrefs named in xrefDocs. The result is
    ''' keyed by property string. Nothing means either an error or no match.
    ''' </summary>
    Public Function VbAnalyzeDrawingEntitiesByType(ByVal entPrp As EntityProperties, _
                                                   ByVal selectedLayer As List(Of String), _
                                                     ByVal xrefDocs As List(Of String)) As Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))

        Dim retvals As New Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))

        Try
            Dim entTypes As New CCadObjectTypes
            Dim entType As String = entTypes.GetElementTypeName(entPrp.CadObjectKey)
            Dim xrefList As List(Of String) = Nothing

            ' The xref list is only needed when block references are analysed; it becomes an empty
            ' list if VbXRefListe returns Nothing.
            If entPrp.CadObjectKey = CadObjectType.BlockRef Then
                xrefList = VbXRefListe()
                If IsNothing(xrefList) Then
                    xrefList = New List(Of String)
                End If
            End If

            If entType <> String.Empty Then
                'select all cad objects for current redlining type
                Dim entSel As CSelection = Nothing

                ' Group code 0 limits the pick to the element type name and 410 to the 'Model'
                ' layout.
                Dim filterByType() As Short = New Short(1) {}
                Dim filterByData() As Object = New Object(1) {}
                filterByType(0) = 0
                filterByType(1) = 410
                filterByData(0) = entType
                filterByData(1) = "Model"

                entSel = New CSelection("_PMPLUS_" & Guid.NewGuid.ToString, _
                                                               CSelection.SelectionMode.None, _
                                                               AcSelect.acSelectionSetAll, _
                                                               Nothing, filterByType, filterByData)

                entSel.FilterTypeObject = filterByType
                entSel.FilterDataObject = filterByData

                entSel.SelectMode = CSelection.SelectionMode.None
                entSel.SelectAc = AcSelect.acSelectionSetAll

                'select all objects of the current pmplus-type
                entSel.SelectObjects()

                'are selected objects
                If Not IsNothing(entSel.SelectionSet) Then

                    If (entSel.SelectionSet.Count > 0) Then
                        'all selected objects 
                        For Each ent As AcadEntity In entSel.SelectionSet
                            'validate object by layer&type
                            Dim validEntity As Boolean = True

                            'handle the objects of type xref
                            If entPrp.CadObjectKey = CadObjectType.BlockRef Then
                                ' The insert is looked up again by handle so its block name can be
                                ' compared with the xref names; this comparison is case-sensitive.
                                Dim objRef As AcadBlockReference = CType(VbHandleToObject(ent.Handle), AcadBlockReference)
                                If xrefList.Contains(objRef.Name) Then
                                    validEntity = False
                                End If
                            End If

                            ' An entity is taken only if its layer is among selectedLayer
                            ' (case-insensitive) and it is not an xref insert.
                            If selectedLayer.Contains(ent.Layer, StringComparer.OrdinalIgnoreCase) And validEntity Then
                                'layer&type is valid
                                Dim cadObj As New CCadObject(ent)
                                Dim propertyValues As String = cadObj.GetEntityPropertyValues(entPrp)

                                If Not retvals.ContainsKey(propertyValues) Then
                                    cadObj.AddPropertyValue(EntityPropertyType.DwgFile, AcadDoc.FullName)
                                    retvals.Add(propertyValues, cadObj.PropertyValues)
                                End If
                            End If
                        Next
                    End If
                End If
                entSel.SelectionSet.Clear()
                entSel = Nothing

                ' Holds the helper's return value, which is True on error, so the xref loop stops
                ' after the first xref whose scan failed.
                Dim isValidXrefSelection As Boolean = False

                'selection of xrefs
                If Not IsNothing(xrefDocs) Then
                    Dim xrefSelectionEnts As New List(Of String)
                    ' Entity names of every member of the type's group are accepted inside xrefs;
                    ' for a type without a group only its own name is used.
                    Dim keylist As List(Of CadObjectType) = entTypes.GetEntityTypesByGroup(entPrp.CadObjectKey)
                    If Not IsNothing(keylist) Then
                        For Each xRef As CadObjectType In keylist
                            xrefSelectionEnts.Add(entTypes.GetEntityTypeName(xRef))
                        Next
                    Else
                        xrefSelectionEnts.Add(entTypes.GetEntityTypeName(entPrp.CadObjectKey))
                    End If

                    'xref or dwg-dateien 
                    For Each blkObj As AcadBlock In AcadDoc.Blocks
                        'search all xref-blocks
                        If blkObj.IsXRef And Not isValidXrefSelection Then
                            ' The helper adds to retvals directly, so duplicates are checked
                            ' against host entries and earlier xrefs alike.
                            If xrefDocs.Contains(blkObj.Name, StringComparer.OrdinalIgnoreCase) Then
                                isValidXrefSelection = VbAnalyzeDrawingEntitiesByTypeAndXRef(entPrp, _
                                                                                             selectedLayer, _
                                                                                             xrefSelectionEnts, _
                                                                                             retvals, _
                                                                                             blkObj)
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            retvals = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        ' An empty result is returned as Nothing, the same value used for errors.
        If Not retvals Is Nothing AndAlso retvals.Count = 0 Then
            retvals = Nothing
        End If

        Return retvals
    End Function

    ''' <summary>
    ''' Adds the entities inside one xref block to the caller's retVals when the layer and entity
    ''' name match. It skips property strings already present, including entries from the host
    ''' drawing. Each new entry gets the host document as DwgFile and the xref name as Block.
    ''' Returns True on error.
    ''' </summary>
    Public Function VbAnalyzeDrawingEntitiesByTypeAndXRef(ByVal entPrp As EntityProperties, _
                                                          ByVal selectedLayer As List(Of String), _
                                                          ByVal entNames As List(Of String), _
                                                          ByVal retVals As Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object)), _
                                                          ByVal xrefBlkObj As AcadBlock) As Boolean

        Dim errorcode As Boolean = False

        Try
            For Each ssRef As AcadEntity In xrefBlkObj
                'validate object by layer&type
                If selectedLayer.Contains(ssRef.Layer, StringComparer.OrdinalIgnoreCase) AndAlso _
                    entNames.Contains(ssRef.EntityName, StringComparer.OrdinalIgnoreCase) Then

                    ' The entity is read directly from the xref block definition rather than
                    ' through a handle lookup in the host document.
                    Dim cObjTmp As New CCadObject(ssRef)

                    Dim propertyValues As String = cObjTmp.GetEntityPropertyValues(entPrp)
                    If Not retVals.ContainsKey(propertyValues) Then
                        cObjTmp.AddPropertyValue(EntityPropertyType.DwgFile, AcadDoc.FullName)
                        cObjTmp.AddPropertyValue(EntityPropertyType.Block, xrefBlkObj.Name)
                        retVals.Add(propertyValues, cObjTmp.PropertyValues)
                    End If
                End If
            Next

        Catch ex As Exception
            errorcode = True
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return errorcode
    End Function

    ''' <summary>
    ''' Analyses a single entity by handle. The result holds at most one entry, or is Nothing when
    ''' the entity is not on a selected layer. An unknown handle makes VbHandleToObject return
    ''' Nothing, so reading Layer throws and the catch returns Nothing with a message.
    ''' </summary>
    Public Function VbAnalyzeDrawingEntitiesByHandle(ByVal entPrp As EntityProperties, _
                                                     ByVal selectedLayer As List(Of String), _
                                                     ByVal entRef As String) As Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))

        Dim retvals As Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object)) = Nothing
        Try
            Dim actEnt As AcadEntity = VbHandleToObject(entRef)

            'validate object by layer
            If selectedLayer.Contains(actEnt.Layer, StringComparer.OrdinalIgnoreCase) Then
                Dim cadObj As New CCadObject(actEnt)
                Dim propertyValues As String = cadObj.GetEntityPropertyValues(entPrp)
                ' The dictionary is only created for an entity that passes the layer test, so
                ' Nothing doubles as 'not on a selected layer'.
                If retvals Is Nothing Then
                    retvals = New Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))
                End If
                If Not retvals.ContainsKey(propertyValues) Then
                    cadObj.AddPropertyValue(EntityPropertyType.DwgFile, AcadDoc.FullName)
                    retvals.Add(propertyValues, cadObj.PropertyValues)
                End If
            End If

        Catch ex As Exception
            retvals = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return retvals
    End Function

    ''' <summary>
    ''' Resolves xrefRef to the xref block and defers to the block overload. A handle that is not an
    ''' xref block leaves the result Nothing.
    ''' </summary>
    Public Function VbAnalyzeDrawingXrefEntitiesByHandle(ByVal entPrp As EntityProperties, _
                                                         ByVal selectedLayer As List(Of String), _
                                                         ByVal entRef As String, _
                                                         ByVal xrefRef As String) As Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))

        Dim retvals As Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object)) = Nothing
        Try
            Dim xrefBlkObj As AcadBlock = VbHandleToObject(xrefRef)

            'validate the object by handle
            If Not IsNothing(xrefBlkObj) AndAlso xrefBlkObj.IsXRef Then
                retvals = VbAnalyzeDrawingXrefEntitiesByHandle(entPrp, selectedLayer, entRef, xrefBlkObj)
            End If

        Catch ex As Exception
            retvals = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return retvals
    End Function

    ''' <summary>
    ''' Scans the xref block for the entity whose handle equals entRef and whose layer is selected.
    ''' Since handles are unique there is at most one entry, and the result is Nothing when no
    ''' entity matches.
    ''' </summary>
    Public Function VbAnalyzeDrawingXrefEntitiesByHandle(ByVal entPrp As EntityProperties, _
                                                         ByVal selectedLayer As List(Of String), _
                                                         ByVal entRef As String, _
                                                         ByVal xrefBlkObj As AcadBlock) As Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))

        Dim retvals As Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object)) = Nothing

        Try
            For Each blkRef As AcadEntity In xrefBlkObj
                'validate object by layer
                If selectedLayer.Contains(blkRef.Layer, StringComparer.OrdinalIgnoreCase) AndAlso _
                    blkRef.Handle = entRef Then

                    Dim cadObj As New CCadObject(blkRef)
                    Dim propertyValues As String = cadObj.GetEntityPropertyValues(entPrp)
                    If retvals Is Nothing Then
                        retvals = New Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))
                    End If
                    If Not retvals.ContainsKey(propertyValues) Then
                        cadObj.AddPropertyValue(EntityPropertyType.DwgFile, AcadDoc.FullName)
                        cadObj.AddPropertyValue(EntityPropertyType.Block, xrefBlkObj.Name)
                        retvals.Add(propertyValues, cadObj.PropertyValues)
                    End If
                End If
            Next

        Catch ex As Exception
            retvals = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return retvals
    End Function

    ''' <summary>
    ''' The drawing's layer names; with activeOnly True without the frozen layers (as CADApplication.ActiveLayerList).
    ''' </summary>
    Public Function VbGetLayerList(ByVal activeOnly As Boolean) As List(Of String)
        Dim docLayers As New CLayer
        Return docLayers.VbLayerList("", 0, False, activeOnly)
    End Function
End Module
