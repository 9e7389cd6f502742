' This wizard page chooses a Stempel block and a Nordpfeil block for the current CAD layout, puts
' them into the layout and can hand one over for interactive moving. InitData loads both block
' lists into the combo boxes. FillData runs on Load: it preselects values from the option defaults
' for a new layout, or from the blocks already in an existing one, and restores any selections
' left in CadLayout.JigIdList by a position button. When the page closes with Weiter, the chosen
' blocks are inserted or swapped in the layout, and a cleared combo leads to a delete only after
' the user confirms. The position buttons apply the block at once, store both selections, set the
' jig fields on CadLayout and close the page.
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data
Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Wizard

Public Class frmWizLayoutBlockPage

#Region " Membervariablen "

    ''' <summary>
    ''' FillData compares this with CadLayout.Handle and preselects the combos only when they
    ''' differ, so coming back to the page for the same layout keeps the user's choices. Starting
    ''' empty makes the first FillData preselect, unless the layout handle is itself empty.
    ''' </summary>
    Private m_currentLayoutHandle As String = String.Empty 'Identifikation für einen Wechsel des Layout 

    'Navigator
    Private m_navctl As ExtendedNavigatorControl

    'Struktur
    Private m_itemListStp As Dictionary(Of Int32, String)
    ''' <summary>
    ''' Maps block DB id to display text for each combo. FillBlockListe fills the maps, and FillData
    ''' may add a bracketed entry for a block that the layout already uses.
    ''' </summary>
    Private m_itemListNrd As Dictionary(Of Int32, String)

    'Offsetwerte für den Einbau in den Layout
    Private m_plotOff() As Double = New Double(1) {}

    ''' <summary>
    ''' DB id of the entry FillData added to m_itemListStp (m_xItemNrd does the same for
    ''' m_itemListNrd), or -1 if none was added. The next FillData removes that entry first, so a
    ''' bracketed block from an earlier layout does not stay in the list.
    ''' </summary>
    Private m_xItemStp As Integer = - 1
    Private m_xItemNrd As Integer = - 1

#End Region

#Region " Eigenschaften "

#End Region

