' Drives a block-library dialog that shows registered CAD blocks in a tree under four type root
' nodes, edits the selected block's insert point, scale and rotation, and registers drawing files
' from the type folders as new blocks. OpenForm builds the tree through FillData and
' FillChildNodes, then scans the folders with CheckNewFiles before the modal form is shown.
' Selecting a node leads to SetNodeValues, which makes the block's row current in
' basMain.Def.Bloecke and mirrors it in m_block, and most editing methods then act on that shared
' row. Nearly every Boolean function returns False when it completes and True when it caught an
' exception. CheckNewFiles must run before AddNewBlockDrawings, because it fills the lists of new
' files that AddNewBlockDrawings consumes.
Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data

Public Class CfrmBibliothek
   ''' <summary>
   ''' Form owned by this controller; it is created once in the constructor and reused on every
   ''' OpenForm.
   ''' </summary>
   Private mfrmBibliothek As frmBibliothek
   ''' <summary>
   ''' Per block type, a string array: element 0 is the display name, 1 is a folder path whose last
   ''' folder name locates the files, and 2 is the tooltip text.
   ''' </summary>
   Private m_typenData As Dictionary(Of Integer, String())
   ''' <summary>
   ''' Maps type id to its original display name for the type combo box; it is rebuilt on each
   ''' FillData.
   ''' </summary>
   Public TypeItemList As Dictionary(Of Integer, String)

   ''' <summary>
   ''' Row of the node selected last, or Nothing when a root node or no node is selected; rename,
   ''' open, preview and file selection depend on it.
   ''' </summary>
   Private m_block As PMplusDefDs.BloeckeRow = Nothing
   ''' <summary>
   ''' Root node for each type, created in FillData; FillChildNodes and AddNewBlockItem hang block
   ''' nodes beneath them.
   ''' </summary>
   Private m_nodeStempel As TreeNode = Nothing
   Private m_nodeNord As TreeNode = Nothing
   Private m_nodeLegende As TreeNode = Nothing
   Private m_nodeVorlage As TreeNode = Nothing
   ''' <summary>
   ''' The type arrays from m_typenData; element 0 is overwritten with the form's label text once
   ''' the combo has taken the original names.
   ''' </summary>
   Private m_valuesStempel As String() = Nothing
   Private m_valuesNord As String() = Nothing
   Private m_valuesLegende As String() = Nothing
   Private m_valuesVorlage As String() = Nothing
   ''' <summary>
   ''' Two-letter prefix per type. It is the root node's Name and the start of each child key, so
   ''' the prefix alone identifies the type and a longer key marks a block node.
   ''' </summary>
   Private m_blockShortcut As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)

   ''' <summary>
   ''' Loop flag for AddBlockNodes; within this class, only CheckNewFiles sets it back to False,
   ''' when the file wizard reports ButtonValue -1.
   ''' </summary>
   Public CancelAdd As Boolean = False
   ''' <summary>
   ''' Names of .dwg files found in each type folder that match no registered block; recreated on
   ''' every CheckNewFiles call.
   ''' </summary>
   Private m_newStempelItems As List(Of String) = Nothing
   Private m_newNordItems As List(Of String) = Nothing
   Private m_newLegendeItems As List(Of String) = Nothing
   Private m_newVorlageItems As List(Of String) = Nothing

   ''' <summary>
   ''' Full paths, without extension, of block nodes removed by DeleteBlockNode.
   ''' </summary>
   Private m_deleteItems As List(Of String) = New List(Of String)
   Private m_deleteIds As List(Of Integer) = New List(Of Integer)

   Private m_blkFile As String = String.Empty
   ''' <summary>
   ''' Drawing the user chose to open through OpenFile; it is reset by OpenForm, so after OpenForm
   ''' returns a non-empty value means the dialog ended in order to open that file.
   ''' </summary>
   Public OpenFileName As String = String.Empty

   Public Sub New()
      ' Errors here are reported in a message box, and the object is left with whatever was set up
      ' before the failure.
      On Error GoTo ErrExit
      mfrmBibliothek = New frmBibliothek
      ' Gives the form a reference back to this controller.
      mfrmBibliothek.m_cfrmBibliothek = Me
      m_blockShortcut.Add(BlockType.Stempel, "ST")
      m_blockShortcut.Add(BlockType.Nordpfeil, "NO")
      m_blockShortcut.Add(BlockType.Legende, "LE")
      m_blockShortcut.Add(BlockType.Vorlage, "VO")
      Exit Sub
ErrExit:
      MsgBox(ErrorToString())
   End Sub
   ''' <summary>
   ''' Loads the form's resource strings, commits block changes, fills the tree and shows the form
   ''' modally. The result comes from FillData, which is read after the dialog closes, or is True if
   ''' an exception occurs. The tabPage argument is not read.
   ''' </summary>
   Public Function OpenForm(ByVal tabPage As Integer) As Boolean
      OpenFileName = String.Empty
      Try
         basRessourcen.GetFormResStrings(mfrmBibliothek)

         OpenForm = basMain.Def.UpdateBloecke

         ' The context menu items take their captions from the matching buttons, which received
         ' localized text just above.
         mfrmBibliothek.mnuAdd.Text = mfrmBibliothek.cmdAdd.Text
         mfrmBibliothek.mnuRename.Text = mfrmBibliothek.cmdRename.Text
         mfrmBibliothek.mnuDelete.Text = mfrmBibliothek.cmdDelete.Text

         OpenForm = FillData()
         mfrmBibliothek.ShowDialog()
      Catch ex As Exception
         OpenForm = True
         MsgBox(ErrorToString())
      End Try
   End Function
   ''' <summary>
   ''' Saves first when asked; the result is SaveData's result, or False when no save is requested.
   ''' </summary>
   Public Function CloseForm(ByVal saveDataValues As Boolean) As Boolean
      Try
         If saveDataValues = True Then
            CloseForm = SaveData()
         End If
         ' Mono refuses Close while any box (even a disabled, emptied one) fails validation; a
         ' DialogResult ends the modal dialog all the same.
         mfrmBibliothek.DialogResult = If(saveDataValues, DialogResult.OK, DialogResult.Cancel)
         mfrmBibliothek.Close()
      Catch ex As Exception
         CloseForm = True
      End Try
   End Function
   ''' <summary>
   ''' Pending block edits are committed and then written out; the result reflects only
   ''' WriteDefData, because the second assignment replaces the first.
   ''' </summary>
   Public Function SaveData() As Boolean
      Try
         SaveData = basMain.Def.UpdateBloecke
         SaveData = basMain.WriteDefData
      Catch ex As Exception
         SaveData = True
      End Try
   End Function
   ''' <summary>
   ''' Discards pending block edits through Def.RejectBloecke.
   ''' </summary>
   Public Function CancelData() As Boolean
      Try
         CancelData = basMain.Def.RejectBloecke
      Catch ex As Exception
         CancelData = True
      End Try
   End Function

   ''' <summary>
   ''' Builds the dialog from scratch: the folder caption, the type combo, the four root nodes and
   ''' their children, and finally the check for unregistered files. The result is that of the last
   ''' step, CheckNewFiles.
   ''' </summary>
   Private Function FillData() As Boolean
      Try
         mfrmBibliothek.txtFolder.Text = mfrmBibliothek.lblFolder.Text & " " & basMain.Config.Daten

         m_typenData = basMain.Def.GetTypenDictionary()

         ' Each reference points to the same array that m_typenData holds, so the label
         ' assignments below change the arrays in m_typenData as well.
         m_valuesStempel = m_typenData(BlockType.Stempel)
         m_valuesNord = m_typenData(BlockType.Nordpfeil)
         m_valuesLegende = m_typenData(BlockType.Legende)
         m_valuesVorlage = m_typenData(BlockType.Vorlage)

         mfrmBibliothek.cboType.Items.Clear()
         ' The combo is filled before element 0 is replaced, so it keeps the names from the data
         ' while the tree shows the label texts.
         TypeItemList = New Dictionary(Of Integer, String)
         TypeItemList.Add(BlockType.Stempel, m_typenData(BlockType.Stempel)(0))
         TypeItemList.Add(BlockType.Nordpfeil, m_typenData(BlockType.Nordpfeil)(0))
         TypeItemList.Add(BlockType.Legende, m_typenData(BlockType.Legende)(0))
         TypeItemList.Add(BlockType.Vorlage, m_typenData(BlockType.Vorlage)(0))
         basCommon.FillBlockComboBoxByItemList(mfrmBibliothek.cboType, TypeItemList)

         ' Starts with editing disabled and every field cleared, because no block is selected yet.
         FillData = EnabledControls(False)

         m_valuesStempel(0) = mfrmBibliothek.lblStempel.Text
         m_valuesNord(0) = mfrmBibliothek.lblNord.Text
         m_valuesLegende(0) = mfrmBibliothek.lblLegende.Text
         m_valuesVorlage(0) = mfrmBibliothek.lblVorlage.Text

         mfrmBibliothek.trvBlocks.Nodes.Clear()

         ' A root node's Name is just the two-letter prefix, such as "ST", which makes its length
         ' exactly 2.
         m_nodeStempel = mfrmBibliothek.trvBlocks.Nodes.Add(m_valuesStempel(0))
         m_nodeStempel.Name = m_blockShortcut(BlockType.Stempel)
         m_nodeStempel.ToolTipText = m_valuesStempel(2)

         m_nodeNord = mfrmBibliothek.trvBlocks.Nodes.Add(m_valuesNord(0))
         m_nodeNord.Name = m_blockShortcut(BlockType.Nordpfeil)
         m_nodeNord.ToolTipText = m_valuesNord(2)

         m_nodeLegende = mfrmBibliothek.trvBlocks.Nodes.Add(m_valuesLegende(0))
         m_nodeLegende.Name = m_blockShortcut(BlockType.Legende)
         m_nodeLegende.ToolTipText = m_valuesLegende(2)

         m_nodeVorlage = mfrmBibliothek.trvBlocks.Nodes.Add(m_valuesVorlage(0))
         m_nodeVorlage.Name = m_blockShortcut(BlockType.Vorlage)
         m_nodeVorlage.ToolTipText = m_valuesVorlage(2)

         ' The children need the root nodes created above, so this call cannot come earlier.
         FillData = FillChildNodes(String.Empty)

         FillData = CheckNewFiles()
      Catch ex As Exception
         FillData = True
      End Try
   End Function
   ''' <summary>
   ''' Rebuilds every block node under the four roots. An empty filterText shows all rows; otherwise
   ''' only rows whose Bezeichnung contains the text, ignoring case, so "kopf" matches "Plankopf".
   ''' </summary>
   Private Function FillChildNodes(filterText As String) As Boolean
      Try
         m_nodeStempel.Nodes.Clear()
         m_nodeNord.Nodes.Clear()
         m_nodeLegende.Nodes.Clear()
         m_nodeVorlage.Nodes.Clear()
         Dim showData As Boolean = True
         For Each blockRow As PMplusDefDs.BloeckeRow In basMain.Def.DefDs.Bloecke
            If filterText = String.Empty Then
               showData = True
            Else
               showData = False
               If UCase(blockRow.Bezeichnung).Contains(UCase(filterText)) Then
                  showData = True
               End If
            End If
            If showData = True Then
               Dim parentNode As TreeNode = Nothing
               ' Rows of types 5 and 6 (Koordinaten, Sonstig) have no root node and get no tree
               ' node at all.
               Select Case blockRow.TypenId
                  Case BlockType.Stempel
                     parentNode = m_nodeStempel
                  Case BlockType.Nordpfeil
                     parentNode = m_nodeNord
                  Case BlockType.Legende
                     parentNode = m_nodeLegende
                  Case BlockType.Vorlage
                     parentNode = m_nodeVorlage
               End Select
               If parentNode IsNot Nothing Then
                  ' The key joins prefix and id, for example a Stempel row with BlockId 17 gives
                  ' "ST17", and the text is the designation; SetNodeValues later takes the id back
                  ' from this key.
                  Dim newNode As TreeNode = parentNode.Nodes.Add(m_blockShortcut(blockRow.TypenId) & blockRow.BlockId.ToString, blockRow.Bezeichnung)
                  ' ImageKey is "T" plus the type id, for example "T2" for Stempel.
                  newNode.ImageKey = "T" & blockRow.TypenId.ToString
               End If
            End If
         Next
         mfrmBibliothek.trvBlocks.ExpandAll()
      Catch ex As Exception
         FillChildNodes = True
      End Try
   End Function

   Public Function SaveTextBoxData(ByVal txtCtl As TextBox) As Boolean
      Try
         Dim textValue As Double = Convert.ToDouble(txtCtl.Text)
         Select Case txtCtl.Name
            Case "txtInsertX"
               basMain.Def.Bloecke.EinfPunktX = textValue
            Case "txtInsertY"
               basMain.Def.Bloecke.EinfPunktY = textValue
            Case "txtInsertZ"
               basMain.Def.Bloecke.EinfPunktZ = textValue
            Case "txtScaleX"
               basMain.Def.Bloecke.FaktorX = textValue
            Case "txtScaleY"
               basMain.Def.Bloecke.FaktorY = textValue
            Case "txtScaleZ"
               basMain.Def.Bloecke.FaktorZ = textValue
            Case "txtRotation"
               basMain.Def.Bloecke.Drehung = textValue
         End Select
      Catch ex As Exception
         SaveTextBoxData = True
      End Try
   End Function
   ''' <summary>
   ''' Switches the detail area between a selected block (True) and nothing selectable (False).
   ''' Preview is always disabled here, and SetNodeValues turns it on again only when the block's
   ''' .dwg exists. False also clears every field and the type selection.
   ''' </summary>
   Private Function EnabledControls(ByVal enabled As Boolean) As Boolean
      Try
         mfrmBibliothek.cmdPreview.Enabled = False
         mfrmBibliothek.cmdOpen.Visible = True
         mfrmBibliothek.cmdSelect.Visible = False
         If enabled = True Then
            ' Open stays visible for a block, while a root or empty selection shows only the
            ' folder button.
            mfrmBibliothek.cmdFolder.Visible = False
         Else
            mfrmBibliothek.cmdFolder.Visible = True
            mfrmBibliothek.cmdOpen.Visible = False
            mfrmBibliothek.cmdSelect.Visible = False
         End If
         mfrmBibliothek.grbInsert.Enabled = enabled
         mfrmBibliothek.grbScale.Enabled = enabled
         mfrmBibliothek.grpRotation.Enabled = enabled

         mfrmBibliothek.lblType.Enabled = enabled
         mfrmBibliothek.cboType.Enabled = enabled

         mfrmBibliothek.lblFile.Enabled = enabled
         mfrmBibliothek.txtFile.Enabled = enabled

         ' The image is detached from the picture box before it is disposed, so the control never
         ' holds a disposed image.
         Dim oldImage As Image = mfrmBibliothek.picBlock.Image
         mfrmBibliothek.picBlock.Image = Nothing
         If oldImage IsNot Nothing Then oldImage.Dispose()

         mfrmBibliothek.cmdOpen.Enabled = enabled
         mfrmBibliothek.cmdDelete.Enabled = enabled

         If enabled = False Then
            mfrmBibliothek.chkScale.Checked = False
            mfrmBibliothek.cboType.SelectedIndex = -1
            mfrmBibliothek.txtFile.Text = ""
            mfrmBibliothek.txtRotation.Text = ""
            mfrmBibliothek.txtInsertX.Text = ""
            mfrmBibliothek.txtInsertY.Text = ""
            mfrmBibliothek.txtInsertZ.Text = ""
            mfrmBibliothek.txtScaleX.Text = ""
            mfrmBibliothek.txtScaleY.Text = ""
            mfrmBibliothek.txtScaleZ.Text = ""
            mfrmBibliothek.txtType.Text = ""
         End If
      Catch ex As Exception
         EnabledControls = True
      End Try
   End Function
   ''' <summary>
   ''' With uniform scaling checked, the Y and Z boxes copy the X text and are locked; unchecking
   ''' only unlocks them. Exceptions are swallowed, and the result is always False.
   ''' </summary>
   Public Function SetUniScale() As Boolean
      Try
         If mfrmBibliothek.chkScale.Checked = True Then
            mfrmBibliothek.txtScaleY.Text = mfrmBibliothek.txtScaleX.Text
            mfrmBibliothek.txtScaleZ.Text = mfrmBibliothek.txtScaleX.Text
            mfrmBibliothek.txtScaleY.Enabled = False
            mfrmBibliothek.txtScaleZ.Enabled = False
         Else
            mfrmBibliothek.txtScaleY.Enabled = True
            mfrmBibliothek.txtScaleZ.Enabled = True
         End If
      Catch ex As Exception
      End Try
   End Function

   ''' <summary>
   ''' Loads the clicked node into the form. A key longer than two characters is a block node: for
   ''' "ST17", Substring(2) gives 17, that row is made current, and its values fill the boxes. Root
   ''' nodes disable editing and renaming.
   ''' </summary>
   Public Function SetNodeValues(selNode As TreeNode) As Boolean
      Try
         Dim blockShort As String = selNode.Name
         Dim filePath As String = GetFilePathByNodeKey(blockShort)
         mfrmBibliothek.txtFolder.Text = mfrmBibliothek.lblFolder.Text & " " & filePath
         mfrmBibliothek.cmdPreview.Enabled = False
         mfrmBibliothek.cmdOpen.Visible = True
         mfrmBibliothek.cmdSelect.Visible = False
         mfrmBibliothek.cmdDatabase.Visible = False
         ' Cleared first, so m_block never keeps a block from an earlier selection when the new
         ' node is a root or the row is not found.
         m_block = Nothing
         If blockShort.Length > 2 Then
            mfrmBibliothek.trvBlocks.LabelEdit = True
            mfrmBibliothek.cmdRename.Enabled = True
            Dim blockId As Integer = Convert.ToInt32(blockShort.Substring(2))
            SetNodeValues = basMain.Def.SelectBloecke(blockId)
            ' SelectBloecke sets Def.Bloecke; m_block keeps that row for later rename, open and
            ' WMF actions.
            m_block = basMain.Def.Bloecke
            If basMain.Def.Bloecke Is Nothing Then
               SetNodeValues = EnabledControls(False)
            Else
               SetNodeValues = EnabledControls(True)
               mfrmBibliothek.cboType.SelectedValue = basMain.Def.Bloecke.TypenId
               ' Shows the type name that the combo resolved from TypenId.
               mfrmBibliothek.txtType.Text = mfrmBibliothek.cboType.Text

               mfrmBibliothek.txtFile.Text = basMain.Def.Bloecke.Block

               mfrmBibliothek.txtInsertX.Text = basMain.Def.Bloecke.EinfPunktX
               mfrmBibliothek.txtInsertY.Text = basMain.Def.Bloecke.EinfPunktY
               mfrmBibliothek.txtInsertZ.Text = basMain.Def.Bloecke.EinfPunktZ

               mfrmBibliothek.txtScaleX.Text = basMain.Def.Bloecke.FaktorX
               mfrmBibliothek.txtScaleY.Text = basMain.Def.Bloecke.FaktorY
               mfrmBibliothek.txtScaleZ.Text = basMain.Def.Bloecke.FaktorZ

               mfrmBibliothek.txtRotation.Text = basMain.Def.Bloecke.Drehung
               Dim blockDwgFile As String = IO.Path.Combine(filePath, basMain.Def.Bloecke.Block & ".dwg")
               ' When the drawing is missing, a warning names the expected path, and Open is
               ' replaced by Select so the user can copy a file into place through SelectFile.
               If IO.File.Exists(blockDwgFile) = False Then
                  Dim paramList As List(Of String) = New List(Of String)
                  paramList.Add(blockDwgFile)
                  Call Common.Msg.MsgBox(Common.Msg.MessageType.Warning, "5120", paramList)
                  paramList = Nothing
                  mfrmBibliothek.cmdOpen.Visible = False
                  mfrmBibliothek.cmdSelect.Visible = True
               Else
                  mfrmBibliothek.cmdPreview.Enabled = True
               End If
               m_blkFile = IO.Path.Combine(filePath, basMain.Def.Bloecke.Block)
               Dim wmfFile As String = IO.Path.Combine(filePath, basMain.Def.Bloecke.Block & ".wmf")
               SetNodeValues = ShowWmfFile(wmfFile)
            End If
         Else
            mfrmBibliothek.trvBlocks.LabelEdit = False
            mfrmBibliothek.cmdRename.Enabled = False
            SetNodeValues = EnabledControls(False)
         End If
         ' The folder button depends only on whether the key resolved to a type folder, not on the
         ' folder existing.
         If filePath <> String.Empty Then
            mfrmBibliothek.cmdFolder.Enabled = True
         Else
            mfrmBibliothek.cmdFolder.Enabled = False
         End If
      Catch ex As Exception
         SetNodeValues = True
      End Try
   End Function
   ''' <summary>
   ''' Maps a node key to its type folder by its first two characters: configured data folder + "\"
   ''' + the last folder name of element 1 of that type's array. An unknown prefix gives an empty
   ''' string, and so does a key shorter than two characters, because Substring throws and the
   ''' exception is caught.
   ''' </summary>
   Private Function GetFilePathByNodeKey(nodeKey As String) As String
      GetFilePathByNodeKey = String.Empty
      Try
         Select Case nodeKey.Substring(0, 2)
            Case "ST"
               GetFilePathByNodeKey = basMain.Config.Daten & "\" & Utils.GetLastFolderName(m_valuesStempel(1))
            Case "NO"
               GetFilePathByNodeKey = basMain.Config.Daten & "\" & Utils.GetLastFolderName(m_valuesNord(1))
            Case "LE"
               GetFilePathByNodeKey = basMain.Config.Daten & "\" & Utils.GetLastFolderName(m_valuesLegende(1))
            Case "VO"
               GetFilePathByNodeKey = basMain.Config.Daten & "\" & Utils.GetLastFolderName(m_valuesVorlage(1))
         End Select
      Catch ex As Exception
         GetFilePathByNodeKey = String.Empty
      End Try
   End Function
   ''' <summary>
   ''' A missing file clears the picture. The previous image is disposed only after the new one is
   ''' assigned.
   ''' </summary>
   Private Function ShowWmfFile(wmfFile As String) As Boolean
      Try
         Dim oldImage As Image = mfrmBibliothek.picBlock.Image
         If IO.File.Exists(wmfFile) = False Then
            mfrmBibliothek.picBlock.Image = Nothing
         Else
            ' The image is loaded from an in-memory copy, so the file is not kept open.
            mfrmBibliothek.picBlock.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(wmfFile)))
         End If
         If oldImage IsNot Nothing Then oldImage.Dispose()
      Catch ex As Exception
         ShowWmfFile = True
      End Try
   End Function
   ''' <summary>
   ''' Asks for confirmation and then deletes the selected block row. Root nodes are ignored.
   ''' </summary>
   Public Function DeleteBlockNode() As Boolean
      Try
         If mfrmBibliothek.trvBlocks.SelectedNode.Name.Length > 2 Then
            Dim paramList As List(Of String) = New List(Of String)
            paramList.Add(mfrmBibliothek.trvBlocks.SelectedNode.Text)
            Dim dlgResult As DialogResult = Common.Msg.MsgBox(Common.Msg.MessageType.Question, "5122", paramList)
            paramList = Nothing
            If dlgResult = DialogResult.Yes Then
               ' The path is computed before EnabledControls(False), because that call empties
               ' txtFile.
               Dim blockFile As String = IO.Path.Combine(GetFilePathByNodeKey(mfrmBibliothek.trvBlocks.SelectedNode.Name), mfrmBibliothek.txtFile.Text)
               EnabledControls(False)
               Dim deleteOK As Boolean = False
               If basMain.Def.Bloecke IsNot Nothing Then
                  Dim blocks As List(Of Integer) = New List(Of Integer)
                  blocks.Add(basMain.Def.Bloecke.BlockId)
                  ' The current row is passed to DeleteBloecke as a one-element list. When it
                  ' returns True, an info message names the node and the node stays in the tree.
                  deleteOK = basMain.Def.DeleteBloecke(blocks)
                  blocks = Nothing
                  If deleteOK Then
                     paramList = New List(Of String)
                     paramList.Add(mfrmBibliothek.trvBlocks.SelectedNode.Text)
                     Common.Msg.MsgBox(Common.Msg.MessageType.Info, "5128", paramList)
                     paramList = Nothing
                  End If
               End If
               ' The node is removed and its file path is recorded whenever DeleteBloecke returns
               ' False or no row is current.
               If deleteOK = False Then
                  mfrmBibliothek.trvBlocks.SelectedNode.Remove()
                  m_deleteItems.Add(blockFile)
               End If
            End If
         End If
      Catch ex As Exception
         DeleteBlockNode = True
      End Try
   End Function
   ''' <summary>
   ''' Starts in-place editing of the selected block's label. The new text is checked afterwards in
   ''' ValidatingBezeichnung.
   ''' </summary>
   Public Function StartRenameBlock() As Boolean
      Try
         If m_block IsNot Nothing And mfrmBibliothek.trvBlocks.SelectedNode.Name.Length > 2 Then
            mfrmBibliothek.trvBlocks.SelectedNode.BeginEdit()
         End If
      Catch ex As Exception
         StartRenameBlock = True
      End Try
   End Function

   ''' <summary>
   ''' Hands the selected node's type folder to the shell when it exists; otherwise it shows warning
   ''' 5123 with the path.
   ''' </summary>
   Public Function OpenFolder() As Boolean
      Try
         If mfrmBibliothek.trvBlocks.SelectedNode IsNot Nothing Then
            Dim folderName As String = GetFilePathByNodeKey(mfrmBibliothek.trvBlocks.SelectedNode.Name)
            If IO.Directory.Exists(folderName) Then
               System.Diagnostics.Process.Start(folderName)
            Else
               Dim paramList As List(Of String) = New List(Of String)
               paramList.Add(folderName)
               Common.Msg.MsgBox(Common.Msg.MessageType.Warning, "5123", paramList)
               paramList = Nothing
            End If
         End If
      Catch ex As Exception
         OpenFolder = True
      End Try
   End Function
   ''' <summary>
   ''' Records the selected block's .dwg as OpenFileName and closes the dialog with saving, so the
   ''' caller of OpenForm can open the drawing.
   ''' </summary>
   Public Function OpenFile() As Boolean
      Try
         If mfrmBibliothek.trvBlocks.SelectedNode IsNot Nothing And m_block IsNot Nothing Then
            Dim blockDwgFile As String = IO.Path.Combine(GetFilePathByNodeKey(mfrmBibliothek.trvBlocks.SelectedNode.Name), m_block.Block & ".dwg")
            If IO.File.Exists(blockDwgFile) Then
               OpenFileName = blockDwgFile
            Else
               Dim paramList As List(Of String) = New List(Of String)
               paramList.Add(blockDwgFile)
               Common.Msg.MsgBox(Common.Msg.MessageType.Warning, "5124", paramList)
               paramList = Nothing
            End If
         End If
         ' This also closes the dialog when OpenFileName was already set earlier in the same
         ' session, even if the current file is missing.
         If OpenFileName <> String.Empty Then
            CloseForm(True)
         End If
      Catch ex As Exception
         OpenFile = True
      End Try
   End Function
   ''' <summary>
   ''' Rejects a new designation that equals another block's designation, ignoring case, through
   ''' cancelValue. For example, renaming block 3 to "kopf" while block 5 is named "KOPF" cancels
   ''' it; renaming block 3 to its own name is allowed.
   ''' </summary>
   Public Function ValidatingBezeichnung(ByRef cancelValue As Boolean, newValue As String) As Boolean
      Try
         cancelValue = False
         For Each blockRow As PMplusDefDs.BloeckeRow In basMain.Def.DefDs.Bloecke
            If m_block IsNot Nothing Then
               ' The info message is shown once for each clashing row found.
               If blockRow.BlockId <> m_block.BlockId And UCase(newValue) = UCase(blockRow.Bezeichnung) Then
                  Common.Msg.MsgBox(Common.Msg.MessageType.Info, "5125", Nothing)
                  cancelValue = True
               End If
            End If
         Next
         ' Only an accepted name is written into the row; the tree label itself is left to the
         ' edit control.
         If cancelValue = False Then
            m_block.Bezeichnung = newValue
         End If
      Catch ex As Exception
         ValidatingBezeichnung = True
      End Try
   End Function

   ''' <summary>
   ''' Builds the preview for the selected block: it exports a WMF from the block's .dwg and then
   ''' reloads the picture. The result is that of ShowWmfFile.
   ''' </summary>
   Public Function CreateWmfFile() As Boolean
      Try
         If mfrmBibliothek.trvBlocks.SelectedNode IsNot Nothing And m_block IsNot Nothing Then
            Dim blockPath As String = GetFilePathByNodeKey(mfrmBibliothek.trvBlocks.SelectedNode.Name)
            Dim blockDwgFile As String = IO.Path.Combine(blockPath, m_block.Block & ".dwg")
            CreateWmfFile = CreateWmfFile(blockDwgFile)
            Dim wmfFileName As String = IO.Path.Combine(blockPath, basMain.Def.Bloecke.Block & ".wmf")
            CreateWmfFile = ShowWmfFile(wmfFileName)
         End If
      Catch ex As Exception
         CreateWmfFile = True
      End Try
   End Function
   ''' <summary>
   ''' Exports a WMF next to the given drawing. If the path is exactly the drawing currently open in
   ''' the CAD session, that document is exported directly; otherwise the name without extension is
   ''' passed, so "C:\b\Kopf.dwg" gives "C:\b\Kopf". A missing file shows warning 5124 and returns
   ''' False.
   ''' </summary>
   Public Function CreateWmfFile(fileName As String) As Boolean
      Try
         CreateWmfFile = False
         If IO.File.Exists(fileName) Then
            If basMain.AcadObj.GetAcadDocFullname = fileName Then
               CreateWmfFile = basMain.AcadObj.ExportWmf(String.Empty, False, True)
            Else
               Dim extPos As Integer = fileName.LastIndexOf(".")
               Dim wmfFile As String = String.Empty
               ' A path with no dot, or with a dot only at index 0, gives an empty name, and the
               ' method reports True.
               If extPos > 0 Then
                  wmfFile = fileName.Substring(0, extPos)
               End If
               If wmfFile <> String.Empty Then
                  CreateWmfFile = basMain.AcadObj.ExportWmf(wmfFile, True, True)
               Else
                  CreateWmfFile = True
               End If
            End If
         Else
            Dim paramList As List(Of String) = New List(Of String)
            paramList.Add(fileName)
            Common.Msg.MsgBox(Common.Msg.MessageType.Warning, "5124", paramList)
            paramList = Nothing
         End If
      Catch ex As Exception
         CreateWmfFile = True
      End Try
   End Function
   ''' <summary>
   ''' Lets the user pick any .dwg and copies it into the type folder under the current block's
   ''' name, then reloads the node. File.Copy does not overwrite here, so an existing target makes
   ''' it throw, and True is returned.
   ''' </summary>
   Public Function SelectFile() As Boolean
      Try
         mfrmBibliothek.openFileDlg.Filter = mfrmBibliothek.lblDrawing.Text & "|*.dwg"
         mfrmBibliothek.openFileDlg.Title = mfrmBibliothek.lblDrawing1.Text
         Dim filePath As String = GetFilePathByNodeKey(mfrmBibliothek.trvBlocks.SelectedNode.Name)
         If IO.Directory.Exists(filePath) Then
            mfrmBibliothek.openFileDlg.InitialDirectory = filePath
         End If
         Dim dlgResult As DialogResult = mfrmBibliothek.openFileDlg.ShowDialog()
         ' Cancelling, an empty choice or the bare filter text "*.dwg" copies nothing.
         If dlgResult = DialogResult.OK And mfrmBibliothek.openFileDlg.FileName <> String.Empty And mfrmBibliothek.openFileDlg.FileName <> "*.dwg" Then
            Dim blockFile As String = IO.Path.Combine(filePath, m_block.Block & ".dwg")
            IO.File.Copy(mfrmBibliothek.openFileDlg.FileName, blockFile)
            SelectFile = SetNodeValues(mfrmBibliothek.trvBlocks.SelectedNode)
         End If
      Catch ex As Exception
         SelectFile = True
      End Try
   End Function
   ''' <summary>
   ''' Used when the form opens: no back button, and the wizard appears only when unregistered files
   ''' exist.
   ''' </summary>
   Private Function CheckNewFiles() As Boolean
      Return CheckNewFiles(False, False)
   End Function
   ''' <summary>
   ''' Finds .dwg files in the four type folders that match no registered block and offers them in
   ''' the file wizard. When the wizard ends with OK, the block table is committed and written out.
   ''' </summary>
   Private Function CheckNewFiles(backButton As Boolean, showForm As Boolean) As Boolean
      Try
         Dim fullFileNames As List(Of String) = New List(Of String)
         For Each blockRow As PMplusDefDs.BloeckeRow In basMain.Def.DefDs.Bloecke
            ' Keys are type id, "*", and the block name in upper case with ".DWG", for example
            ' "2*KOPF.DWG"; CheckNewFilesByType builds the same form from file names, so the
            ' comparison ignores case.
            fullFileNames.Add(blockRow.TypenId.ToString & "*" & UCase(blockRow.Block) & ".DWG")
         Next

         ' The lists are recreated on every call, so AddNewBlockDrawings sees only the result of
         ' the latest scan.
         m_newStempelItems = New List(Of String)
         m_newNordItems = New List(Of String)
         m_newLegendeItems = New List(Of String)
         m_newVorlageItems = New List(Of String)

         ' Each type call replaces the result, so only the Vorlage scan decides it.
         CheckNewFiles = CheckNewFilesByType(fullFileNames, BlockType.Stempel)
         CheckNewFiles = CheckNewFilesByType(fullFileNames, BlockType.Nordpfeil)
         CheckNewFiles = CheckNewFilesByType(fullFileNames, BlockType.Legende)
         CheckNewFiles = CheckNewFilesByType(fullFileNames, BlockType.Vorlage)

         If m_newStempelItems.Count > 0 Or
            m_newNordItems.Count > 0 Or
            m_newLegendeItems.Count > 0 Or
            m_newVorlageItems.Count > 0 Or showForm = True Then
            Dim addFilesDlg As frmWizBlockFiles = New frmWizBlockFiles
            addFilesDlg.CfrmBibliothek = Me
            addFilesDlg.WizardpageControl.EnabledBackButton = backButton
            Dim resProcedure As Common.Resource = New Common.Resource(String.Empty)
            addFilesDlg.WizardpageControl.ProtocolRichTextBox.Text = ""
            If m_newStempelItems.Count > 0 Or
               m_newNordItems.Count > 0 Or
               m_newLegendeItems.Count > 0 Or
               m_newVorlageItems.Count > 0 Then

               addFilesDlg.WizardpageControl.ProtocolRichTextBox.Text = resProcedure.GetResStringValue(5153)
               Dim fileItem As String = String.Empty
               If m_newStempelItems.Count > 0 Then
                  addFilesDlg.WizardpageControl.ProtocolRichTextBox.Text += System.Environment.NewLine &
                        System.Environment.NewLine & m_valuesStempel(0) & ":"
                  For Each fileItem In m_newStempelItems
                     addFilesDlg.WizardpageControl.ProtocolRichTextBox.Text +=
                           System.Environment.NewLine & GetDlgFileInfo(fileItem)
                  Next
               End If
               If m_newNordItems.Count > 0 Then
                  addFilesDlg.WizardpageControl.ProtocolRichTextBox.Text += System.Environment.NewLine &
                        System.Environment.NewLine & m_valuesNord(0) & ":"
                  For Each fileItem In m_newNordItems
                     addFilesDlg.WizardpageControl.ProtocolRichTextBox.Text +=
                           System.Environment.NewLine & GetDlgFileInfo(fileItem)
                  Next
               End If
               If m_newLegendeItems.Count > 0 Then
                  addFilesDlg.WizardpageControl.ProtocolRichTextBox.Text += System.Environment.NewLine &
                        System.Environment.NewLine & m_valuesLegende(0) & ":"
                  For Each fileItem In m_newLegendeItems
                     addFilesDlg.WizardpageControl.ProtocolRichTextBox.Text +=
                           System.Environment.NewLine & GetDlgFileInfo(fileItem)
                  Next
               End If
               If m_newVorlageItems.Count > 0 Then
                  addFilesDlg.WizardpageControl.ProtocolRichTextBox.Text += System.Environment.NewLine &
                        System.Environment.NewLine & m_valuesVorlage(0) & ":"
                  For Each fileItem In m_newVorlageItems
                     addFilesDlg.WizardpageControl.ProtocolRichTextBox.Text +=
                           System.Environment.NewLine & GetDlgFileInfo(fileItem)
                  Next
               End If
            Else
               addFilesDlg.WizardpageControl.ProtocolRichTextBox.Text = resProcedure.GetResStringValue(5154)
            End If
            addFilesDlg.ShowDialog()
            ' ButtonValue -1 clears CancelAdd, which makes AddBlockNodes show its import wizard
            ' again.
            If addFilesDlg.WizardpageControl.ButtonValue = -1 Then
               CancelAdd = False
            End If
            If addFilesDlg.WizardpageControl.ButtonValue = MsgBoxResult.Ok Then
               CheckNewFiles = basMain.Def.UpdateBloecke
               CheckNewFiles = basMain.WriteDefData
            End If
            resProcedure = Nothing
            addFilesDlg = Nothing
         End If
         fullFileNames = Nothing
      Catch ex As Exception
         CheckNewFiles = True
      End Try
   End Function
   ''' <summary>
   ''' Repeats the import wizard until CancelAdd stays True. Option 1 registers the open drawing
   ''' under the designation and type chosen in the wizard, and any other option scans the folders
   ''' with the wizard forced open. Only the file wizard returning -1 keeps the loop running.
   ''' </summary>
   Public Function AddBlockNodes() As Boolean
      Try
         Dim frmWizardImport As frmWizBlockImport = New frmWizBlockImport
         frmWizardImport.CfrmBibliothek = Me
         CancelAdd = False
         While CancelAdd = False
            ' Set before each dialog, so any outcome other than the file wizard's -1 ends the
            ' loop.
            CancelAdd = True
            frmWizardImport.ShowDialog()
            If frmWizardImport.WizardControl.ButtonValue = MsgBoxResult.Ok Then
               If frmWizardImport.GetOptionValue() = 1 Then
                  AddBlockNodes = AddNewBlockDrawing(frmWizardImport.txtDesignation.Text, frmWizardImport.cboType.SelectedValue, Utils.GetFileNameWithoutExtension(basMain.AcadObj.GetAcadDocName))
               Else
                  AddBlockNodes = CheckNewFiles(True, True)
               End If
            End If
         End While
         frmWizardImport = Nothing
      Catch ex As Exception
         AddBlockNodes = True
      End Try
   End Function
   ''' <summary>
   ''' With infoType 0 it returns every designation; with a type id it returns the block names of
   ''' that type only. It returns Nothing on an exception.
   ''' </summary>
   Public Function GetInformationList(infoType As Integer) As List(Of String)
      Try
         GetInformationList = New List(Of String)
         For Each blockRow As PMplusDefDs.BloeckeRow In basMain.Def.DefDs.Bloecke
            If infoType = 0 Then
               GetInformationList.Add(blockRow.Bezeichnung)
            ElseIf blockRow.TypenId = infoType Then
               GetInformationList.Add(blockRow.Block)
            End If
         Next
      Catch ex As Exception
         GetInformationList = Nothing
      End Try
   End Function
   Public Function GetNewUniqueDesignation() As String
      Return GetNewUniqueDesignation(String.Empty)
   End Function
   ''' <summary>
   ''' Starts from the given name without extension, or from the open drawing's name when the name
   ''' is empty, and runs it through Utils.GetNextUniqueText against all existing designations.
   ''' </summary>
   Public Function GetNewUniqueDesignation(designation As String) As String
      Try
         Dim designationList As List(Of String) = GetInformationList(0)
         If designation = String.Empty Then
            GetNewUniqueDesignation = Utils.GetFileNameWithoutExtension(basMain.AcadObj.GetAcadDocName)
         Else
            GetNewUniqueDesignation = Utils.GetFileNameWithoutExtension(designation)
         End If
         GetNewUniqueDesignation = Utils.GetNextUniqueText(GetNewUniqueDesignation, designationList)
      Catch ex As Exception
         GetNewUniqueDesignation = String.Empty
      End Try
   End Function
   ''' <summary>
   ''' Registers every file collected by the last CheckNewFiles scan, one type after another, and
   ''' advances the progress bar once per file, whether or not the file is added.
   ''' </summary>
   Public Function AddNewBlockDrawings(prgBar As ProgressBar) As Boolean
      Try
         ' One shared list that grows as blocks are added, so designations made later in the batch
         ' are checked against earlier ones.
         Dim designationList As List(Of String) = GetInformationList(0)
         prgBar.Maximum = m_newStempelItems.Count + m_newNordItems.Count + m_newLegendeItems.Count + m_newVorlageItems.Count
         prgBar.Minimum = 0
         prgBar.Value = 0
         Dim addCount As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)
         Dim countNewBlocks As Integer = 0
         ' countNewBlocks is passed ByRef and reset between types, so each addCount entry holds
         ' the number added for that type alone.
         AddNewBlockDrawings = AddNewBlockDrawingsByType(BlockType.Stempel, m_newStempelItems, designationList, countNewBlocks, prgBar)
         addCount.Add(BlockType.Stempel, countNewBlocks)
         countNewBlocks = 0
         AddNewBlockDrawings = AddNewBlockDrawingsByType(BlockType.Nordpfeil, m_newNordItems, designationList, countNewBlocks, prgBar)
         addCount.Add(BlockType.Nordpfeil, countNewBlocks)
         countNewBlocks = 0
         AddNewBlockDrawings = AddNewBlockDrawingsByType(BlockType.Legende, m_newLegendeItems, designationList, countNewBlocks, prgBar)
         addCount.Add(BlockType.Legende, countNewBlocks)
         countNewBlocks = 0
         AddNewBlockDrawings = AddNewBlockDrawingsByType(BlockType.Vorlage, m_newVorlageItems, designationList, countNewBlocks, prgBar)
         addCount.Add(BlockType.Vorlage, countNewBlocks)
      Catch ex As Exception
         AddNewBlockDrawings = True
      End Try
   End Function
   ''' <summary>
   ''' Values are the TypenId numbers stored in block rows. Only Stempel, Nordpfeil, Legende and
   ''' Vorlage have root nodes and prefixes, so a lookup of m_blockShortcut for types 5 or 6 throws.
   ''' </summary>
   Private Enum BlockType As Integer
      Stempel = 2
      Nordpfeil = 4
      Legende = 7
      Sonstig = 6
      Koordinaten = 5
      Vorlage = 8
   End Enum
   ''' <summary>
   ''' Registers the drawing currently open as a new block: it makes the designation and the block
   ''' name unique, copies the drawing into the type folder, adds and selects the tree node, exports
   ''' its WMF and saves.
   ''' </summary>
   Public Function AddNewBlockDrawing(designation As String, typenId As Integer, blockName As String) As Boolean
      Try
         designation = GetNewUniqueDesignation(designation)
         blockName = GetNewUniqueBlockName(blockName, typenId)
         If designation <> String.Empty And blockName <> String.Empty Then
            ' For example, type 2 with name "Kopf" gives the Stempel folder + "\Kopf.dwg".
            Dim blockFileName As String = IO.Path.Combine(GetFilePathByNodeKey(m_blockShortcut(typenId)), blockName) & ".dwg"
            ' The copy is skipped when the open drawing already is the target, compared ignoring
            ' case, so the file is not copied onto itself.
            If UCase(blockFileName) <> UCase(basMain.AcadObj.GetAcadDocFullname()) Then
               IO.File.Copy(basMain.AcadObj.GetAcadDocFullname, blockFileName, True)
            End If
            AddNewBlockDrawing = AddNewBlockItem(designation, typenId, blockName, True)
            ' Works from the selected node and m_block, so it relies on the new node having been
            ' selected just above; its result is ignored.
            CreateWmfFile()
            ' Saving happens only when the row was added.
            If AddNewBlockDrawing = False Then
               AddNewBlockDrawing = basMain.Def.UpdateBloecke
               AddNewBlockDrawing = basMain.WriteDefData
            End If
         Else
            AddNewBlockDrawing = True
         End If
      Catch ex As Exception
         AddNewBlockDrawing = True
      End Try
   End Function
   ''' <summary>
   ''' Adds a row through Def.AddBloecke and, when that returns False, treats Def.Bloecke as the new
   ''' row: it sets the block name and adds a node keyed by prefix and new id, for example "LE42".
   ''' selectNode decides whether the tree selection moves to the new node.
   ''' </summary>
   Public Function AddNewBlockItem(designation As String, typenId As Integer, blockName As String, selectNode As Boolean) As Boolean
      Try
         Dim writeDefData As Boolean = False

         If basMain.Def.AddBloecke(designation, typenId, writeDefData) = False Then
            basMain.Def.Bloecke.Block = blockName

            Dim parentNode As TreeNode = Nothing
            Dim newNode As TreeNode = Nothing
            Select Case typenId
               Case BlockType.Stempel
                  parentNode = m_nodeStempel
               Case BlockType.Nordpfeil
                  parentNode = m_nodeNord
               Case BlockType.Legende
                  parentNode = m_nodeLegende
               Case BlockType.Vorlage
                  parentNode = m_nodeVorlage
            End Select
            If parentNode IsNot Nothing Then
               newNode = parentNode.Nodes.Add(m_blockShortcut(typenId) & basMain.Def.Bloecke.BlockId.ToString, designation)
               newNode.ImageKey = "T" & typenId.ToString
               If selectNode = True Then
                  mfrmBibliothek.trvBlocks.SelectedNode = newNode
               End If
            End If
         End If
      Catch ex As Exception
         AddNewBlockItem = True
      End Try
   End Function
   ''' <summary>
   ''' Adds one row per file name. "Kopf.dwg" becomes block name "Kopf", and its designation is made
   ''' unique against designationList, which grows after each success, so two "Kopf" files in
   ''' different folders get different designations.
   ''' </summary>
   Private Function AddNewBlockDrawingsByType(typenId As Integer, fileList As List(Of String), ByRef designationList As List(Of String), ByRef countNewBlocks As Integer, prgBar As ProgressBar) As Boolean
      Try
         Dim newDesignation As String = String.Empty
         For Each nameItem As String In fileList
            Dim blockName As String = Utils.GetFileNameWithoutExtension(nameItem)
            newDesignation = Utils.GetNextUniqueText(blockName, designationList)
            If AddNewBlockItem(newDesignation, typenId, blockName, False) = False Then
               countNewBlocks += 1
               designationList.Add(newDesignation)
            End If
            prgBar.Increment(1)
         Next
      Catch ex As Exception
         AddNewBlockDrawingsByType = True
      End Try
   End Function
   ''' <summary>
   ''' Formats a protocol line. Names from the scan contain no "*", so they appear as "- Kopf.dwg";
   ''' with a "*" after index 0, the text is kept from one character before it.
   ''' </summary>
   Private Function GetDlgFileInfo(fileItem As String) As String
      GetDlgFileInfo = fileItem
      Try
         Dim separatorPos As Integer = fileItem.LastIndexOf("*")
         If separatorPos > 0 Then
            GetDlgFileInfo = "- " & fileItem.Substring(separatorPos - 1)
         Else
            GetDlgFileInfo = "- " & fileItem
         End If
      Catch ex As Exception
         GetDlgFileInfo = String.Empty
      End Try
   End Function
   ''' <summary>
   ''' Lists the .dwg files of one type folder that have no registered block and adds them to that
   ''' type's list. A missing folder adds nothing.
   ''' </summary>
   Private Function CheckNewFilesByType(blkFileNames As List(Of String), blkType As BlockType) As Boolean
      Try
         Dim blockPath As String = GetFilePathByNodeKey(m_blockShortcut(blkType))
         If IO.Directory.Exists(blockPath) Then
            Dim dwgFiles As String() = IO.Directory.GetFiles(blockPath, "*.dwg")
            For fileIndex As Integer = 0 To UBound(dwgFiles)
               Dim dwgFileInfo As IO.FileInfo = New IO.FileInfo(dwgFiles(fileIndex))
               ' For an Integer-based enum, GetHashCode gives the underlying value, so Stempel
               ' yields "2", the same digits TypenId.ToString gives for registered rows.
               Dim fileKey As String = blkType.GetHashCode.ToString & "*" & UCase(dwgFileInfo.Name)
               If blkFileNames.Contains(fileKey) = False Then
                  Select Case blkType
                     Case BlockType.Stempel
                        m_newStempelItems.Add(dwgFileInfo.Name)
                     Case BlockType.Nordpfeil
                        m_newNordItems.Add(dwgFileInfo.Name)
                     Case BlockType.Legende
                        m_newLegendeItems.Add(dwgFileInfo.Name)
                     Case BlockType.Vorlage
                        m_newVorlageItems.Add(dwgFileInfo.Name)
                  End Select
               End If
            Next
         End If
      Catch ex As Exception
         CheckNewFilesByType = True
      End Try
   End Function
   ''' <summary>
   ''' Makes the block name unique against existing blocks of the same type only; on an exception
   ''' the name is returned unchanged.
   ''' </summary>
   Private Function GetNewUniqueBlockName(blkName As String, blkType As BlockType) As String
      GetNewUniqueBlockName = blkName
      Try
         Dim blockNameList As List(Of String) = GetInformationList(blkType)
         GetNewUniqueBlockName = Utils.GetNextUniqueText(blkName, blockNameList)
      Catch ex As Exception
         GetNewUniqueBlockName = blkName
      End Try
   End Function
   ''' <summary>
   ''' Rebuilds the tree with the search text as a filter, then refreshes or clears the detail area
   ''' according to whatever node is still selected.
   ''' </summary>
   Public Function FindNode(key As String) As Boolean
      Try
         FindNode = FillChildNodes(key)
         If mfrmBibliothek.trvBlocks.SelectedNode Is Nothing Then
            EnabledControls(False)
         Else
            FindNode = SetNodeValues(mfrmBibliothek.trvBlocks.SelectedNode)
         End If
      Catch ex As Exception
         FindNode = True
      End Try
   End Function
   Public Function TestJigSel() As Boolean
   End Function

End Class
