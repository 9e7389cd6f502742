' Two controller classes sit between modal dialogs and application data. CfrmBlockSelection lists
' the blocks of one type from the definition dataset, filters them by the search text and
' preselects the current block. It shows a WMF preview from the data folder and records the chosen
' block id. CfrmDataConnection builds a data source → server → database → table tree from a
' configuration dictionary, filtered by table name, and returns the configuration list behind a
' chosen table node. In both classes the constructor creates the form and gives it a reference
' back to the controller, and OpenForm then fills the view before showing it modally.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Common.Resource

Public Class CfrmBlockSelection

    ''' <summary>
    ''' Single form instance created in the constructor and used by every other method of this
    ''' controller.
    ''' </summary>
    Private mfrmBlkSelection As frmBlockSelection

    Public Sub New(ByVal blocktype As Integer, ByVal currentBlockId As Integer)
        On Error GoTo L0

        m_blockType = blocktype
        ' Stored before the form exists so that FillData can preselect this block; -1 means no
        ' block.
        m_selectedBlockId = currentBlockId

        mfrmBlkSelection = New frmBlockSelection

        ' Back-reference so the form can reach this controller.
        mfrmBlkSelection.m_cfrmBlockSelection = Me

        Exit Sub
L0:
        Call MsgBox("Fehler beim Formularaufbau!", MsgBoxStyle.Critical, AppTitle)
    End Sub
    ''' <summary>
    ''' Opens Form for further decisions
    ''' </summary>
    Public Function OpenForm() As Boolean
        On Error GoTo L0

        ' The list must be filled before ShowDialog, which blocks until the form closes;
        ' afterwards SelectedBlockId holds the result.
        Call FillData()
        mfrmBlkSelection.ShowDialog()
        Exit Function
L0:
    End Function
    Public Function ClosedForm() As Boolean
        On Error GoTo L0

        mfrmBlkSelection.Close()
        Exit Function
L0:
        Call MsgBox("Fehler beim Schließen des Formulars!", MsgBoxStyle.Critical, AppTitle)
    End Function

    Public Function SelectBlockId() As Boolean
        Try
            ' Only the first selected item counts; its Name is parsed back into a block id.
            If mfrmBlkSelection.lstBlocks.SelectedItems.Count > 0 Then
                Dim selItemName As String = mfrmBlkSelection.lstBlocks.SelectedItems(0).Name.ToString
                m_selectedBlockId = GetBlockIdByItemName(selItemName)
            Else
                ' Nothing selected is stored as -1, the same as the field default.
                m_selectedBlockId = -1
            End If
            mfrmBlkSelection.Close()
        Catch ex As Exception
            ' The result stays False unless an exception occurs.
            Return True
        End Try
    End Function
    Public Function SetResValuesbyBlockType() As Boolean
        Try
            Dim frmTxt, blkTxt, itemTxt As String
            Dim restext As New Resource(Config.Language)

            frmTxt = String.Empty
            blkTxt = String.Empty
            itemTxt = String.Empty

            ' Only types 2, 4 and 7 have their own texts; for any other type frmTxt and blkTxt
            ' stay empty, and the title and first header are left unchanged.
            Select Case m_blockType
                Case 2 'Single Block
                    frmTxt = restext.GetResStringValue(3501) 'Blockauswahl
                    blkTxt = restext.GetResStringValue(3502) 'Wähle den Block:
                Case 4 'Column Block
                    frmTxt = restext.GetResStringValue(3503) 'Spaltenblockauswahl
                    blkTxt = restext.GetResStringValue(3504) 'Wähle den Spaltenblock:
                Case 7 'Multi Block
                    frmTxt = restext.GetResStringValue(3505) 'Mehrfachblockauswahl
                    blkTxt = restext.GetResStringValue(3506) 'Wähle den Mehrfachblock:
            End Select
            ' The column 1 header text does not depend on the block type.
            itemTxt = restext.GetResStringValue(3507) 'Bezeichnung

            ' Empty resource texts are skipped so that the designer texts remain.
            If frmTxt <> String.Empty Then
                mfrmBlkSelection.Text = frmTxt
            End If

            If blkTxt <> String.Empty Then
                mfrmBlkSelection.lblBloecke.Text = blkTxt
                ' Column 0 header and the label share the same text.
                mfrmBlkSelection.lstBlocks.Columns.Item(0).Text = blkTxt
            End If

            If itemTxt <> String.Empty Then
                mfrmBlkSelection.lstBlocks.Columns.Item(1).Text = itemTxt
            End If

            restext = Nothing
        Catch ex As Exception
            Return True
        End Try
    End Function
    Public Property BlockType() As Integer
        Get
            Return m_blockType
        End Get
        Set(ByVal nvalue As Integer)
            m_blockType = nvalue
        End Set
    End Property
    Public Property SelectedBlockId() As Integer
        Get
            Return m_selectedBlockId
        End Get
        Set(ByVal nvalue As Integer)
            m_selectedBlockId = nvalue
        End Set
    End Property
    ''' <summary>
    ''' Fills viewdata
    ''' </summary>
    ''' <returns>True if on error, otherwise False</returns>
    Public Function FillData() As Boolean
        Try
            ' OK stays disabled until the list has at least one entry.
            mfrmBlkSelection.cmdOK.Enabled = False

            'Values to set
            Dim searchTxt As String = mfrmBlkSelection.txtFind.Text
            Dim ckTxt As Boolean = False
            Dim configData As Dictionary(Of Integer, List(Of String)) = New Dictionary(Of Integer, List(Of String))

            mfrmBlkSelection.lstBlocks.Items.Clear()

            ' Element 1 of the type entry is the path group; only its last folder name is used
            ' below the data folder.
            Dim blkTyp As String() = basMain.Def.GetTypenDictionary.Item(m_blockType)
            'first element: description, second element: path group, e.g. Flexoeinsaetze
            m_filePath = IO.Path.Combine(basMain.Config.Daten, Utils.GetLastFolderName(blkTyp(1)))

            For Each row As Data.PMplusDefDs.BloeckeRow In basMain.Def.DefDs.Bloecke
                ' An empty search matches every row; otherwise the match is a case-insensitive
                ' substring test on Bezeichnung, so "flex" matches "Flexoeinsatz".
                If searchTxt = String.Empty Then
                    ckTxt = True
                Else
                    ckTxt = False
                    If UCase(row.Bezeichnung).Contains(UCase(searchTxt)) Then
                        ckTxt = True
                    End If
                End If

                If ckTxt = True Then
                    If row.TypenId = m_blockType Then
                        Dim configList As List(Of String) = New List(Of String)
                        configList.Add(row.Bezeichnung)
                        configList.Add(row.Block) 'CADBlock, e.g. FLS0
                        ' Keyed by BlockId; a duplicate id makes Dictionary.Add throw, which ends
                        ' the method with True and leaves the list empty.
                        configData.Add(row.BlockId, configList)
                    End If
                End If
            Next

            ' Items are read back later through their Name, which GetBlockIdByItemName expects to
            ' start with the block id followed by "#".
            mfrmBlkSelection.lstBlocks.DataSourceVisualization(configData, 0)

            ' Without a selection, the first item is selected as a fallback, and then any item
            ' whose id equals m_selectedBlockId is selected as well.
            If mfrmBlkSelection.lstBlocks.SelectedItems.Count = 0 Then
                If mfrmBlkSelection.lstBlocks.Items.Count > 0 Then
                    mfrmBlkSelection.lstBlocks.Items(0).Selected = True
                    mfrmBlkSelection.cmdOK.Enabled = True
                    For Each itm As ListViewItem In mfrmBlkSelection.lstBlocks.Items
                        Dim selItemName As String = itm.Name.ToString
                        If GetBlockIdByItemName(selItemName) = m_selectedBlockId Then
                            itm.Selected = True
                        End If
                    Next
                Else
                    'no entries, delete picture
                    mfrmBlkSelection.picBlock.Image = Nothing
                End If
            Else
                ' A selection already exists, so the preview is loaded directly.
                Call ShowWmfFile()
            End If

        Catch ex As Exception
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Defaults to 2, the single block case in SetResValuesbyBlockType.
    ''' </summary>
    Private m_blockType As Integer = 2

    Private m_filePath As String = String.Empty

    ''' <summary>
    ''' -1 stands for "no block selected".
    ''' </summary>
    Private m_selectedBlockId As Integer = -1

    Private Function GetBlockIdByItemName(itemName As String) As Integer
        Dim blkId As Integer = -1
        Try
            ' For a name like "12#FLS0", IndexOf gives 2 and Substring(0, 2) gives "12", so the id
            ' is 12. Without "#", IndexOf is -1 and Substring throws; a non-numeric prefix fails
            ' in ToInt32; both cases yield -1.
            Dim indHash As Integer = itemName.IndexOf("#")
            blkId = Convert.ToInt32(itemName.Substring(0, indHash))
        Catch ex As Exception
            blkId = -1
        End Try
        Return blkId
    End Function
    ''' <summary>
    ''' Shows WMF-Files
    ''' </summary>
    ''' <returns>True if on error, otherwise False</returns>
    Public Function ShowWmfFile() As Boolean
        Try
            ' The previous image is kept so it can be disposed after the picture box has a new
            ' one; Image.FromFile holds the file open until disposal.
            Dim oldImage As Image = mfrmBlkSelection.picBlock.Image
            If mfrmBlkSelection.lstBlocks.SelectedItems.Count > 0 Then
                ' The preview file is named after the second column (the CAD block), e.g.
                ' m_filePath\FLS0.wmf.
                Dim fileName As String = IO.Path.Combine(m_filePath, mfrmBlkSelection.lstBlocks.SelectedItems(0).SubItems(1).Text & ".wmf")

                ' A missing file clears the preview instead of raising an exception.
                If Not IO.File.Exists(fileName) Then
                    mfrmBlkSelection.picBlock.Image = Nothing
                Else
                    mfrmBlkSelection.picBlock.Image = Image.FromFile(fileName)
                End If
            Else
                mfrmBlkSelection.picBlock.Image = Nothing
            End If
            ' Disposed only after replacement, so the picture box never shows a disposed image.
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Catch ex As Exception
            Return True
        End Try
    End Function
End Class
'
Public Class CfrmDataConnection

    ''' <summary>
    ''' Single form instance created in the constructor and used by the other methods.
    ''' </summary>
    Private mfrmDataConnection As frmDataConnection
    Public Sub New()

        On Error GoTo L0

        mfrmDataConnection = New frmDataConnection
        mfrmDataConnection.m_cfrmDataConnection = Me

        Exit Sub