#Region " Events "

    ''' <summary>
    ''' Plotter offsets are read before FillData because every InsertBlock on this page places
    ''' blocks at m_plotOff(0), m_plotOff(1).
    ''' </summary>
    Private Sub frmWizLayoutObjPage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GetFormResStrings(Me, 1)

        'Layout Plottereinstellungen lesen
        m_plotOff = basCommon.GetPlotterOffsetValues(CadLayout.Plotter)

        'Navigator
        If m_navctl Is Nothing Then m_navctl = WizardBase.GetNavigatorControlByForm(Me)

        'Daten einfüllen
        Call FillData()
    End Sub

    ''' <summary>
    ''' Apart from the cancel handling, layout changes happen only for Weiter. Stempel is handled
    ''' first, then Nordpfeil, each in the same three-way pattern.
    ''' </summary>
    Private Sub frmWizLayoutObjPage_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Call SaveFormsettings(Me)

        ' Cancel asks for confirmation, except when a position button set Action to close the page
        ' for placement.
        If WizardControl.ButtonValue = PageButtons.Abbrechen And WizardBase.CloseMode <> WizardBase.PageCloseMode.Action Then
            WizardBase.CloseMode = WizardBase.PageCloseMode.Message
            WizardBase.CloseQuestionTextTag = "1501" 'wirklich abbrechen
        End If

        'Daten nur übernehmen wenn auch OK gewählt wurde
        If WizardControl.ButtonValue = PageButtons.Weiter Then

            Dim msgBox As ExtendedMessageBox = New ExtendedMessageBox(WizardBase.Res.StrResManager)
            Dim xTmp As Integer

            'Stempelfeld einbauen
            xTmp = GetComboBoxValue(cboStempel)
            ' A value above 0 means a block is chosen. The block is inserted when the layout has
            ' no Stempel, its reference is swapped when the id differs, and nothing happens when
            ' the id matches. Example: the layout holds Stempel id 12 and the combo shows 15, so
            ' ChangeBlockRef is called with 15.
            If xTmp > 0 Then
                'Block einfügen
                If Not CadLayout.StempelExists Then
                    ' Def.SelectBloecke is always called with the id before InsertBlock or
                    ' ChangeBlockRef, here and in the position buttons.
                    Def.SelectBloecke(xTmp)
                    CadLayout.InsertBlock(CLayout.BlockType.CadStempel, xTmp, 1, 0, - 1, m_plotOff(0), m_plotOff(1))
                    'Instanz einlesen
                ElseIf xTmp <> CadLayout.Stempel.DbId Then
                    Def.SelectBloecke(xTmp)
                    CadLayout.ChangeBlockRef(CLayout.BlockType.CadStempel, xTmp)
                End If

            Else
                If CadLayout.StempelExists Then
                    ' The layout block is deleted only on Yes. On any other answer it stays, even
                    ' though the combo shows no block.
                    If msgBox.MsgBox(ExtendedMessageBox.MessageType.Question, 5563) = Windows.Forms.DialogResult.Yes Then
                        CadLayout.DeleteStempel() 'übrprüfen
                    End If
                End If
            End If

            'prüfe ob wirklich nicht übernommen
            If xTmp > 0 AndAlso Not CadLayout.StempelExists Then
                ' Reached when a block was chosen but the layout still has no Stempel after the
                ' insert. The combo is reset to -1, and its text after that reset becomes the
                ' message's replace value.
                cboStempel.SelectedValue = - 1
                msgBox.ReplaceValue = cboStempel.Text
                msgBox.MsgBox(ExtendedMessageBox.MessageType.Info, 5160)
            End If

            'Nordpfeil einbauen
            xTmp = GetComboBoxValue(cboNord)
            ' Same logic as for the Stempel, using the Nordpfeil state of the layout and message
            ' ids 5564 and 5161.
            If xTmp > 0 Then

                If Not CadLayout.NordpfeileExists Then
                    Def.SelectBloecke(xTmp)
                    CadLayout.InsertBlock(CLayout.BlockType.CadNordpfeil, xTmp, 1, 0, - 1, m_plotOff(0), m_plotOff(1))
                ElseIf xTmp <> CadLayout.Nordpfeil.DbId Then
                    Def.SelectBloecke(xTmp)
                    CadLayout.ChangeBlockRef(CLayout.BlockType.CadNordpfeil, xTmp)
                End If

            Else
                If CadLayout.NordpfeileExists Then
                    If msgBox.MsgBox(ExtendedMessageBox.MessageType.Question, 5564) = Windows.Forms.DialogResult.Yes Then
                        CadLayout.DeleteNordpfeil() 'übrprüfen
                    End If
                End If
            End If

            'prüfe ob wirklich nicht übernommen
            If xTmp > 0 AndAlso Not CadLayout.NordpfeileExists Then
                cboNord.SelectedValue = - 1
                msgBox.ReplaceValue = cboNord.Text
                msgBox.MsgBox(ExtendedMessageBox.MessageType.Info, 5161)
            End If


            msgBox = Nothing

            'Navigator aktivieren
            Call EnabledNavItems(True)
        End If
    End Sub


#End Region

