' Wraps one AutoCAD block reference and its attributes and connects them to the PMplus data layer.
' A reference is either adopted from a handle or object, or created by inserting a block by name
' or drawing file into the active space. Attribute values are copied into an in-memory table with
' the columns attribute, field and value. That table is filled from the drawing, viewport
' geometry, map-sheet lookups and an optional BaSYS plugin, then edited and written back with
' SaveAttribData. Methods returning Boolean report True on failure and False on success, and most
' of them catch every exception to produce that flag.
Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Applications.PMplus.Data
Imports Belnotor.Applications.PMplus.Common

Public Class CBlock

    ''' <summary>
    ''' -99 marks an entry that has not been assigned a database ID yet. GetDbName then finds no
    ''' matching key and leaves DbName empty.
    ''' </summary>
    Private m_dbId As Integer = -99
    Private m_objId As Long
    ''' <summary>
    ''' Only stored and returned through AttLocked; nothing in this class reads it.
    ''' </summary>
    Private m_attlocked As Boolean = False
    Private m_folder As String = String.Empty
    Private m_blockname As String = String.Empty
    Private m_dbname As String = String.Empty
    ''' <summary>
    ''' Selects the database block type used by GetDataBlockTypByEEDType and therefore the
    ''' dictionary GetDbName searches.
    ''' </summary>
    Private m_eedType As CXData.EEDType
    ''' <summary>
    ''' The live drawing object behind almost every member. When it is Nothing, getters fall back to
    ''' defaults and setters do nothing.
    ''' </summary>
    Private m_blockRef As AcadBlockReference
    ''' <summary>
    ''' Set by ReadAttribDataTable or LayoutObj. It is read only when filling the LAYOUT attribute,
    ''' so it must be set before a block with that tag is read.
    ''' </summary>
    Private m_layoutObj As CLayout
    Private m_parentRef As String = String.Empty
    ''' <summary>
    ''' Holds one row per distinct attribute tag: column 0 is the tag, column 1 is the prompt text,
    ''' column 2 is the value. It is rebuilt by ReadAttribDataTable, and its accepted state is the
    ''' baseline that ValidateAttribData compares against.
    ''' </summary>
    Private m_attribDt As DataTable
    Private m_viewportRef As String = String.Empty

    'Legendeneinträge
    Private m_fullInsertName As String = [String].Empty
    ''' <summary>
    ''' The legend fields default to -1 and are only stored and returned by the Legenden properties
    ''' below.
    ''' </summary>
    Private m_legContext As Integer = -1
    Private m_legLayout As Integer = -1
    Private m_legItem As Integer = -1

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Resolves a drawing handle string to its object. Any failure leaves m_blockRef as Nothing, so
    ''' the instance still works but every geometric property returns its default.
    ''' </summary>
    Public Sub New(handle As String)
        Try
            m_blockRef = basCommon.VbHandleToObject(handle)
        Catch ex As Exception
            m_blockRef = Nothing
        End Try
    End Sub

    Public Sub New(blockRef As AcadBlockReference)
        m_blockRef = blockRef
    End Sub



    ''' <summary>
    ''' Datenbank-ID des Eintrags
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DbId As Integer
        Get
            Return m_dbId
        End Get
        Set(ByVal value As Integer)
            m_dbId = value
            ' Setting the ID immediately re-resolves DbName with the current EEDType. EEDType must
            ' therefore be set before DbId, or the name is looked up in the wrong block-type
            ' dictionary.
            GetDbName()
        End Set
    End Property

    Public Property ObjId() As Long
        Get
            Return m_objId
        End Get
        Set(ByVal value As Long)
            m_objId = value
        End Set
    End Property

    ''' <summary>
    ''' Returns an empty string both when no reference is attached and when reading the handle
    ''' throws, for example on an erased object.
    ''' </summary>
    Public ReadOnly Property Handle As String
        Get
            Dim handle_ As String = [String].Empty
            If m_blockRef IsNot Nothing Then
                Try
                    handle_ = m_blockRef.Handle
                Catch ex As Exception
                    handle_ = [String].Empty
                End Try
            End If
            Return handle_
        End Get
    End Property

    Public Property ParentRef As String
        Get
            Return m_parentRef
        End Get
        Set
            m_parentRef = Value
        End Set
    End Property

    Public Property ViewportRef As String
        Get
            Return m_viewportRef
        End Get
        Set
            m_viewportRef = Value
        End Set
    End Property


    Public Property EEDType As CXData.EEDType
        Get
            Return m_eedType
        End Get
        Set(value As CXData.EEDType)
            m_eedType = value
        End Set
    End Property

    ''' <summary>
    ''' Legendeneintrag
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LegendenContext As Integer
        Get
            Return m_legContext
        End Get
        Set
            m_legContext = Value
        End Set
    End Property

    ''' <summary>
    ''' Layoutzuweisung des Legendeneintrags
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LegendenLayout As Integer
        Get
            Return m_legLayout
        End Get
        Set
            m_legLayout = Value
        End Set
    End Property

    ''' <summary>
    ''' Dbitem des Legendeneintrags
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LegendenItem As Integer
        Get
            Return m_legItem
        End Get
        Set
            m_legItem = Value
        End Set
    End Property

    ''' <summary>
    ''' Gibt den Sichtbarkeitsstatus eines Blocks zurück oder setzt diesen.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Visible As Boolean
        Get
            ' Without a reference, the block counts as visible.
            Dim visible_ As Boolean = True
            If m_blockRef IsNot Nothing Then visible_ = m_blockRef.Visible
            Return visible_
        End Get
        Set(value As Boolean)
            If m_blockRef IsNot Nothing Then m_blockRef.Visible = value
        End Set
    End Property

    Public Property AttLocked As Boolean
        Get
            Return m_attlocked
        End Get
        Set
            m_attlocked = Value
        End Set
    End Property

    ''' <summary>
    ''' Name des Blocks
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Blockname As String
        Get
            ' Refreshes the cached name from the live reference. Without one, it returns whatever
            ' name GetBlockRefName last stored, or the empty string.
            If m_blockRef IsNot Nothing Then m_blockname = m_blockRef.Name
            Return m_blockname
        End Get
    End Property

    Public ReadOnly Property FullInsertName As String
        Get
            Return m_fullInsertName
        End Get
    End Property

    Public Property DbName As String
        Get
            ' Loads the name lazily. An empty cache triggers a fresh lookup on every read while no
            ' matching database entry exists.
            If m_dbname = String.Empty Then GetDbName()
            Return m_dbname
        End Get
        Set(value As String)
            m_dbname = value
        End Set
    End Property

    Public WriteOnly Property LayoutObj As CLayout
        Set(ByVal value As CLayout)
            m_layoutObj = value
        End Set
    End Property

    ''' <summary>
    ''' Blockfolder
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Folder As String
        Get
            Return m_folder
        End Get
        Set(ByVal value As String)
            m_folder = value
        End Set
    End Property

    ''' <summary>
    ''' Abfrage oder Einstellung des X-Maßstabes eines Blocks
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FactorX As Double
        Get
            ' Each scale getter returns 1 when no reference is attached. The values are the
            ' reference's raw scale factors, which already include the insert-unit factor applied
            ' by InsertBlock.
            FactorX = 1
            If m_blockRef IsNot Nothing Then FactorX = m_blockRef.XScaleFactor
        End Get
        Set(ByVal value As Double)
            If m_blockRef IsNot Nothing Then m_blockRef.XScaleFactor = value
        End Set
    End Property

    ''' <summary>
    ''' Abfrage oder Einstellung des Y-Maßstabes eines Blocks
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FactorY As Double
        Get
            FactorY = 1
            If m_blockRef IsNot Nothing Then FactorY = m_blockRef.YScaleFactor
        End Get
        Set(ByVal value As Double)
            If m_blockRef IsNot Nothing Then m_blockRef.YScaleFactor = value
        End Set
    End Property

    ''' <summary>
    ''' Abfrage oder Einstellung des Z-Maßstabes eines Blocks
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FactorZ As Double
        Get
            FactorZ = 1
            If m_blockRef IsNot Nothing Then FactorZ = m_blockRef.ZScaleFactor
        End Get
        Set(ByVal value As Double)
            If m_blockRef IsNot Nothing Then m_blockRef.ZScaleFactor = value
        End Set
    End Property

    ''' <summary>
    ''' Einstellung des gesamten Einfügemaßstabes
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property Factor As Double
        Set(ByVal value As Double)
            ' Applies one uniform scale to all three axes. Unlike InsertBlock, this does not
            ' multiply by the insert-unit factor.
            If m_blockRef IsNot Nothing Then
                m_blockRef.XScaleFactor = value
                m_blockRef.YScaleFactor = value
                m_blockRef.ZScaleFactor = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Abfrage oder Einstellung des Blockrotation
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Rotation As Double
        Get
            ' Returns 0 when no reference exists. The value is the reference's rotation in
            ' radians.
            Rotation = 0
            If m_blockRef IsNot Nothing Then
                Rotation = m_blockRef.Rotation
            End If
        End Get
        Set(ByVal value As Double)
            If m_blockRef IsNot Nothing Then m_blockRef.Rotation = value
        End Set
    End Property

    ''' <summary>
    ''' Abfrage oder Einstellung des Layers eines Blocks
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Layer As String
        Get
            Layer = String.Empty
            If m_blockRef IsNot Nothing Then Layer = m_blockRef.Layer
        End Get
        Set(ByVal value As String)
            ' The layer change is delegated to basCommon.VbSetLayer instead of assigning
            ' m_blockRef.Layer directly.
            If m_blockRef IsNot Nothing Then basCommon.VbSetLayer(value, m_blockRef)
        End Set
    End Property

    ''' <summary>
    ''' Abfrage oder Einstellung der Einfügepunktes (XYZ-Koordinate) eines Blocks
    ''' Es werden die Koordinaten als Array von Double zurück gegeben
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property InsertPoint As Double()
        Get
            ' Returns Nothing without a reference. Otherwise it returns the three-element X, Y, Z
            ' array taken from InsertionPoint.
            InsertPoint = Nothing
            If m_blockRef IsNot Nothing Then InsertPoint = m_blockRef.InsertionPoint
        End Get
        Set(ByVal value As Double())
            If m_blockRef IsNot Nothing Then m_blockRef.InsertionPoint = value
        End Set
    End Property

    Public Property InsertKoordinate As CKoordinate
        Get
            Dim insPoint As CKoordinate = Nothing
            ' Builds a CKoordinate from the three components of InsertionPoint, or returns Nothing
            ' when no reference exists. The setter passes value.Point back to AutoCAD, so a
            ' Nothing value raises an exception.
            If m_blockRef IsNot Nothing Then insPoint = New CKoordinate(m_blockRef.InsertionPoint(0), m_blockRef.InsertionPoint(1), m_blockRef.InsertionPoint(2))
            Return insPoint
        End Get
        Set(value As CKoordinate)
            If m_blockRef IsNot Nothing Then m_blockRef.InsertionPoint = value.Point
        End Set
    End Property

    ''' <summary>
    ''' Gibt das Blockreferenzobjekt zurüch
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BlockRef As AcadBlockReference
        Get
            Return m_blockRef
        End Get
        Set(value As AcadBlockReference)
            m_blockRef = value
        End Set
    End Property

#Region "Attribute-Handling"

    ''' <summary>
    ''' Prüfung ob die Blockdefinition mit Attributen existiert
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AttributesExists() As Boolean
        ' GetAttributes returns a zero-based array, so an upper bound of -1 means the reference
        ' carries no attributes.
        If m_blockRef Is Nothing Then
            AttributesExists = False
        ElseIf UBound(m_blockRef.GetAttributes) < 0 Then
            AttributesExists = False
        Else
            AttributesExists = True
        End If
    End Function


    ''' <summary>
    ''' Returns True when at least one attribute tag is a map-sheet tag, which is a tag longer than
    ''' seven characters starting with KARTE&amp;_ or MAP&amp;_. These are the tags
    ''' UpdateAttribDataTableByViewport fills with adjacent map names. Any exception yields False.
    ''' </summary>
    Public Function MapNamesAttributesExists() As Boolean
        Dim attribExists As Boolean = False
        Try
            If m_blockRef Is Nothing Then
                attribExists = False
            Else
                Dim atti As Object = m_blockRef.GetAttributes()
                attribExists = False
                If UBound(atti) >= 0 Then
                    Dim tagName As String
                    For attIdx As Integer = LBound(atti) To UBound(atti)
                        tagName = atti(attIdx).TagString
                        ' The length check guards the seven-character Substring. Because Or does
                        ' not short-circuit, both prefixes are always tested.
                        If tagName.Length > 7 AndAlso (tagName.Substring(0, 7) = "KARTE&_" Or tagName.Substring(0, 5) = "MAP&_") Then
                            attribExists = True
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            attribExists = False
        End Try
        Return attribExists
    End Function

    ''' <summary>
    ''' Handling der Attribute: Abfrage oder Einstellung der 
    ''' Attributwerte in Abhängigkeit von den Speiparametern.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property AttribDt As DataTable
        Get
            AttribDt = m_attribDt
        End Get
    End Property

    ''' <summary>
    ''' Sucht in der Blocktabelle nach dem Datenbankeintrag
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetBlockName(defaultName As String) As String
        ' Choosing the display name goes through three steps. First it uses the database name for
        ' DbId. If that is empty, it uses the block name in square brackets, for example
        ' "[Nordpfeil]". If that is also empty, it uses defaultName. Without a reference it
        ' returns an empty string, and any exception returns defaultName.
        Dim blkName As String = defaultName

        Try
            If m_blockRef Is Nothing Then
                blkName = String.Empty
            Else
                If m_dbname = [String].Empty Then GetDbName()
                blkName = m_dbname
                If blkName = [String].Empty Then
                    blkName = m_blockRef.Name
                    If blkName = [String].Empty Then blkName = defaultName Else blkName = "[" & blkName & "]"
                End If
                If blkName = [String].Empty Then blkName = defaultName
            End If
        Catch ex As Exception
            blkName = defaultName
        End Try
        Return blkName
    End Function

    ''' <summary>
    ''' Resolves what will be passed to AutoCAD's InsertBlock and stores folder and name in m_folder
    ''' and m_blockname. An empty result means the block cannot be found, and callers treat that as
    ''' failure.
    ''' </summary>
    Private Function GetBlockRefName(folder As String, blkname As String) As String
        Dim fileName As String = String.Empty
        Try
            m_folder = folder
            m_blockname = blkname
            If m_folder <> String.Empty Then
                ' With a folder, the block is read from a drawing file. For example, folder
                ' "C:\Blocks" and name "Pfeil" give "C:\Blocks\Pfeil.dwg", which must exist on
                ' disk.
                fileName = m_folder & "\" & m_blockname & ".dwg"
                If Not System.IO.File.Exists(fileName) Then fileName = [String].Empty
            Else
                fileName = m_blockname
                ' Without a folder, the name must match, case-insensitively, an entry in
                ' basCommon.VbBlockListe.
                If Not basCommon.VbBlockListe().Contains(fileName, StringComparer.OrdinalIgnoreCase) Then fileName = [String].Empty
            End If
        Catch ex As Exception
            ' If resolution throws, the raw block name is returned unchecked, so the insert is
            ' still attempted with it.
            fileName = blkname
        End Try
        Return fileName
    End Function


    ''' <summary>
    ''' Einfügen eines Blocks ohne Attribute und mit Einfügeparameter
    ''' </summary>
    ''' <param name="blkname">Name des Blocks.</param>
    ''' <param name="insertpoint">Einfügepunkt in 3D-Doppelkoordinaten.</param>
    ''' <param name="faktorX">Einfügefaktor bezogen auf die X-Achse.</param>
    ''' <param name="faktorY">Einfügefaktor bezogen auf die Y-Achse.</param>
    ''' <param name="faktorZ">Einfügefaktor bezogen auf die Z-Achse.</param>
    ''' <param name="rotation">Drehwinkel in Radianten.</param>
    ''' <returns>True, wenn Einfügen nicht erfolgreich ist.</returns>
    ''' <remarks></remarks>
    Public Function InsertBlock(blkname As String, insertpoint As Double(), ByVal faktorX As Double, ByVal faktorY As Double, faktorZ As Double, rotation As Double) As Boolean
        ' Passing an empty folder makes GetBlockRefName check the name against
        ' basCommon.VbBlockListe instead of the file system.
        InsertBlock = InsertBlock(String.Empty, blkname, insertpoint, faktorX, faktorY, faktorZ, rotation)
    End Function

    ''' <summary>
    ''' Einfügen eines Blocks ohne Attribute und mit Einfügeparameter
    ''' </summary>
    ''' <param name="folder"></param>
    ''' <param name="blkname">Name des Blocks.</param>
    ''' <param name="insertpoint">Einfügepunkt in 3D-Doppelkoordinaten.</param>
    ''' <param name="faktorX">Einfügefaktor bezogen auf die X-Achse.</param>
    ''' <param name="faktorY">Einfügefaktor bezogen auf die Y-Achse.</param>
    ''' <param name="faktorZ">Einfügefaktor bezogen auf die Z-Achse.</param>
    ''' <param name="rotation">Drehwinkel in Radianten.</param>
    ''' <returns>True, wenn Einfügen nicht erfolgreich ist.</returns>
    ''' <remarks></remarks>
    Public Function InsertBlock(folder As String, blkname As String, insertpoint As Double(), ByVal faktorX As Double, ByVal faktorY As Double, faktorZ As Double, rotation As Double) As Boolean
        ' Inserts into model space or paper space, whichever is active, and replaces m_blockRef
        ' with the new reference. The return value is False on success and True when the name
        ' cannot be resolved or AutoCAD rejects the insert.
        Try
            InsertBlock = False
            Dim fileName As String = [String].Empty
            fileName = GetBlockRefName(folder, blkname)
            ' Each axis factor is multiplied by the insert-unit factor. For example, faktorX 0.5
            ' with a factor of 2 inserts at an X scale of 1.0.
            Dim insertfactor As Double = basCommon.VbGetInsFactorByInsUnit()
            If fileName <> [String].Empty Then
                m_fullInsertName = fileName
                ' AcadDoc is queried again for each space access. The new reference belongs to
                ' whichever space is active at that moment.
                If basMain.AcadDoc().ActiveSpace() = AcActiveSpace.acModelSpace Then
                    m_blockRef = basMain.AcadDoc.ModelSpace.InsertBlock(insertpoint, fileName, faktorX * insertfactor, faktorY * insertfactor, faktorZ * insertfactor, rotation)
                Else
                    m_blockRef = basMain.AcadDoc.PaperSpace.InsertBlock(insertpoint, fileName, faktorX * insertfactor, faktorY * insertfactor, faktorZ * insertfactor, rotation)
                End If
            Else
                InsertBlock = True
                Exit Function
            End If
        Catch ex As Exception
            InsertBlock = True
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Inserts the name unchecked at unit scale with no rotation. The insert-unit factor and
    ''' m_fullInsertName are not applied.
    ''' </summary>
    Public Function InsertBlock(blkname As String, insertpoint As Double()) As Boolean
        Try
            InsertBlock = False
            If basMain.AcadDoc().ActiveSpace() = AcActiveSpace.acModelSpace Then
                m_blockRef = basMain.AcadDoc.ModelSpace.InsertBlock(insertpoint, blkname, 1, 1, 1, 0)
            Else
                m_blockRef = basMain.AcadDoc.PaperSpace.InsertBlock(insertpoint, blkname, 1, 1, 1, 0)
            End If
        Catch ex As Exception
            InsertBlock = True
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Swaps the block definition behind the current reference while keeping its owner, insertion
    ''' point, scale and rotation. It returns True if the new name does not resolve or any step
    ''' throws.
    ''' </summary>
    Public Function ChangeBlockRef(folder As String, blkname As String) As Boolean
        ChangeBlockRef = False
        Try
            Dim fileName As String = [String].Empty
            fileName = GetBlockRefName(folder, blkname)
            If fileName <> [String].Empty Then
                Dim insertfactor As Double = basCommon.VbGetInsFactorByInsUnit()
                m_fullInsertName = fileName
                ' The owner found through the late-bound OwnerID32 is the model space, paper space
                ' or block that holds the old reference, so the replacement lands in the same
                ' container.
                Dim ownerBlock As AcadBlock = basCommon.VbObjectIdToObject32(CObj(m_blockRef).OwnerID32)
                ' The existing scale factors are multiplied by the insert-unit factor again. This
                ' produces an unchanged scale only when that factor is 1.
                Dim blockRef_insert As AcadBlockReference = ownerBlock.InsertBlock(m_blockRef.InsertionPoint, fileName, m_blockRef.XScaleFactor * insertfactor, m_blockRef.YScaleFactor * insertfactor, m_blockRef.ZScaleFactor * insertfactor, m_blockRef.Rotation)
                If blockRef_insert IsNot Nothing Then
                    ' The old reference is deleted only after the new one exists. A failed insert
                    ' therefore leaves the drawing and m_blockRef unchanged.
                    m_blockRef.Delete()
                    m_blockRef = blockRef_insert
                End If
            Else
                ChangeBlockRef = True
            End If
        Catch ex As Exception
            ChangeBlockRef = True
        End Try
    End Function


    ''' <summary>
    ''' Löscht den Block
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteBlock() As Boolean
        ' With no reference attached, this does nothing and reports success. m_blockRef keeps
        ' pointing to the deleted object afterwards.
        Try
            If m_blockRef IsNot Nothing Then m_blockRef.Delete()
            DeleteBlock = False
        Catch ex As Exception
            DeleteBlock = True
        End Try
    End Function

    Public Function GetDataBlockTypByEEDType() As Data.DefData.BlockTyp
        Return GetDataBlockTypByEEDType(m_eedType)
    End Function

    Public Function GetDataBlockTypByEEDType(eedType As CXData.EEDType) As Data.DefData.BlockTyp
        ' Stempel maps to BA, Nordpfeil to Nordpfeil and Legende to Legende. Every other EEDType
        ' yields -1, which is cast into the BlockTyp return type.
        GetDataBlockTypByEEDType = -1
        Try
            Select Case eedType
                Case CXData.EEDType.Stempel
                    GetDataBlockTypByEEDType = Data.DefData.BlockTyp.BA
                Case CXData.EEDType.Nordpfeil
                    GetDataBlockTypByEEDType = Data.DefData.BlockTyp.Nordpfeil
                Case CXData.EEDType.Legende
                    GetDataBlockTypByEEDType = Data.DefData.BlockTyp.Legende
            End Select
        Catch ex As Exception
            GetDataBlockTypByEEDType = -1
        End Try
    End Function

    Public Function GetDbName() As Boolean
        Try
            GetDbName = False
            m_dbname = [String].Empty
            ' The cached name is cleared first, so a failed or missing lookup leaves DbName empty.
            ' The dictionary for the block type is keyed by database ID, and m_dbId is looked up
            ' directly.
            Dim keyVals As Dictionary(Of Integer, String) = basMain.Def.GetBlockDictionaryByTypenId(GetDataBlockTypByEEDType(), String.Empty, True)
            If keyVals.ContainsKey(m_dbId) Then m_dbname = keyVals.Item(m_dbId)
        Catch ex As Exception
            GetDbName = True
        End Try
    End Function

    ''' <summary>
    ''' Collects the prompt text of each attribute definition in the block definition named like the
    ''' reference. The first definition wins for repeated tags, and the tag itself replaces an empty
    ''' prompt. Any error returns whatever was collected so far.
    ''' </summary>
    Private Function GetAttribPromptStrings() As Dictionary(Of String, String)
        Dim attribKeyVal As New Dictionary(Of String, String)
        Try
            Dim attdef_block As AcadBlock = basMain.AcadDoc.Blocks.Item(m_blockRef.Name)
            For Each elem As AcadEntity In attdef_block
                If TypeOf elem Is AcadAttribute Then
                    Dim attdef As AcadAttribute = elem
                    If Not attribKeyVal.ContainsKey(attdef.TagString) Then
                        Dim prompt As String = attdef.PromptString
                        If prompt = [String].Empty Then prompt = attdef.TagString
                        attribKeyVal.Add(attdef.TagString, prompt)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

        GetAttribPromptStrings = attribKeyVal
    End Function

    ''' <summary>
    ''' Erstellt aus den attributzuordnungen eine Datatable
    ''' </summary>
    ''' <returns>True bei Fehler</returns>
    ''' <remarks></remarks>
    Public Function ReadAttribDataTable(laytObj As CLayout) As Boolean
        ' Reads attributes without a viewport, so no plan name, scale, coordinate or map tags are
        ' filled.
        Return ReadAttribDataTable(laytObj, Nothing)
    End Function

    Public Function UpdateAttribDataTableByViewport(pvObj As CViewport) As Boolean
        ' Refreshes plan name, scale and coordinate tags from the viewport with no map number and
        ' no label offsets.
        Return UpdateAttribDataTableByViewport(pvObj, UpdateMapNo.WithoutMapNo, 0.0, 0.0, String.Empty)
    End Function

    ''' <summary>
    ''' Applies viewport data to rows of an already read table. mapOption decides which groups are
    ''' touched: All updates everything, WithoutMapNo skips the KARTE&amp;_ and MAP&amp;_ neighbour
    ''' tags, and OnlyMapNo updates only those neighbour tags. Returns True on any exception.
    ''' </summary>
    Public Function UpdateAttribDataTableByViewport(pvObj As CViewport, mapOption As UpdateMapNo, labWidth As Double, labHeight As Double, mapNumber As String) As Boolean

        UpdateAttribDataTableByViewport = False
        Try
            Dim adjacentMapTool = New MapTools
            Dim cornerPoints As List(Of CKoordinate) = Nothing

            ' Corner points and the adjacent-map tool are created lazily, at most once per call,
            ' and shared by every row that needs them.
            If m_attribDt IsNot Nothing Then
                For Each row As DataRow In m_attribDt.Rows
                    Dim tagString As String = row(0).ToString
                    Select Case tagString
                        Case "PLANBEZEICHNUNG", "PLANDESIGNATION"
                            ' Plan name and scale come straight from the viewport object and
                            ' replace any value read from the drawing.
                            If pvObj IsNot Nothing And mapOption <> UpdateMapNo.OnlyMapNo Then row(2) = pvObj.PViewportName
                        Case "MAßSTAB", "SCALE"
                            If pvObj IsNot Nothing And mapOption <> UpdateMapNo.OnlyMapNo Then row(2) = pvObj.Scale.ToString
                        Case "KARTENNR", "MAPNO"
                            ' An empty mapNumber leaves the existing map number untouched.
                            If mapNumber <> [String].Empty And mapOption <> UpdateMapNo.OnlyMapNo Then row(2) = mapNumber
                        Case Else
                            If IsMapAttrib(tagString) Then
                                If pvObj IsNot Nothing AndAlso pvObj.PolylineModel IsNot Nothing AndAlso pvObj.PolylineModel.Polyline IsNot Nothing Then
                                    ' Coordinate tags need a model-space polyline for the
                                    ' viewport. Rows are skipped when the viewport has none.
                                    If Left(tagString, 6) = "KOORD_" Or Left(tagString, 6) = "COORD_" Then
                                        If mapOption <> UpdateMapNo.OnlyMapNo Then
                                            If cornerPoints Is Nothing Then cornerPoints = pvObj.PolylineModel.GetCornerPoints
                                            ' Corner 0 is used as the minimum and corner 2 as the
                                            ' maximum, so at least four corners are required. With
                                            ' fewer, the coordinate rows keep their values.
                                            If cornerPoints.Count > 3 Then
                                                ' The tag is parsed by position. In
                                                ' "KOORD_MINX_3_2", characters 7 to 11 give "MINX_"
                                                ' and the rest gives the format "3_2" for
                                                ' FormatKoordinate.
                                                Dim coordType As String = Mid(tagString, 7, 5)
                                                ' The requested length is longer than the remaining
                                                ' text, so Mid simply returns everything from
                                                ' position 12 onward.
                                                Dim coordFormat As String = Mid(tagString, 12, tagString.Length - 10)
                                                Select Case coordType
                                                    Case "MINX_"
                                                        row(2) = FormatKoordinate(cornerPoints(0).X, coordFormat)
                                                    Case "MINY_"
                                                        row(2) = FormatKoordinate(cornerPoints(0).Y, coordFormat)
                                                    Case "MAXX_"
                                                        row(2) = FormatKoordinate(cornerPoints(2).X, coordFormat)
                                                    Case "MAXY_"
                                                        row(2) = FormatKoordinate(cornerPoints(2).Y, coordFormat)
                                                End Select
                                            End If
                                        End If
                                    Else
                                        ' Neighbour-map tags are filled only for All or OnlyMapNo.
                                        If mapOption = UpdateMapNo.All Or mapOption = UpdateMapNo.OnlyMapNo Then
                                            If Left(tagString, 7) = "KARTE&_" Or Left(tagString, 5) = "MAP&_" Then
                                                If cornerPoints Is Nothing Then cornerPoints = pvObj.PolylineModel.GetCornerPoints
                                                ' The adjacent grid starts at corner 0. Its cell
                                                ' size is the viewport's model extent minus the
                                                ' label width and height, and it follows the
                                                ' viewport angle and the clockwise setting.
                                                If adjacentMapTool.CoordinatesValues Is Nothing Then adjacentMapTool.GenerateAdjacentCoordinates(cornerPoints(0).X, cornerPoints(0).Y, pvObj.WidthModel - labWidth, pvObj.HeightModel - labHeight, pvObj.AngleModel, basCommon.VbGetClockwise())
                                                Dim pt As Integer = tagString.IndexOf("&")
                                                ' The map code is everything from the ampersand
                                                ' onward. For example, "KARTE&_NO" yields "&_NO", so
                                                ' KARTE and MAP variants with the same suffix share
                                                ' one code.
                                                Dim mapcode As String = tagString.Substring(pt)
                                                ' ReadMapInfos follows the class convention of
                                                ' returning False on success. Only then is the
                                                ' adjacent map's name written.
                                                If Not adjacentMapTool.ReadMapInfos(mapcode, True) Then row(2) = adjacentMapTool.GetMapName(pvObj.WidthModel, pvObj.HeightModel, False)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                    End Select
                Next
            End If
            adjacentMapTool = Nothing
            ' Accepting the changes makes viewport-derived values part of the baseline, so
            ' ValidateAttribData does not report them as user edits. This call also runs when
            ' m_attribDt is Nothing, and the resulting exception returns True.
            m_attribDt.AcceptChanges()
        Catch ex As Exception
            UpdateAttribDataTableByViewport = True
        End Try

    End Function


    ''' <summary>
    ''' Identifies attributes that are computed from viewport geometry and therefore left out of the
    ''' data dictionaries. These are KOORD_ or COORD_ tags with a MINX_, MINY_, MAXX_ or MAXY_ part,
    ''' and KARTE&amp;_ or MAP&amp;_ tags.
    ''' </summary>
    Private Function IsMapAttrib(attNm As String) As Boolean
        IsMapAttrib = False
        Try

            ' Only tags longer than nine characters are considered. Shorter tags always return
            ' False.
            If attNm.Length > 9 Then
                Dim prefix = Left(attNm, 6)
                If prefix = "KOORD_" Or prefix = "COORD_" Then
                    Dim coordType As String = Mid(attNm, 7, 5)
                    If coordType = "MAXX_" Or coordType = "MAXY_" Or coordType = "MINX_" Or coordType = "MINY_" Then IsMapAttrib = True
                End If
                If Left(attNm, 7) = "KARTE&_" Or Left(attNm, 5) = "MAP&_" Then IsMapAttrib = True
            End If
        Catch ex As Exception

        End Try
    End Function

    Public Function GetBaSYSAttribData() As Boolean
        ' With both values empty, the plugin may fill the project and municipality rows.
        Return GetBaSYSAttribData(String.Empty, String.Empty)
    End Function


    Public Function GetBaSYSAttribData(baProj As String, baGem As String) As Boolean

        GetBaSYSAttribData = False
        Try
            ' The plugin is consulted only when at least one of the two values is missing. A row
            ' is then overwritten only if its own passed value is empty.
            If baProj = String.Empty Or baGem = String.Empty Then
                If basMain.Config.BaSYSAppPath <> String.Empty And basMain.Config.BaSYSVersion = "1" Then
                    Dim pluginPath As String = IO.Path.Combine(basMain.Config.BaSYSAppPath, "PMplusBaSYSInfo.dll")
                    If IO.File.Exists(pluginPath) Then
                        ' The plugin is loaded from the configured BaSYS path, and only when
                        ' BaSYSVersion is "1" and the DLL exists. Its type is created by name and
                        ' called late-bound, so GetBaSYSInfo is resolved at run time.
                        Dim baSYSInfoSrv = System.Reflection.Assembly.LoadFrom(pluginPath)
                        Dim bsTyp = baSYSInfoSrv.CreateInstance("Belnotor.Applications.PMplus.BaSYSInfo.Interface")
                        Dim bahVals As Dictionary(Of String, String) = bsTyp.GetBaSYSInfo()
                        For Each row As DataRow In m_attribDt.Rows
                            Select Case row(0).ToString
                                Case "BA_PROJEKT", "BA_PROJECT"
                                    If baProj = [String].Empty Then
                                        ' The plugin dictionary uses the German keys for both the
                                        ' German and the English tag names.
                                        If bahVals.ContainsKey("BA_PROJEKT") Then row(2) = bahVals("BA_PROJEKT")
                                    End If
                                Case "BA_GEMEINDE", "BA_MUNICIPALITY"
                                    If baGem = [String].Empty Then
                                        If bahVals.ContainsKey("BA_GEMEINDE") Then row(2) = bahVals("BA_GEMEINDE")
                                    End If
                            End Select
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            GetBaSYSAttribData = True
        End Try

    End Function

    ''' <summary>
    ''' Erstellt aus den attributzuordnungen eine Datatable
    ''' </summary>
    ''' <returns>True bei Fehler</returns>
    ''' <remarks></remarks>
    Public Function ReadAttribDataTable(laytObj As CLayout, pvObj As CViewport) As Boolean
        ' Reads attributes and, when a viewport is given, applies plan name, scale and coordinate
        ' data without map numbers.
        Return ReadAttribDataTable(laytObj, pvObj, UpdateMapNo.WithoutMapNo, 0.0, 0.0, String.Empty)
    End Function

    ''' <summary>
    ''' Rebuilds m_attribDt from the live attributes and then optionally applies viewport data. It
    ''' returns True on error, or the result of UpdateAttribDataTableByViewport when a viewport is
    ''' given. Any previous table and its pending edits are discarded.
    ''' </summary>
    Public Function ReadAttribDataTable(laytObj As CLayout, pvObj As CViewport, mapOption As UpdateMapNo, labWidth As Double, labHeight As Double, mapNumber As String) As Boolean

        Try
            ' The layout must be set before the loop, because the LAYOUT tag reads
            ' m_layoutObj.Layout.Name.
            m_layoutObj = laytObj

            'Fügt die Attributbeschriftung hinzu
            Dim attribKeyVals As New Dictionary(Of String, String)
            ' Maps tag to prompt from the block definition. These become the human-readable field
            ' column.
            attribKeyVals = GetAttribPromptStrings()

            ' Clearing the table first means the check below always creates a fresh table with the
            ' three string columns.
            m_attribDt = Nothing
            'Prüft ob eine Attributzuordnungstabelle existiert
            If m_attribDt Is Nothing Then
                m_attribDt = New DataTable("blockattrib")
                Dim DtCl As DataColumn
                DtCl = New DataColumn("attribute")
                DtCl.DataType = System.Type.GetType("System.String")
                m_attribDt.Columns.Add(DtCl)
                DtCl = New DataColumn("field")
                DtCl.DataType = System.Type.GetType("System.String")
                m_attribDt.Columns.Add(DtCl)
                DtCl = New DataColumn("value")
                DtCl.DataType = System.Type.GetType("System.String")
                m_attribDt.Columns.Add(DtCl)
            End If

            'attribute m_blockRef with values
            Dim attTag As String
            Dim attVal As String
            Dim attPrompt As String
            ' Throws when no reference is attached, and the method then returns True.
            Dim atti As Object = m_blockRef.GetAttributes()
            ' Loaded but not consulted anywhere below.
            Dim attributesOptios As Dictionary(Of String, String) = basMain.Def.SelectOptionAttributeDictionary(basMain.Def.Optionen)
            If attributesOptios Is Nothing Then
                attributesOptios = New Dictionary(Of String, String)
            End If


            Dim bAzBaDefined As Boolean = False
            Dim baProj As String = String.Empty
            Dim baGem As String = String.Empty
            Dim attributeNames = New List(Of String)

            ' Tags are de-duplicated case-insensitively, so only the first attribute among "Datum"
            ' and "DATUM" gets a row.
            For attIdx As Integer = LBound(atti) To UBound(atti)
                attTag = atti(attIdx).TagString
                If Not attributeNames.Contains(attTag.ToUpper()) Then
                    attributeNames.Add(attTag.ToUpper())
                    attVal = atti(attIdx).TextString

                    Dim newRow = m_attribDt.NewRow
                    newRow(0) = attTag
                    If attribKeyVals.ContainsKey(attTag) Then attPrompt = attribKeyVals.Item(attTag) Else attPrompt = String.Empty
                    ' Falls back to the tag when the block definition has no prompt for it.
                    If attPrompt <> String.Empty Then newRow(1) = attPrompt Else newRow(1) = attTag
                    newRow(2) = ""
                    Select Case attTag
                        ' Runtime tags are computed rather than read. USER, date and time,
                        ' drawing, file and layout are refreshed on every read. The _ERSTELLUNG
                        ' and _CREATION variants are filled only while the attribute is still
                        ' empty, so they keep their first value.
                        Case "USER", "DATUM", "DATE", "DATUM_UHRZEIT", "DATE_TIME", "UHRZEIT", "TIME", "USER_ERSTELLUNG", "USER_CREATION", "DATUM_ERSTELLUNG", "DATE_CREATION", "DATUM_UHRZEIT_ERSTELLUNG", "DATE_TIME_CREATION", "UHRZEIT_ERSTELLUNG", "TIME_CREATION", "ZEICHNUNG", "DRAWING", "DATEI", "FILE", "LAYOUT"
                            Select Case attTag
                                Case "USER"
                                    newRow(2) = Environment.UserName
                                Case "DATUM", "DATE"
                                    ' Dates use the configured Datumsformat option, and times
                                    ' always use the 24-hour HH:mm pattern.
                                    newRow(2) = Date.Now.ToString(basMain.Def.Optionen.Datumsformat)
                                Case "DATUM_UHRZEIT", "DATE_TIME"
                                    newRow(2) = Date.Now.ToString(basMain.Def.Optionen.Datumsformat) & " " & Date.Now.ToString("HH:mm")
                                Case "UHRZEIT", "TIME"
                                    newRow(2) = Date.Now.ToString("HH:mm")
                                Case "USER_ERSTELLUNG", "USER_CREATION"
                                    If attVal = String.Empty Then newRow(2) = Environment.UserName
                                Case "DATUM_ERSTELLUNG", "DATE_CREATION"
                                    If attVal = String.Empty Then newRow(2) = Date.Now.ToString(basMain.Def.Optionen.Datumsformat)
                                Case "DATUM_UHRZEIT_ERSTELLUNG", "DATE_TIME_CREATION"
                                    If attVal = String.Empty Then newRow(2) = Date.Now.ToString(basMain.Def.Optionen.Datumsformat) & " " & Date.Now.ToString("HH:mm")
                                Case "UHRZEIT_ERSTELLUNG", "TIME_CREATION"
                                    If attVal = String.Empty Then newRow(2) = Date.Now.ToString("HH:mm")
                                Case "ZEICHNUNG", "DRAWING"
                                    ' Strips the last four characters, which removes the
                                    ' extension. For example, "Plan.dwg" becomes "Plan".
                                    newRow(2) = Left(basMain.AcadDoc.Name, Len(basMain.AcadDoc.Name) - 4)
                                Case "DATEI", "FILE"
                                    newRow(2) = basMain.AcadDoc.Path & "\" & basMain.AcadDoc.Name
                                Case "LAYOUT"
                                    newRow(2) = m_layoutObj.Layout.Name
                            End Select
                    End Select

                    ' Any tag still without a computed value keeps its current drawing value.
                    If newRow(2) = "" And attVal <> String.Empty Then
                        newRow(2) = attVal
                    End If
                    'Initiale Attributzuordnung zumm PMplus-Basys-Modul
                    If attTag = "BA_PROJEKT" OrElse attTag = "BA_PROJECT" Then
                        ' BA_ values found in the block are remembered so the plugin only fills
                        ' the ones that are empty.
                        baProj = attVal
                        bAzBaDefined = True
                    ElseIf attTag = "BA_GEMEINDE" OrElse attTag = "BA_MUNICIPALITY" Then
                        baGem = attVal
                        bAzBaDefined = True
                    End If

                    m_attribDt.Rows.Add(newRow)
                End If


            Next 'For attIdx As Integer = LBound(atti) To UBound(atti)

            ' The plugin runs before AcceptChanges, so its values are part of the baseline and do
            ' not count as edits.
            If bAzBaDefined Then
                'Initiale Attributzuordnung zumm PMplus-Basys-Modul
                GetBaSYSAttribData(baProj, baGem)
            End If

            ' This marks the freshly read values as unchanged. Only edits made afterwards show up
            ' in ValidateAttribData.
            m_attribDt.AcceptChanges()

            'Wenn ein Viewport übergeben wird, so werden die zugehörigen Werte
            'ausgelesen und an die Datatable angefügt
            ReadAttribDataTable = False
            ' Without a viewport, the read succeeds with False.
            If pvObj IsNot Nothing Then
                ReadAttribDataTable = UpdateAttribDataTableByViewport(pvObj, mapOption, labWidth, labHeight, mapNumber)
            End If
        Catch ex As Exception
            ReadAttribDataTable = True
        End Try
    End Function

    ''' <summary>
    ''' Formats a coordinate according to a tag suffix "start_decimals" or just "decimals". For
    ''' example, 5423123.456 with "3_2" formats as "5423123.46" and then drops the first two
    ''' characters to give "23123.46". With "2", nothing is dropped.
    ''' </summary>
    Private Function FormatKoordinate(value As Double, format As String) As String

        FormatKoordinate = value.ToString
        Try
            ' InStr is one-based, so trenner is the position of the underscore and the text before
            ' it is the start position.
            Dim trenner As Integer = InStr(format, "_")
            Dim startpos As Integer = 1
            Dim anzNach As Integer = 2

            If trenner > 0 Then
                startpos = Convert.ToInt32(format.Substring(0, trenner - 1))
                anzNach = Convert.ToInt32(format.Substring(trenner))
            Else
                startpos = 1
                anzNach = Convert.ToInt32(format)
            End If

            ' Builds a pattern with anzNach decimal places. For example, 2 gives "0.00", and 0
            ' gives "0." with no decimals.
            Dim formatStr As String = "0."
            For i As Integer = 1 To anzNach
                formatStr = formatStr & "0"
            Next
            FormatKoordinate = value.ToString(formatStr)
            ' An unparsable format or a start position past the end falls back to the plain
            ' ToString value.
            FormatKoordinate = FormatKoordinate.Substring(startpos - 1)
        Catch ex As Exception
            FormatKoordinate = value.ToString
        End Try
    End Function

    ''' <summary>
    ''' Prüfung ob die Attributzuordnung gültig ist
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ValidateAttribData(ByRef isChange As Boolean) As Boolean

        ' The return value signals only errors, for example no table yet. The answer is in
        ' isChange, which is True when rows changed since the last AcceptChanges.
        ValidateAttribData = False
        Try
            'Prüfung ob eine Wertezuweisung erfolgen kann
            If m_attribDt.GetChanges Is Nothing Then
                isChange = False
            Else
                isChange = True
            End If
        Catch ex As Exception
            ValidateAttribData = True
        End Try

    End Function

    ''' <summary>
    ''' Speichert die Attributdaten in den Block
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveAttribData() As Boolean
        SaveAttribData = False
        Try
            Dim attribValDictionary As New Dictionary(Of String, String)
            Dim dr As DataRow
            ' Duplicate tags in the table would make Add throw, which returns True. Tables built
            ' by ReadAttribDataTable hold each tag only once.
            For Each dr In m_attribDt.Rows
                attribValDictionary.Add(dr(0).ToString, dr(2).ToString)
            Next

            Dim atti As Object = m_blockRef.GetAttributes()
            For attIdx As Integer = LBound(atti) To UBound(atti)
                Dim attTag As String = atti(attIdx).TagString
                ' Matching is case-sensitive, and every attribute carrying a matching tag receives
                ' the value. Attributes without a row are left unchanged.
                If attribValDictionary.ContainsKey(attTag) Then atti(attIdx).TextString = attribValDictionary.Item(attTag)
            Next
        Catch ex As Exception
            SaveAttribData = True
        End Try
    End Function

    ''' <summary>
    ''' Wert eines Attributs anhand des Namens abfragen oder einstellen.
    ''' </summary>
    ''' <param name="attribName">Name des Attributs, dessen Wert abgefragt oder eingestellt werden soll.</param>
    ''' <param name="attribUpdate">Wert gibt an, of ein Setzen angestrebt ist.</param>
    ''' <param name="attribValue">Abzufragender oder einzustellender Attributwert.</param>
    ''' <param name="attribExists">Wird auf True gesetzt, wenn Attribut existiert</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ChangeAttributeValueByName(attribName As String, attribUpdate As Boolean, ByRef attribValue As String, ByRef attribExists As Boolean) As Boolean
        ' Reads and optionally writes a live attribute, bypassing the table. attribValue is
        ' in-and-out: it passes the new value in and returns the previous value. If several
        ' attributes share the tag, each is updated and the previous value of the last one is
        ' returned. A missing reference leaves attribExists False.
        ChangeAttributeValueByName = False
        Try
            attribExists = False
            If m_blockRef IsNot Nothing Then

                ' The incoming value is copied before attribValue is overwritten with the current
                ' text.
                Dim newVal As String = attribValue
                Dim atti As Object = m_blockRef.GetAttributes()
                For attIdx As Integer = LBound(atti) To UBound(atti)
                    Dim attTag As String = atti(attIdx).TagString
                    If attribName = attTag Then
                        attribExists = True
                        attribValue = atti(attIdx).TextString
                        If attribUpdate Then atti(attIdx).TextString = newVal
                    End If
                Next
            End If
        Catch ex As Exception
            ChangeAttributeValueByName = True
        End Try
    End Function

    ''' <summary>
    ''' Returns tag and value straight from the drawing, skipping computed map attributes. The first
    ''' attribute wins for repeated tags, and the result is Nothing if reading fails, for example
    ''' without a reference.
    ''' </summary>
    Public Function GetAttributeDataDictionary() As Dictionary(Of String, String)
        GetAttributeDataDictionary = New Dictionary(Of String, String)
        Try
            Dim atti As Object = m_blockRef.GetAttributes()
            For attIdx As Integer = LBound(atti) To UBound(atti)
                Dim attTag As String = atti(attIdx).TagString
                If Not GetAttributeDataDictionary.ContainsKey(attTag) AndAlso Not IsMapAttrib(attTag) Then
                    Dim attValue As String = atti(attIdx).TextString
                    GetAttributeDataDictionary.Add(attTag, attValue)
                End If
            Next
        Catch ex As Exception
            GetAttributeDataDictionary = Nothing
        End Try
    End Function

    Public Function GetAttributeDataTableDictionary() As Dictionary(Of String, String)
        ' Same filtering as GetAttributeDataDictionary, but it reads the edited value column of
        ' the table. It returns Nothing when no table has been read.
        GetAttributeDataTableDictionary = New Dictionary(Of String, String)
        Try
            For Each dr As DataRow In m_attribDt.Rows
                Dim attTag As String = dr(0).ToString
                If Not GetAttributeDataTableDictionary.ContainsKey(attTag) AndAlso Not IsMapAttrib(attTag) Then
                    Dim attValue As String = dr(2).ToString
                    GetAttributeDataTableDictionary.Add(attTag, attValue)
                End If
            Next
        Catch ex As Exception
            GetAttributeDataTableDictionary = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Copies values for matching tags into the table. Tags absent from the dictionary keep their
    ''' values.
    ''' </summary>
    Public Function SetAttributeDataTableByDictionary(attribVals As Dictionary(Of String, String)) As Boolean
        SetAttributeDataTableByDictionary = False
        Try
            For Each dr As DataRow In m_attribDt.Rows
                Dim attTag As String = dr(0).ToString
                If attribVals.ContainsKey(attTag) Then
                    dr(2) = attribVals.Item(attTag)
                End If
            Next
            ' Accepting makes these assignments the new baseline, so ValidateAttribData does not
            ' report them as changes.
            m_attribDt.AcceptChanges()
        Catch ex As Exception
            SetAttributeDataTableByDictionary = True
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Löst die Blockreferenz auf
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ExplodeBlockReference() As Dictionary(Of String, String)
        ' Keys are entity handles compared case-insensitively, and values are the AutoCAD object
        ' names of the entities returned by Explode. Without a reference the map is empty, and any
        ' failure returns Nothing.
        ExplodeBlockReference = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Try
            If Not IsNothing(m_blockRef) Then
                ' Explode returns a variant array of the created entities, which is enumerated
                ' late-bound.
                Dim objectScollections As Object = m_blockRef.Explode
                For Each xobject As AcadEntity In objectScollections
                    ExplodeBlockReference.Add(xobject.Handle, xobject.ObjectName)
                Next
            End If
        Catch ex As Exception
            ExplodeBlockReference = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Gibt den Ausrichtungsparameter des Einfügepunktes bezogen auf das Einfügeobjekt zurück.
    ''' </summary>
    ''' <returns>Zurückgegebenen wird rechts oder links, unten, mittig oder oben</returns>
    ''' <remarks></remarks>
    Public Function GetInsertAligment() As AcAlignment
        ' Classifies where the insertion point lies within the reference's bounding box. Each axis
        ' is assigned to its minimum, centre or maximum, whichever is nearest, and the two choices
        ' are combined into a text-style alignment. Without a reference it returns MiddleCenter.
        Dim insertAligment As AcAlignment = AcAlignment.acAlignmentMiddleCenter
        If Not IsNothing(m_blockRef) Then

            Dim Lowerleft As New CKoordinate(0.0, 0.0, 0.0)
            Dim UpperRight As New CKoordinate(0.0, 0.0, 0.0)
            m_blockRef.GetBoundingBox(Lowerleft.Point, UpperRight.Point)

            Dim insertpoint As New CKoordinate(m_blockRef.InsertionPoint(0), m_blockRef.InsertionPoint(1), m_blockRef.InsertionPoint(2))
            Dim middlepoint As New CKoordinate((Lowerleft.X + UpperRight.X) * 0.5, (Lowerleft.Y + UpperRight.Y) * 0.5, (Lowerleft.Z + UpperRight.Z) * 0.5)

            Dim fX As Integer = 0
            Dim fY As Integer = 0

            Dim smdX As Double = 0.0
            ' Each replacement needs a strictly smaller distance, so ties favour the centre, then
            ' the minimum. For example, a box from (0,0) to (10,4) with the insertion point at
            ' (0,0) has centre distances of 5 and 2 but minimum distances of 0, so fX and fY
            ' become -1 and the result is BottomLeft.
            Dim iX As Double = Math.Abs(insertpoint.X - middlepoint.X)
            smdX = Math.Abs(insertpoint.X - Lowerleft.X)
            If smdX < iX Then fX = -1 : iX = smdX
            smdX = Math.Abs(insertpoint.X - UpperRight.X)
            If smdX < iX Then fX = 1
            Dim iY As Double = Math.Abs(insertpoint.Y - middlepoint.Y)
            smdX = Math.Abs(insertpoint.Y - Lowerleft.Y)
            If smdX < iY Then fY = -1 : iY = smdX
            smdX = Math.Abs(insertpoint.Y - UpperRight.Y)
            If smdX < iY Then fY = 1

            ' -1, 0 and 1 stand for left, centre and right in X and for bottom, middle and top in
            ' Y.
            If fX = -1 Then
                If fY = -1 Then insertAligment = AcAlignment.acAlignmentBottomLeft
                If fY = 0 Then insertAligment = AcAlignment.acAlignmentMiddleLeft
                If fY = 1 Then insertAligment = AcAlignment.acAlignmentTopLeft
            ElseIf fX = 0 Then
                If fY = -1 Then insertAligment = AcAlignment.acAlignmentBottomCenter
                If fY = 0 Then insertAligment = AcAlignment.acAlignmentMiddleCenter
                If fY = 1 Then insertAligment = AcAlignment.acAlignmentTopCenter
            Else
                If fY = -1 Then insertAligment = AcAlignment.acAlignmentBottomRight
                If fY = 0 Then insertAligment = AcAlignment.acAlignmentMiddleRight
                If fY = 1 Then insertAligment = AcAlignment.acAlignmentTopRight
            End If
        End If
        Return insertAligment
    End Function

    ''' <summary>
    ''' Selects which viewport-derived rows UpdateAttribDataTableByViewport refreshes. All updates
    ''' everything, WithoutMapNo skips the neighbour-map tags, and OnlyMapNo updates only the
    ''' neighbour-map tags.
    ''' </summary>
    Public Enum UpdateMapNo
        All
        WithoutMapNo
        OnlyMapNo
    End Enum

End Class
