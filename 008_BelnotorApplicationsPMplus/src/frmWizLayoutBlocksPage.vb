' Runs the wizard page where the user lists the legend blocks of the current layout in the grid
' dgvLegenden, which is bound to CadLayout.LegendenDataTable. On load, FillData reuses that table,
' rebuilds it or validates it, then binds it to the grid. cmdLegende opens a block picker and
' writes the chosen id into the current row, or appends a row if no cell is current. cmdPktLegende
' inserts or re-references the current legend, sets the jig fields and CloseMode Action, then
' closes the page so the legend can be placed in the drawing. Leaving the page with Weiter syncs
' every row into the drawing and can delete legends after the user confirms.
Imports Belnotor.Applications
Imports Belnotor.Applications.PMplus.CAD.CLayout
Imports Belnotor.Applications.PMplus.Data.DefData

Public Class frmWizLayoutBlocksPage

    ' Klassenmember
    Private m_currentLayoutHandle As String = String.Empty
    ''' <summary>
    ''' Navigator of this wizard, looked up on first load; FormClosing reads its item 8 to choose
    ''' the next page.
    ''' </summary>
    Private m_navctl As Controls.ExtendedNavigatorControl
    ''' <summary>
    ''' Set to True by UserDeletedRow and reset to False by each FillData.
    ''' </summary>
    Private m_rowDelete As Boolean = false

    ''' <summary>
    ''' Two plotter offsets, passed as the last two InsertBlock arguments; reloaded from
    ''' CadLayout.Plotter before each insert.
    ''' </summary>
    Dim m_plotOff(1) As Double

    ' ***** Ereignisse *********

    Private Sub frmWizLayoutObjPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Ressourcen einlesen
        GetFormResStrings(Me, 1)

        ' Navigator zuordnen
        If m_navctl Is Nothing Then m_navctl = Wizard.WizardBase.GetNavigatorControlByForm(Me)

        ' Anzeigewerte je nach Daten anpassen
        FillData()

        ' nicht sichtbare Spalten
        dgvLegenden.Columns("LegendenId").Visible = True
        dgvLegenden.Columns("Column1").Visible = False
        dgvLegenden.Columns("chandle").Visible = False
        dgvLegenden.Columns("optionslegendenid").Visible = False
    End Sub

    Private Sub frmWizLayoutObjPage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        SaveFormsettings(Me)

        ' The offsets are read before the row loop below, so every insert made there uses the
        ' current plotter.
        m_plotOff = GetPlotterOffsetValues(CadLayout.Plotter)


        ' CloseMode Action is set by cmdPktLegende_Click before it closes the page to position a
        ' legend, so closing for that reason never sets the close question.
        If WizardControl.ButtonValue = PageButtons.Abbrechen And Not Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Action Then
            Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Message
            Wizard.WizardBase.CloseQuestionTextTag = "1501"

        End If
        ' If navigator item 8 is enabled the wizard moves to page 7, otherwise to page 8.
        If WizardControl.ButtonValue = PageButtons.Weiter Then
            If m_navctl.IsItemEnabled(8) Then
                Wizard.WizardBase.CurrentPage = 7
            Else
                Wizard.WizardBase.CurrentPage = 8

            End If

            Dim row As DataRow
            ' Rows with LegendenId 0 or less keep their handle unchanged. For a positive id, an
            ' empty chandle means the legend is not in the drawing yet, so it is inserted. A
            ' handle whose block has a different DbId is re-referenced instead. Example: id 12
            ' with chandle empty calls InsertBlock, and the new handle is written back into the
            ' row.
            For Each row In CadLayout.LegendenDataTable.Rows
                If row.RowState = DataRowState.Deleted Then
                    row.Delete()
                Else
                    Dim chandle As String = row.Item("chandle").ToString
                    ' Both id columns must hold numeric text; an empty or non-numeric value makes
                    ' Convert.ToInt32 throw out of this handler.
                    Dim LegendenId As Integer = Convert.ToInt32(row.Item("LegendenId").ToString)
                    Dim optionslegendenid As Integer = Convert.ToInt32(row.Item("optionslegendenid").ToString)
                    '' neue 
                    If LegendenId > 0 Then
                        If chandle = String.Empty Then
                            ' Def.SelectBloecke is called with the id just before each InsertBlock
                            ' or ChangeBlockRef in this file.
                            Def.SelectBloecke(LegendenId)
                            chandle = CadLayout.InsertBlock(BlockType.Legende, LegendenId, 1, 0, optionslegendenid, m_plotOff(0), m_plotOff(1))
                        Else
                            If LegendenId <> CadLayout.Legenden.Item(chandle).DbId Then
                                Def.SelectBloecke(LegendenId)
                                chandle = CadLayout.ChangeBlockRef(BlockType.Legende, LegendenId, chandle)
                            End If
                        End If
                    End If
                    row.Item("chandle") = chandle
                End If
            Next

            '' Local löschen
            If CadLayout.LegendenExists Then
                ' The legends in the delete list are removed only if the user answers Yes to
                ' message 5565; otherwise they stay.
                Dim legendendeletelist As List(Of String) = CadLayout.GetLegendenDeleteList
                If legendendeletelist.Count > 0 Then
                    If New Belnotor.Applications.Controls.ExtendedMessageBox(Wizard.WizardBase.Res.StrResManager).MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Question, 5565) = DialogResult.Yes Then
                        For Each Legdel As String In legendendeletelist
                            CadLayout.DeleteLegende(Legdel)
                        Next
                    End If
                End If
            End If
        End If

    End Sub

    'Anzeigedaten befüllen
    Function FillData() As Boolean
        Dim err As Boolean = False
        m_rowDelete = False

        Try
            '======= Legendenliste...

            'Beim erstmaligen betreten des Formulars oder 
            'bei neuem Layout/Layoutvariante/Format/Format Variante muss die 
            'BlocksDataTable mit definierten Werten gefüllt werden
            If Not CadLayout.LegendenDataTable Is Nothing Then
                ' The table name holds the layout label it was built for. If it differs from the
                ' current label, the cached table is dropped and rebuilt.
                If CadLayout.Bezeichnung <> CadLayout.LegendenDataTable.TableName Then
                    CadLayout.LegendenDataTable = Nothing
                End If
            End If

            If CadLayout.LegendenDataTable Is Nothing Then
                ' A missing table is built with True when the layout has no legends and with False
                ' when it has some; a kept table is validated instead.
                If Not CadLayout.LegendenExists Then
                    err = CadLayout.GetLegendenDataTable(True)
                Else
                    err = CadLayout.GetLegendenDataTable(False)
                End If
            Else
                err = CadLayout.ValidateLegendenDataTable
            End If

            dgvLegenden.DataSourceVisualization(CadLayout.LegendenDataTable)

            EnabledPosition()

            err = False

        Catch ex As Exception
            ' True means failure in this method and in the other Boolean helpers of this page.
            err = True
        End Try

        Return err
    End Function

    'Formularinhalt
    Function InitData() As Boolean

        ' Shows the exception text and returns True; on success the function ends without Return
        ' and yields False.
        Try
            FillBlockListe()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return True
        End Try

    End Function

    'Cbo: Liste laden
    Private Function FillBlockListe() As Boolean
        On Error GoTo ErrExit

        FillBlockListe = False

        ' LegendenId
        Dim cbo As Belnotor.Applications.Controls.ExtendedDataGridViewComboBoxColumn = dgvLegenden.Columns(0)
        cbo.DataPropertyName = "LegendenId"
        FillBlockComboBox(cbo, BlockTyp.Legende)

        Exit Function

ErrExit:
        FillBlockListe = True
        MsgBox("Fehler bei der Listenerstellung der Blocklisten!", MsgBoxStyle.Critical, AppTitle)
        Exit Function
    End Function

    'Contextmenü: Befehlssteuerung 
    Private Sub cmsLegenden_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsLegenden.Opening
        On Error Resume Next

        'aktuell Zeile löschen/neue Zeile hinzufügen
        If dgvLegenden.RowCount > 1 And dgvLegenden.CurrentRow.Index + 1 < dgvLegenden.RowCount Then
            delLegendeToolStripMenuItem.Enabled = True
        Else
            delLegendeToolStripMenuItem.Enabled = False
        End If
    End Sub

    'löscht eine Zeile aus der Datengridview 
    Function LegendenRowDelete() As Boolean
        On Error GoTo ErrExit

        LegendenRowDelete = False

        'aktuell Zeile löschen
        If Not dgvLegenden.CurrentCell Is Nothing Then
            dgvLegenden.Rows.Remove(dgvLegenden.CurrentRow)
        End If

        ' Once a single row remains, EnabledKillButtonLegenden(False) disables cmdPktLegende.
        If dgvLegenden.Rows.Count = 1 Then
            EnabledKillButtonLegenden(False)
        End If

        Exit Function

ErrExit:
        LegendenRowDelete = True
        MsgBox("Fehler beim Löschen der Legendenvorlage!", MsgBoxStyle.Critical, AppTitle)
        Exit Function
    End Function

    'Legendenzeile zur Gridview hinzufügen
    Function LegendenRowAdd() As Boolean
        On Error GoTo ErrExit

        LegendenRowAdd = False
        'neue Zeile hinzufügen
        dgvLegenden.CurrentCell = dgvLegenden.Rows(dgvLegenden.RowCount - 1).Cells(0)
        dgvLegenden.BeginEdit(True)

        Exit Function

ErrExit:
        LegendenRowAdd = True
        MsgBox("Fehler beim Hinzufügen der Legendenvorlage!", MsgBoxStyle.Critical, AppTitle)
        Exit Function
    End Function

    'Löschbutton aktivieren/deaktivieren
    Function EnabledKillButtonLegenden(ByVal mode As Boolean) As Boolean
        On Error Resume Next

        cmdPktLegende.Enabled = mode
    End Function

    'menuitem contextstrip: 
    Private Sub addLegendeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LegendenRowAdd()
    End Sub

    'Legendenzeile aus Gridview entfernen
    Private Sub delLegendeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delLegendeToolStripMenuItem.Click
        LegendenRowDelete()
    End Sub

    'wenn eine Zeile hinzugefügt wird gibt es Einträge in der Gridview
    'die Freistellung des Blockes Inhalt soll aktiviert werden
    Private Sub dgvLegenden_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvLegenden.RowsAdded
        EnabledPosition()
    End Sub

    'wenn keine Einträge mehr vorhanden sind, soll die Positionierung deaktiviert werden
    Private Sub dgvLegenden_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvLegenden.RowsRemoved
        ' After a removal, the position button stays enabled only while some row is still
        ' selected.
        If dgvLegenden.SelectedRows.Count > 0 Then
            cmdPktLegende.Enabled = True
        Else
            cmdPktLegende.Enabled = False
        End If

    End Sub

    Private Sub dgvLegenden_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvLegenden.UserDeletedRow
        m_rowDelete = True
    End Sub

    Private Sub cmdLegende_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLegende.Click
        Try
            ' -1 stands for no current legend and is passed to the picker as the current id.
            Dim LegendenId As Integer = -1

            If Not dgvLegenden.CurrentCell Is Nothing Then
                ' The id is read from the row's LegendenId cell. An empty or non-numeric value
                ' leaves LegendenId at -1.
                If Not Integer.TryParse(Convert.ToString(dgvLegenden.CurrentRow.Cells("LegendenId").Value), LegendenId) Then
                    LegendenId = -1
                End If
            End If

            Dim blockid As Integer = GetBlockIdBySelectionForm(BlockType.Legende, LegendenId)
            Dim row As DataRow

            ' If the picker returns the same id, nothing changes. With a current cell the new id
            ' replaces the old one and the handle is kept. Example: 5 changed to 9 leads to
            ' ChangeBlockRef later. Without a current cell, a positive id appends a row with an
            ' empty handle and the default ep, epx and epy values from Def.Optionen.
            If LegendenId <> blockid Then
                If Not dgvLegenden.CurrentCell Is Nothing Then
                    dgvLegenden.CurrentRow.Cells("LegendenId").Value = blockid
                Else
                    If blockid > 0 Then
                        row = CadLayout.LegendenDataTable.NewRow
                        row.Item("chandle") = String.Empty
                        row.Item("legendenid") = blockid
                        row.Item("ep") = Def.Optionen.LegendeEP
                        row.Item("epx") = Def.Optionen.LegendeEPX
                        row.Item("epy") = Def.Optionen.LegendeEPY

                        CadLayout.LegendenDataTable.Rows.Add(row)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Function GetBlockIdBySelectionForm(ByVal blkType As Integer, ByVal currentBlkId As Integer) As Integer
        ' Starts from the passed id, so a failing picker returns it unchanged and the caller makes
        ' no update.
        Dim blockId As Integer = currentBlkId

        Try
            Dim frmSelection As New CfrmBlockSelection(blkType, currentBlkId)
            frmSelection.OpenForm()
            blockId = frmSelection.SelectedBlockId
        Catch ex As Exception
        End Try

        Return blockId
    End Function

    Private Function GetLegHandle() As String

        Try
            ' Returns an empty string when there is no current row or no handle; cmdPktLegende
            ' treats that as a legend not yet inserted.
            Return dgvLegenden.CurrentRow.Cells("chandle").Value.ToString
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

    Private Function GetOptionslegendenid() As Integer

        Try
            Return Convert.ToInt32(dgvLegenden.CurrentRow.Cells("optionslegendenid").Value)
        Catch ex As Exception
            ' Returns -1 when there is no current row or the value cannot be converted.
            Return -1
        End Try

    End Function

    Private Sub cmdPktLegende_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPktLegende.Click
        Try
            Dim currentLayoutHandle As String = GetLegHandle()
            Dim optionslegendenid As Integer = GetOptionslegendenid()
            Dim LegendenId As Integer = Convert.ToInt32(dgvLegenden.CurrentRow.Cells("LegendenId").Value)

            'Legende ausgewählt?
            If LegendenId > 0 Then

                If currentLayoutHandle = String.Empty Then
                    'ja, dann wird sie jetzt eingefügt...
                    Def.SelectBloecke(LegendenId)
                    m_plotOff = GetPlotterOffsetValues(CadLayout.Plotter)
                    currentLayoutHandle = CadLayout.InsertBlock(BlockType.Legende, LegendenId, 1, 0, optionslegendenid, m_plotOff(0), m_plotOff(1))
                Else
                    If LegendenId <> CadLayout.Legenden.Item(currentLayoutHandle).DbId Then
                        Def.SelectBloecke(LegendenId)
                        currentLayoutHandle = CadLayout.ChangeBlockRef(BlockType.Legende, LegendenId, currentLayoutHandle)
                    End If
                End If

            End If

            ' ValidateBlockHandle returns False only when the handle is a key of
            ' CadLayout.Legenden. Only then is the handle stored in the row and the jig prepared:
            ' page 7, lblMove as prompt, this handle and the action Neuberechnen.
            If ValidateBlockHandle(currentLayoutHandle) = False Then
                dgvLegenden.CurrentRow.Cells("chandle").Value = currentLayoutHandle

                CadLayout.JigWizadPage = 7
                CadLayout.JigPrompt = lblMove.Text
                CadLayout.JigObjectHandle = currentLayoutHandle

                ' Setting Action keeps FormClosing from setting the close question when this
                ' handler closes the page.
                Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Action

                CadLayout.JigAction = ObjectAction.Neuberechnen
            End If

        Catch ex As Exception
            ' On an exception CloseMode is set to Action as well, so a close that follows sets no
            ' close question.
            Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Action
        End Try

        ' The page closes only when CadLayout.JigObjectHandle is not empty.
        If CadLayout.JigObjectHandle <> String.Empty Then Me.Close()

        Exit Sub

    End Sub

    Private Sub dgvLegenden_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLegenden.SelectionChanged
        EnabledPosition()
    End Sub

    Private Function EnabledPosition() As Boolean
        Try

            ' The button follows the current cell: a non-empty value enables it and an empty one
            ' disables it. A null Value throws in ToString, and the catch leaves the button as it
            ' was.
            If dgvLegenden.CurrentCell IsNot Nothing Then
                If dgvLegenden.CurrentCell.Value.ToString <> String.Empty Then
                    Me.cmdPktLegende.Enabled = True
                Else
                    Me.cmdPktLegende.Enabled = False
                End If

            Else
                Me.cmdPktLegende.Enabled = False
            End If
        Catch ex As Exception
            'Auflistung noch leer
        End Try


    End Function

    ''' <summary>
    ''' Returns True and shows message 5170 when the layout has no legends, the handle is not a key
    ''' of Legenden, or the lookup throws.
    ''' </summary>
    Private Function ValidateBlockHandle(ByVal refBlk As String) As Boolean

        Dim err As Boolean = False
        Try
            If Not CadLayout.LegendenExists Then
                err = True
            ElseIf Not CadLayout.Legenden.ContainsKey(refBlk) Then
                err = True
            End If

        Catch ex As Exception
            err = True
        End Try

        If err = True Then
            Dim legblocknotvisible As New Belnotor.Applications.Controls.ExtendedMessageBox(Wizard.WizardBase.Res.StrResManager)
            legblocknotvisible.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Error, 5170)
        End If

        Return err

    End Function


End Class