#Region " Funktionen "

    ''' <summary>
    ''' Uses the text of lblUnknown for an empty block name and returns any other name unchanged.
    ''' </summary>
    Private Function GetBlockname(ByVal blkName As String) As String
        If blkName = String.Empty Then
            Return lblUnknown.Text
        Else
            Return blkName
        End If
    End Function

    ''' <summary>
    ''' Returns False on success and True if any exception was caught, as the other error-flag
    ''' functions here do. The order is: drop the temporary list entries, preselect if the layout
    ''' changed, restore jig selections, then update the buttons and the navigator.
    ''' </summary>
    Public Function FillData() As Boolean
        Try
            '21.12.2006: Inserieren bereits vorhandener Blöcke, reservierte ID´s aus vorheriger Wizard-Verwendung bereinigen
            If m_xItemStp > 0 And m_itemListStp.ContainsKey(m_xItemStp) Then
                m_itemListStp.Remove(m_xItemStp)
                FillBlockComboBoxByItemList(cboStempel, m_itemListStp)
            End If
            If m_xItemNrd > 0 And m_itemListNrd.ContainsKey(m_xItemNrd) Then
                m_itemListNrd.Remove(m_xItemNrd)
                FillBlockComboBoxByItemList(cboNord, m_itemListNrd)
            End If
            ' Reset so that only entries added during this call are remembered for the next
            ' cleanup.
            m_xItemStp = - 1
            m_xItemNrd = - 1

            'Füllen der Combobox (Blockauswahl) (vor dem Füllen der Blockliste wurde die Liste noch überprüft)
            If CadLayout.Handle <> m_currentLayoutHandle Then
                m_currentLayoutHandle = CadLayout.Handle

                'Neue Layout
                If CadLayout.NewLayout Then

                    'Voreinstellung
                    If Def.Optionen.IsStempelNull Then
                        ' -1 means no block selected. For a new layout the defaults come from
                        ' Def.Optionen when they are set.
                        SetComboBoxValue(cboStempel, - 1)
                    Else
                        SetComboBoxValue(cboStempel, Def.Optionen.Stempel)
                    End If

                    If Def.Optionen.IsNordpfeilNull Then
                        SetComboBoxValue(cboNord, - 1)
                    Else
                        SetComboBoxValue(cboNord, Def.Optionen.Nordpfeil)
                    End If

                    'Bestehende Layout
                Else
                    'Stempelfeld
                    If Not CadLayout.StempelExists Then
                        SetComboBoxValue(cboStempel, - 1)
                    Else
                        ' The block used in the layout may not be among the offered items.
                        ' Example: the layout uses id 40, which is not in the map, so "[Name]" is
                        ' added under 40, the combo is refilled, and 40 is remembered in
                        ' m_xItemStp for removal next time.
                        If Not m_itemListStp.ContainsKey(CadLayout.Stempel.DbId) Then
                            m_itemListStp.Add(CadLayout.Stempel.DbId, "[" & CadLayout.Stempel.Blockname & "]")
                            FillBlockComboBoxByItemList(cboStempel, m_itemListStp)
                            m_xItemStp = CadLayout.Stempel.DbId
                        End If
                        SetComboBoxValue(cboStempel, CadLayout.Stempel.DbId)
                    End If

                    'Nordpfeil
                    If Not CadLayout.NordpfeileExists Then
                        SetComboBoxValue(cboNord, - 1)
                    Else
                        If Not m_itemListNrd.ContainsKey(CadLayout.Nordpfeil.DbId) Then
                            m_itemListNrd.Add(CadLayout.Nordpfeil.DbId, "[" & CadLayout.Nordpfeil.Blockname & "]")
                            FillBlockComboBoxByItemList(cboNord, m_itemListNrd)
                            m_xItemNrd = CadLayout.Nordpfeil.DbId
                        End If
                        SetComboBoxValue(cboNord, CadLayout.Nordpfeil.DbId)
                    End If
                End If
            End If

            ' Runs after the preselection, so selections saved before a jig overwrite the defaults
            ' or the layout values.
            Call SetIdCboValuesByJigIdList() ' bereits eine neue Position festgelegt und neuer Page-Aufruf
            Call EnabledByCboValues()

            ' Recomputed on each fill because the Stempel state of the layout may have changed.
            Call EnabledNavItems(True)

            Return False

        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Errors from building the lists are shown to the user and not passed on.
    ''' </summary>
    Public Function InitData() As Boolean
        Try
            Call FillBlockListe()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Any error jumps to Err, which shows a critical message and returns True. A normal run
    ''' returns False.
    ''' </summary>
    Private Function FillBlockListe() As Boolean
        On Error GoTo Err

        Dim blnErr As Boolean = False

        m_itemListStp = GetBlockItemList(DefData.BlockTyp.Stempel)
        m_itemListNrd = GetBlockItemList(DefData.BlockTyp.Nordpfeil)

        FillBlockComboBoxByItemList(cboStempel, m_itemListStp)
        FillBlockComboBoxByItemList(cboNord, m_itemListNrd)

        Return blnErr
Err:
        blnErr = True
        MsgBox("Fehler bei der Listenerstellung der Blocklisten!", MsgBoxStyle.Critical, AppTitle)
        Return blnErr
    End Function


    ''' <summary>
    ''' Each position button is enabled only while its combo holds an id above 0, so placing needs a
    ''' chosen block. The combo change handlers call this again.
    ''' </summary>
    Private Function EnabledByCboValues() As Boolean
        If GetComboBoxValue(cboStempel) > 0 Then
            cmdPktStempel.Enabled = True
        Else
            cmdPktStempel.Enabled = False
        End If

        If GetComboBoxValue(cboNord) > 0 Then
            cmdPktNord.Enabled = True
        Else
            cmdPktNord.Enabled = False
        End If
    End Function

    ''' <summary>
    ''' With mode True all navigator links are enabled first, then item 8 is disabled when there is
    ''' no Stempel or the Stempel has no attribute values. Any exception, such as a missing
    ''' navigator, returns True.
    ''' </summary>
    Private Function EnabledNavItems(ByVal mode As Boolean) As Boolean
        Try
            If m_navctl Is Nothing Then m_navctl = WizardBase.GetNavigatorControlByForm(Me)
            If mode Then
                m_navctl.EnabledLinkLabelItems(True)

                'Rahmendetails nicht wenn Stempelfeld nicht da
                If Not CadLayout.StempelExists Then
                    m_navctl.EnabledLinkLabelItems(False, 8)
                Else
                    'Rahmenpakete nicht wenn Stempelfeld ohne Attributwerte
                    If Not CadLayout.Stempel.AttributesExists Then m_navctl.EnabledLinkLabelItems(False, 8)
                End If

            Else
                m_navctl.EnabledLinkLabelItems(False, 3, 9)
            End If
        Catch ex As Exception
            Return True
        End Try

    End Function

    Private Function ShowLegNavigator(ByVal showNav As Boolean) As Boolean
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowLegNavigator(True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowLegNavigator(False)
    End Sub

#End Region

#Region " Events() "

    Private Sub cboStempel_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStempel.SelectedValueChanged
        EnabledByCboValues()
    End Sub
    Private Sub cboNord_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNord.SelectedValueChanged
        EnabledByCboValues()
    End Sub
    Private Sub cboLegende_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        EnabledByCboValues()
    End Sub

    ''' <summary>
    ''' Returns currentBlkId unchanged if the selection form throws. Otherwise it returns whatever
    ''' the form reports as SelectedBlockId.
    ''' </summary>
    Private Function GetBlockIdBySelectionForm(byval blockType as Integer, ByVal currentBlkId As Integer) As Integer
        Dim blkId As Integer = currentBlkId
        Try
            'Formular zur Wahl eines Blockes aufrufen
            Dim bloackSelForm As New CfrmBlockSelection(blockType, currentBlkId)
            bloackSelForm.OpenForm()
            blkId = bloackSelForm.SelectedBlockId
        Catch ex As System.Exception
        End Try
        Return blkId
    End Function

    Private Sub cmdStempel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStempel.Click
        Dim selectedBlockId As Integer
        Dim newBlockId As Integer

        ' The combo is set only when the id changed, which fires SelectedValueChanged and updates
        ' the position buttons.
        selectedBlockId = CInt(cboStempel.SelectedValue)
        newBlockId = GetBlockIdBySelectionForm(DefData.BlockTyp.Stempel, selectedBlockId)

        If selectedBlockId <> newBlockId Then cboStempel.SelectedValue = newBlockId
    End Sub

    Private Sub cmdNord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNord.Click
        Dim selectedBlockId As Integer
        Dim newBlockId As Integer

        selectedBlockId = CInt(cboNord.SelectedValue)
        newBlockId = GetBlockIdBySelectionForm(DefData.BlockTyp.Nordpfeil, selectedBlockId)

        If selectedBlockId <> newBlockId Then cboNord.SelectedValue = newBlockId
    End Sub

    Private Sub WizardControl_Load(sender As Object, e As EventArgs) Handles WizardControl.Load
    End Sub

#End Region

    ''' <summary>
    ''' Makes sure the chosen Stempel is in the layout, checks that it has a handle, then passes it
    ''' to the jig and closes the page. The page is closed only when CadLayout.JigObjectHandle is
    ''' not empty.
    ''' </summary>
    Private Sub cmdPktStempel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPktStempel.Click
        Try
            Dim xBlkId As Integer = GetComboBoxValue(cboStempel)
            'prüfen ob Block nachgeladen werden muß
            If xBlkId > 0 Then
                'Block einfügen
                If Not CadLayout.StempelExists Then
                    Def.SelectBloecke(xBlkId)
                    CadLayout.InsertBlock(CLayout.BlockType.CadStempel, xBlkId, 1, 0, - 1, m_plotOff(0), m_plotOff(1))
                    'Instanz einlesen
                ElseIf xBlkId <> CadLayout.Stempel.DbId Then
                    Def.SelectBloecke(xBlkId)
                    CadLayout.ChangeBlockRef(CLayout.BlockType.CadStempel, xBlkId)
                End If
            End If

            'Test ob alle benötigten Informationen zu einem Block vorhanden sind
            If Not ValidateBlockHandle(0) Then
                ' Both combo ids are saved before closing so that FillData can restore them
                ' through SetIdCboValuesByJigIdList on the next visit.
                Call ReadJigIdList()
                CadLayout.JigWizadPage = 6
                CadLayout.JigPrompt = lblMove.Text
                CadLayout.JigObjectHandle = CadLayout.Stempel.Handle
                ' Action stops FormClosing from asking whether to cancel.
                WizardBase.CloseMode = WizardBase.PageCloseMode.Action
                CadLayout.JigAction = CLayout.ObjectAction.Move
                EnabledNavItems(True)
            End If
        Catch ex As System.Exception
            ' Action is also set when an exception occurs, so a close triggered by a jig handle
            ' set earlier does not ask for cancel confirmation.
            WizardBase.CloseMode = WizardBase.PageCloseMode.Action
        End Try

        ' Me.Close raises FormClosing, where the Action close mode stops the cancel question.
        If CadLayout.JigObjectHandle <> String.Empty Then Me.Close()
    End Sub

    ''' <summary>
    ''' Same steps as cmdPktStempel_Click but for the Nordpfeil, with ValidateBlockHandle(1). Unlike
    ''' the Stempel version, it does not call EnabledNavItems before closing.
    ''' </summary>
    Private Sub cmdPktNord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPktNord.Click
        Try
            Dim xBlkId As Integer = GetComboBoxValue(cboNord)
            'prüfen ob Block nachgeladen werden muß
            If xBlkId > 0 Then
                'Block einfügen
                If Not CadLayout.NordpfeileExists Then
                    Def.SelectBloecke(xBlkId)
                    CadLayout.InsertBlock(CLayout.BlockType.CadNordpfeil, xBlkId, 1, 0, - 1, m_plotOff(0), m_plotOff(1))
                    'Instanz einlesen
                ElseIf xBlkId <> CadLayout.Nordpfeil.DbId Then
                    Def.SelectBloecke(xBlkId)
                    CadLayout.ChangeBlockRef(CLayout.BlockType.CadNordpfeil, xBlkId)
                End If
            End If

            'Test ob alle benötigten Informationen zu einem Block vorhanden sind
            If Not ValidateBlockHandle(1) Then
                Call ReadJigIdList()
                CadLayout.JigWizadPage = 6
                CadLayout.JigPrompt = lblMove.Text
                CadLayout.JigObjectHandle = CadLayout.Nordpfeil.Handle
                WizardBase.CloseMode = WizardBase.PageCloseMode.Action
                CadLayout.JigAction = CLayout.ObjectAction.Move
            End If
        Catch ex As System.Exception
            WizardBase.CloseMode = WizardBase.PageCloseMode.Action
        End Try

        If CadLayout.JigObjectHandle <> String.Empty Then Me.Close()

    End Sub

    ''' <summary>
    ''' blkTp 0 checks the Stempel and any other value checks the Nordpfeil. The result is True when
    ''' the block is missing, has an empty handle or the check throws, and in that case error 5170
    ''' is shown.
    ''' </summary>
    Private Function ValidateBlockHandle(ByVal blkTp As Short) As Boolean
        Dim blnErr As Boolean = False

        Try
            If blkTp = 0 Then
                If Not CadLayout.StempelExists Then
                    blnErr = True
                ElseIf CadLayout.Stempel.Handle = String.Empty Then
                    blnErr = True
                End If
            Else
                If Not CadLayout.NordpfeileExists Then
                    blnErr = True
                ElseIf CadLayout.Nordpfeil.Handle = String.Empty Then
                    blnErr = True
                End If
            End If
        Catch ex As System.Exception
            blnErr = True
        End Try

        If blnErr Then
            Dim msgBox As ExtendedMessageBox = New ExtendedMessageBox(WizardBase.Res.StrResManager)
            msgBox.MsgBox(ExtendedMessageBox.MessageType.Error, 5170)
        End If
        Return blnErr
    End Function

    ''' <summary>
    ''' Index 0 holds the Stempel id and index 1 the Nordpfeil id, which is the order
    ''' SetIdCboValuesByJigIdList reads. Unselected combos are stored with their value as well.
    ''' </summary>
    Private Function ReadJigIdList() As Boolean
        Dim blnErr As Boolean = False

        Try
            Dim idList As Generic.List(Of Integer) = New Generic.List(Of Integer)

            idList.Add(GetComboBoxValue(cboStempel))
            idList.Add(GetComboBoxValue(cboNord))

            CadLayout.JigIdList = idList
        Catch ex As System.Exception
            blnErr = True
        End Try

        Return blnErr
    End Function

    ''' <summary>
    ''' The saved ids are applied only when the list has exactly two entries. The list is set to
    ''' Nothing afterwards in every case that does not throw, so a later visit does not apply it
    ''' again.
    ''' </summary>
    Private Function SetIdCboValuesByJigIdList() As Boolean
        Dim blnErr As Boolean = False

        Try
            If Not CadLayout.JigIdList Is Nothing Then
                If CadLayout.JigIdList.Count = 2 Then
                    cboStempel.SelectedValue = CadLayout.JigIdList.Item(0)
                    cboNord.SelectedValue = CadLayout.JigIdList.Item(1)
                End If
            End If
            CadLayout.JigIdList = Nothing
        Catch ex As System.Exception
            blnErr = True
        End Try

        Return blnErr
    End Function

End Class