L0:
        Call MsgBox(ErrorToString(), MsgBoxStyle.OkOnly)
    End Sub
    ''' <summary>
    ''' Get own Ressources and pass text values to form
    ''' </summary>
    Public Function OpenForm(ByVal configData As Dictionary(Of Integer, List(Of String))) As Boolean
        Try
            ' Resource texts are set first, because the tree tooltips copy the label texts.
            basRessourcen.GetFormResStrings(mfrmDataConnection)
            m_configData = configData
            ' Returns True if building the tree failed, but the dialog is still shown.
            OpenForm = FillConnectionData()
            'show dialog
            m_selectedConfig = Nothing
            mfrmDataConnection.ShowDialog()
        Catch ex As Exception
            OpenForm = True
            Call MsgBox(ErrorToString(), MsgBoxStyle.OkOnly)
        End Try

    End Function
    ''' <summary>
    ''' Closes form
    ''' </summary>
    Public Function CloseForm(ByVal selItem As Boolean) As Boolean
        Try
            If selItem = True Then
                ' Node names are a level letter plus a config id, e.g. "T5" → Substring(1) = "5" →
                ' key 5. A reused table node keeps the id of the config that first created it.
                Dim configId As Integer = Convert.ToInt32(mfrmDataConnection.trvConnection.SelectedNode.Name.Substring(1))
                m_selectedConfig = m_configData.Item(configId)
            End If
            mfrmDataConnection.Close()
        Catch ex As Exception
            Return True
        End Try
    End Function
    Public ReadOnly Property SelectedConfig As List(Of String)
        Get
            Return m_selectedConfig
        End Get
    End Property
    Public Function UpdateViewConnectionData() As Boolean
        ' Rebuilds the tree from scratch, e.g. after the search text changes; the existing config
        ' data is reused.
        Me.mfrmDataConnection.trvConnection.Nodes.Clear()
        UpdateViewConnectionData = Me.FillConnectionData
    End Function

    Private m_configData As Dictionary(Of Integer, List(Of String))

    Private m_selectedConfig As List(Of String)

    '========================================================================================
    Private m_existNode As TreeNode = Nothing

    '''<summary>
    ''' Fills connection tree view
    ''' </summary>
    Private Function FillConnectionData() As Boolean
        Try
            Dim configid As Integer
            Dim treeNd1 As TreeNode
            Dim dataSrc, srv, db, table As String

            'suchtext 
            'existiert ein knoten
            'ja, pflege ihn ein
            'nein, lege ihn an
            Dim ckTxt As Boolean = False
            For Each configid In m_configData.Keys
                Dim configList As List(Of String) = m_configData.Item(configid)

                ' Each list must hold at least four entries: data source, server, database and
                ' table. Fewer entries throw and stop the whole fill with True.
                dataSrc = configList(0)
                srv = configList(1)
                db = configList(2)
                table = configList(3)

                'DataSrc Node
                'suche nach Datasrc
                ckTxt = True
                ' Only the table name is filtered, case-insensitively; a configuration that does
                ' not match adds no nodes at any level.
                If Me.mfrmDataConnection.txtFind.Text <> String.Empty Then
                    'does not contain text in table
                    If table.ToUpper.Contains(mfrmDataConnection.txtFind.Text.ToUpper) = False Then
                        ckTxt = False
                    End If
                End If

                'datasrc eintragen
                If ckTxt = True Then
                    ' Data sources are searched in the whole tree, and GetNodeByName resets
                    ' m_existNode itself. Lower levels search only below the current node, so
                    ' equal server names under different data sources get separate nodes.
                    Me.GetNodeByName(dataSrc, "D")
                    If Me.m_existNode Is Nothing Then
                        ' Keys carry the level letter (D, S, B, T) plus the config id; image
                        ' indexes 1–4 follow the same levels.
                        treeNd1 = Me.mfrmDataConnection.trvConnection.Nodes.Add("D" & configid.ToString, dataSrc, 1)
                    Else
                        treeNd1 = Me.m_existNode
                    End If

                    ' Intermediate levels are greyed; only table nodes keep the default color.
                    treeNd1.ForeColor = SystemColors.InactiveCaptionText
                    treeNd1.ToolTipText = mfrmDataConnection.lblDatasource.Text

                    'server eintragen
                    If srv <> String.Empty Then
                        Me.m_existNode = Nothing
                        Me.SearchRecursive(treeNd1, srv, "S")
                        If Me.m_existNode Is Nothing Then
                            treeNd1 = treeNd1.Nodes.Add("S" & configid.ToString, srv, 2)
                        Else
                            treeNd1 = Me.m_existNode
                        End If

                        treeNd1.ForeColor = SystemColors.InactiveCaptionText
                        treeNd1.ToolTipText = mfrmDataConnection.lblServer.Text
                    End If

                    'database eintragen
                    Me.m_existNode = Nothing
                    Me.SearchRecursive(treeNd1, db, "B")
                    If Me.m_existNode Is Nothing Then
                        treeNd1 = treeNd1.Nodes.Add("B" & configid.ToString, db, 3)
                    Else
                        treeNd1 = Me.m_existNode
                    End If

                    treeNd1.ForeColor = SystemColors.InactiveCaptionText
                    treeNd1.ToolTipText = mfrmDataConnection.lblDatabase.Text

                    'tabelle eintragen
                    Me.m_existNode = Nothing
                    Me.SearchRecursive(treeNd1, table, "T")
                    If Me.m_existNode Is Nothing Then
                        treeNd1 = treeNd1.Nodes.Add("T" & configid.ToString, table, 4)
                    Else
                        treeNd1 = Me.m_existNode
                    End If

                    treeNd1.ToolTipText = mfrmDataConnection.lblDatatable.Text
                Else
                    'not contain text, give back nothing (do nothing)
                End If
            Next

            ' Expanded so that the filtered tables are visible without clicking.
            Me.mfrmDataConnection.trvConnection.ExpandAll()

            Exit Function
        Catch ex As Exception
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Handle selection by double click (Enter)
    ''' </summary>
    Public Function SelectByDblClick(ByVal treeNd As TreeNode) As Boolean
        'If TreeNd is Table, then close form and give back configid
        Select Case treeNd.Name.Substring(0, 1)
            Case "T"
                Me.CloseForm(True)
        End Select
        Return Nothing
    End Function
    ''' <summary>
    ''' Walks all root nodes; because each match overwrites m_existNode, the last match in traversal
    ''' order wins.
    ''' </summary>
    Private Function GetNodeByName(ByVal itemTxt As String, ByVal itemKey As String) As Boolean
        Try
            m_existNode = Nothing
            For Each treeNd As TreeNode In mfrmDataConnection.trvConnection.Nodes
                SearchRecursive(treeNd, itemTxt, itemKey)
            Next treeNd
            Return Nothing
        Catch ex As Exception
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Function for searching recursive node elements in tree node
    ''' </summary>
    Private Function SearchRecursive(ByVal aTreeNode As TreeNode, ByVal itemTxt As String, ByVal itemKey As String) As Boolean
        Try
            ' The text compare is case-insensitive and the level letter must match; the search
            ' continues past a match into the child nodes.
            If itemTxt.ToUpper = aTreeNode.Text.ToUpper And itemKey = aTreeNode.Name.Substring(0, 1) Then
                Me.m_existNode = aTreeNode
            End If
            For Each treeNd As TreeNode In aTreeNode.Nodes
                SearchRecursive(treeNd, itemTxt, itemKey)
            Next treeNd
            ' Returns False on success and True only on an exception.
            Return Nothing
        Catch ex As Exception
            Return True
        End Try
    End Function
End Class
