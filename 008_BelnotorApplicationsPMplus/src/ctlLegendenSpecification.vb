' Lets the user edit a legend specification for one options entry and one CAD object type through
' two list views: lvProperties holds one checkable row per property type offered for that object
' type, and lvCaptionDef holds the ordered caption parts, each either free text or a property
' field. FillLegSpecData must run first; it stores the data container, option ID, object type and
' resource source in fields that every later method reads, and fills both lists from the stored
' specification. The lists keep their state in item names: "PRP<type>" in lvProperties, and
' "TXT<n>" or "PRP<n>|<type>" in lvCaptionDef, where n only keeps names distinct. Button and
' context menu handlers edit the lists, set the dirty flag and recompute the allowed actions
' through EnabledButtons. SaveEntityPropertiesBySpec reads both lists back in display order into a
' new specification and writes it to the container.
Option Strict On
Imports System.ComponentModel
Imports Belnotor.Applications.PMplus.Common.EntityProperties
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data



Public Class ctlLegendenSpecification

#Region "Member variables"

    ''' <summary>
    ''' Dirty flag behind EditValue; every editing action sets it, and FillLegSpecData clears it as
    ''' its last step.
    ''' </summary>
    Private m_editValue As Boolean = False

    ''' <summary>
    ''' Container that FillLegSpecData reads the specification from and SaveEntityPropertiesBySpec
    ''' writes it back to, keyed by m_optionsId and m_prpObjTyp.
    ''' </summary>
    Private m_prpData As PropertyData


    ''' <summary>
    ''' Stays None until FillLegSpecData sets it, so no real object type is assumed before loading.
    ''' </summary>
    Private m_prpObjTyp As CadObjectType = CadObjectType.None

    ''' <summary>
    ''' Enthält Ressource-ID und den Namen des Eigenschaft
    ''' </summary>
    ''' <remarks></remarks>
    Private m_resDicPrp As Dictionary(Of Integer, String)

    ''' <summary>
    ''' Resource source kept from FillLegSpecData; used there for the fixed labels and the property
    ''' names.
    ''' </summary>
    Private m_resMan As Common.Resource

    ''' <summary>
    ''' Options entry whose specification is loaded and saved; together with m_prpObjTyp it selects
    ''' the stored specification.
    ''' </summary>
    Private m_optionsId As Integer

    ' === [ Konstanten für die Namensbezeichnungen der ListView-Einträge ] ==============================
    Private m_frmLegSpecProp As String
    Private m_frmLegSpecText As String
    Private m_frmLegSpecNeu As String
    Private m_defaultLegLayer As String
    ' ====================================================================================================
#End Region

    Private Sub ctlLegendenSpecification_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

#Region "Properties"

    ''' <summary>
    ''' Lets the host ask whether the user changed anything since the last FillLegSpecData, or reset
    ''' that state.
    ''' </summary>
    Property EditValue As Boolean
        Set(value As Boolean)
            m_editValue = value
        End Set
        Get
            Return m_editValue
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Initialisiert die Legendenspezifikationsdaten und stellt die Daten in der Oberfläche dar
    ''' </summary>
    ''' <param name="prpData">Eigenschaftsdatencontainer</param>
    ''' <param name="optionsId">Die ID des angezeigten Optionsnamens, für den die Optionen Specifikationsdaten verwendet werden</param>
    ''' <param name="prpObjTyp">Der Objekttyp, d.h. Legende Data, LegendeSymbol, LegendeLinie...</param>
    ''' <param name="resMan">Ressource mit den Anzeigetexten</param>
    ''' <returns>True, wenn ein Fehler aufgetaucht ist, andernfalls False</returns>
    ''' <remarks></remarks>
    Public Function FillLegSpecData(prpData As PropertyData, optionsId As Integer, prpObjTyp As CadObjectType, resMan As Resource) As Boolean

        Dim bolRet = False
        Try
            m_prpData = prpData
            m_prpObjTyp = prpObjTyp

            m_resMan = resMan
            m_optionsId = optionsId


            ' Second column labels that mark a caption row as property field or free text, plus
            ' the default text given to a newly added text row.
            m_frmLegSpecProp = m_resMan.GetResStringValue(2212)
            m_frmLegSpecText = m_resMan.GetResStringValue(2213)
            m_frmLegSpecNeu = m_resMan.GetResStringValue(2214)
            m_defaultLegLayer = m_resMan.GetResStringValue(2215)

            ' === [ Init Anzeigetexte für Eigenschaften-Listview ] ================================
            m_resDicPrp = New Dictionary(Of Integer, String)
            ' === [ General ] ===============================================================================
            m_resDicPrp.Add(7, "2301") ' Layer
            m_resDicPrp.Add(6, "2302") ' Farbe
            m_resDicPrp.Add(9, "2303") ' Linientyp
            m_resDicPrp.Add(10, "2304") ' Linienstärke
            m_resDicPrp.Add(11, "2305") 'Skalierung der Linientyp
            m_resDicPrp.Add(8, "2306") 'Bezeichnung
            ' === [ Text ] ==================================================================================
            Select Case m_prpObjTyp
                Case CadObjectType.Text ' === [ Text ] =========================================================
                    m_resDicPrp.Add(13, "2307") ' Textstyle
                    m_resDicPrp.Add(15, "2308") ' Textfarbe
                    m_resDicPrp.Add(14, "2309") ' Textgrösse
                    m_resDicPrp.Add(17, "2310") ' Textblocksatz
                    ' === [ BlockName ] =============================================================================
                Case CadObjectType.Symbol ' === [ Symbol ] ============================================
                    m_resDicPrp.Add(14, "2311") 'Symbolgrösse
                    m_resDicPrp.Add(18, "2312") 'Symbolblockname
                Case CadObjectType.Line ' === [ Linie ] ========================================================
                    m_resDicPrp.Add(13, "2313") 'Bemassungsstil
                    m_resDicPrp.Add(14, "2314") 'Verkettungslänge
                    m_resDicPrp.Add(15, "2315") 'Linienbogenradius
                Case CadObjectType.LegDataKdSym
                    m_resDicPrp.Add(13, "2319") 'Textstyle
                    m_resDicPrp.Add(14, "2320") 'Grösse
                    m_resDicPrp.Add(17, "2321") 'Blocksatz
                    m_resDicPrp.Add(15, "2322") 'Farbe
                Case CadObjectType.LegDataKdShp
                    m_resDicPrp.Add(14, "2334") 'Grösse
                    m_resDicPrp.Add(17, "2335") 'Blocksatz
                    m_resDicPrp.Add(15, "2336") 'Farbe
                Case CadObjectType.Hatch
                    m_resDicPrp.Add(13, "2330") 'Textstyle
                    m_resDicPrp.Add(14, "2331") 'Grösse
                    m_resDicPrp.Add(15, "2332") 'Farbe
            End Select
            ' ===============================================================================================
            m_resDicPrp.Add(5, "2333") 'Ausgabe
            ' After this call each dictionary value serves as display text, both for the property
            ' rows and for property fields in the caption list.
            bolRet = resMan.GetResDictValues(m_resDicPrp)

            lvProperties.Items.Clear()
            lvCaptionDef.Items.Clear()

            ' When the container has nothing stored for this option and object type, a new
            ' specification is built whose caption is a single Designation field.
            Dim prpLegSpec = m_prpData.GetPropertySpecificationData(m_optionsId, m_prpObjTyp)
            If IsNothing(prpLegSpec) Then
                prpLegSpec = New Common.EntityProperties(m_prpObjTyp)
                prpLegSpec.AddCaptionDefItem(EntityPropertyType.Designation)
            End If

            For Each kvp In m_resDicPrp
                Dim lvi = lvProperties.Items.Add(kvp.Value)
                lvi.Name = "PRP" & kvp.Key
                lvi.Checked = prpLegSpec.GetBoolValueByPropertyType(CType(kvp.Key, EntityPropertyType))
            Next
            lvProperties.AddStripColor()


            bolRet = prpLegSpec.GetCaptionDefItems ' === [ LISTE INITLISIEREN ] ===

            ' Running number written into each caption row name, e.g. a text part followed by
            ' property 14 gives "TXT0" and "PRP1|14".
            Dim i As Integer = 0
            For Each cdef In prpLegSpec.CaptionDefItems
                ' EntPrpType None marks a free text item, and any other value marks a property
                ' field.
                If cdef.EntPrpType = EntityPropertyType.None Then
                    Dim lviText = lvCaptionDef.Items.Add(cdef.CaptionStr)
                    lviText.Name = "TXT" & i
                    lviText.SubItems.Add(m_frmLegSpecText)
                Else
                    ' A caption property whose type is not among this object type's dictionary
                    ' keys throws here; the Catch then shows the message and the function returns
                    ' True with the lists only partly filled.
                    Dim lviProp = lvCaptionDef.Items.Add(m_resDicPrp.Item(CInt(cdef.EntPrpType)))
                    lviProp.Name = "PRP" & i & "|" & CInt(cdef.EntPrpType).ToString
                    lviProp.SubItems.Add(m_frmLegSpecProp)
                End If
                i += 1
            Next
            lvCaptionDef.AddStripColor()

            ' Property names come from resources and are not editable; only text rows in the
            ' caption list allow label editing.
            lvProperties.LabelEdit = False
            ' ---[ Buttons aktivieren ]--------------------------------------------
            EnabledButtons()

            m_editValue = False

        Catch ex As Exception
            ' Any exception while loading is reported to the user and signalled to the caller
            ' through the True result.
            bolRet = True
            MsgBox(ex.Message, vbCritical, AppTitle)
        End Try

        Return bolRet

    End Function



    ''' <summary>
    ''' Übernimmt die Spezifikation in den Eigenschaftsdatencontainer
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveEntityPropertiesBySpec() As Boolean

        Dim bolRet As Boolean = False
        ' Built from scratch rather than updating the stored object, so the saved caption holds
        ' exactly the rows now shown, in their current order.
        Dim prpLegSpec As New Common.EntityProperties
        prpLegSpec.CadObjectKey = m_prpObjTyp

        ' Display order decides the caption order; the number inside each name is ignored here.
        For Each lviCap As ListViewItem In lvCaptionDef.Items
            If lviCap.Name.Substring(0, 3) = "TXT" Then
                ' The row text is used, so label edits made by the user are taken over.
                prpLegSpec.AddCaptionDefItem(lviCap.Text)
            Else
                ' === [ Eigenschaft ] ===
                Dim ie As Integer = lviCap.Name.IndexOf("|") + 1
                Dim prpType = CType(Convert.ToInt32(lviCap.Name.Substring(ie)), EntityPropertyType)
                prpLegSpec.AddCaptionDefItem(prpType)
            End If
        Next

        ' Called only after every caption part has been added.
        prpLegSpec.GetCaptionDef()
        ' === [ Alle Eigenschaften auf False setzen ] ===
        prpLegSpec.Layer = False
        prpLegSpec.Color = False
        prpLegSpec.Linetype = False
        prpLegSpec.Designation = False
        For Each lvi As ListViewItem In lvProperties.CheckedItems
            ' lvProperties names are "PRP" plus the type key, e.g. "PRP7" gives 7.
            Dim prpType = CType(Convert.ToInt32(lvi.Name.Substring(3)), EntityPropertyType)
            prpLegSpec.SetBoolValueByPropertyType(prpType, True)
        Next

        m_prpData.SetPropertySpecificationData(m_optionsId, prpLegSpec)

        Return bolRet

    End Function

    ''' <summary>
    ''' Turns every caption action off, then switches each back on only when the current selection
    ''' allows it; the text button is never touched here.
    ''' </summary>
    Public Function EnabledButtons() As Boolean
        cmdSpecProp.Enabled = False
        cmdRename.Enabled = False
        lvCaptionDef.LabelEdit = False
        cmdDelete.Enabled = False
        cmdUp.Enabled = False
        cmdDown.Enabled = False

        If lvProperties.SelectedItems.Count > 0 Then cmdSpecProp.Enabled = True

        ' ---[ Wenn Item selektiert ist, dann Buttons aktivieren ]----------------------------
        If lvCaptionDef.SelectedItems.Count > 0 Then
            Dim lviSelected As ListViewItem = lvCaptionDef.SelectedItems(0)

            ' Only free text rows can be renamed, and LabelEdit is switched on just for them,
            ' which Rename_Click relies on when it calls BeginEdit.
            If lviSelected.Name.Substring(0, 3) = "TXT" Then
                cmdRename.Enabled = True
                lvCaptionDef.LabelEdit = True
            End If
            ' Delete needs at least two rows, so the caption list is never emptied this way.
            If lvCaptionDef.Items.Count > 1 Then cmdDelete.Enabled = True
            If lviSelected.Index > 0 Then cmdUp.Enabled = True
            If lviSelected.Index < lvCaptionDef.Items.Count - 1 Then cmdDown.Enabled = True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Runs when the context menu opens, so the menu entries copy the enabled state and captions
    ''' that EnabledButtons last gave the buttons.
    ''' </summary>
    Public Function OpenCaptiondefCms() As Boolean
        tsmSpecText.Enabled = cmdSpecText.Enabled
        tsmSpecProp.Enabled = cmdSpecProp.Enabled
        tsmRename.Enabled = cmdRename.Enabled
        tsmDelete.Enabled = cmdDelete.Enabled
        tsmUp.Enabled = cmdUp.Enabled
        tsmDown.Enabled = cmdDown.Enabled
        tsmSpecText.Text = cmdSpecText.Text
        tsmSpecProp.Text = cmdSpecProp.Text
        tsmRename.Text = cmdRename.Text
        tsmDelete.Text = cmdDelete.Text
        tsmUp.Text = cmdUp.Text
        tsmDown.Text = cmdDown.Text
        Return False
    End Function

    ''' <summary>
    ''' Returns the largest running number found in the names, or -1 for an empty list; for "TXT0",
    ''' "PRP4|14" and "TXT2" it returns 4.
    ''' </summary>
    Private Function GetMaxListViewItemIndex(lvCtl As ListView) As Integer

        Dim idx As Integer = -1
        For Each lvi As ListViewItem In lvCtl.Items
            Dim key = lvi.Name.Substring(3)
            Dim po = key.IndexOf("|")
            Dim i As Integer
            ' Property rows carry "n|type" after the prefix, so only the part before the bar is
            ' read.
            If po > -1 Then i = Convert.ToInt32(key.Substring(0, po)) Else i = Convert.ToInt32(key)

            If i > idx Then idx = i
        Next
        Return idx
    End Function

    ''' <summary>
    ''' Moves the selected row by swapping text, type label and name with its neighbour; the
    ''' ListViewItem objects stay where they are.
    ''' </summary>
    Public Function MoveCaptionDef(moveUp As Boolean) As Boolean
        If lvCaptionDef.Items.Count > 1 AndAlso lvCaptionDef.SelectedItems.Count > 0 Then

            Dim lviCap As ListViewItem = lvCaptionDef.SelectedItems(0)

            Dim canPerform As Boolean = True
            If moveUp And lviCap.Index = 0 Then
                canPerform = False
            End If
            If Not moveUp And lviCap.Index = lvCaptionDef.Items.Count - 1 Then
                canPerform = False
            End If

            If canPerform Then
                Dim key1 = lviCap.Name
                Dim text1 = lviCap.Text
                Dim subText1 = lviCap.SubItems(1).Text

                ' The moving row is renamed first, so at no point do two rows carry the same name
                ' while names are swapped.
                lviCap.Name = "_tmp"

                Dim lviSwap As ListViewItem = lvCaptionDef.SelectedItems(0)
                If moveUp Then
                    lviSwap = lvCaptionDef.Items(lviCap.Index - 1)
                Else
                    lviSwap = lvCaptionDef.Items(lviCap.Index + 1)
                End If

                Dim key2 = lviSwap.Name
                lviCap.Text = lviSwap.Text
                lviCap.SubItems(1).Text = lviSwap.SubItems(1).Text

                lviSwap.Text = text1
                lviSwap.SubItems(1).Text = subText1
                lviSwap.Name = key1
                lviCap.Name = key2

                ' Selecting the neighbour makes the selection follow the moved content, so
                ' repeated clicks keep moving the same part.
                lviSwap.Selected = True

            End If
        End If
        Return False
    End Function

#Region "ListView(lvProperties, lvCaptiondef)-Click"

    Private Sub lvProperties_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvProperties.ItemChecked
        m_editValue = True
        EnabledButtons()
    End Sub

    ''' <summary>
    ''' Appends the selected property as a caption field; e.g. row "PRP14" with a current maximum
    ''' number of 3 gives "PRP4|14".
    ''' </summary>
    Private Function SpecProp_Click() As Boolean
        Dim idxCap As Integer

        m_editValue = True
        If lvProperties.SelectedItems.Count > 0 Then
            ' Taking max plus one instead of the row count keeps names distinct after deletes and
            ' moves.
            idxCap = GetMaxListViewItemIndex(lvCaptionDef) + 1
            Dim lviCap As ListViewItem = lvCaptionDef.Items.Add(lvProperties.SelectedItems(0).Text)
            lviCap.Name = "PRP" & CStr(idxCap) & "|" & lvProperties.SelectedItems(0).Name.Substring(3)
            lviCap.SubItems.Add(m_frmLegSpecProp)
        End If

        EnabledButtons()
        Return False
    End Function

    ''' <summary>
    ''' Appends a text row with the default new text; it does not start editing by itself.
    ''' </summary>
    Private Function SpecText_Click() As Boolean
        Dim idxCap As Integer
        m_editValue = True

        idxCap = GetMaxListViewItemIndex(lvCaptionDef) + 1
        lvCaptionDef.Focus()
        Dim lvicCap As ListViewItem = lvCaptionDef.Items.Add(m_frmLegSpecNeu)
        lvicCap.Name = "TXT" & CStr(idxCap)
        lvicCap.SubItems.Add(m_frmLegSpecText)
        lvCaptionDef.AddStripColor()
        Return False
    End Function

    Private Function Rename_Click() As Boolean
        m_editValue = True
        If lvCaptionDef.SelectedItems.Count > 0 Then
            Dim lviSel As ListViewItem = lvCaptionDef.SelectedItems.Item(0)
            If lviSel.Name.Substring(0, 3) = "TXT" Then
                ' Works only while LabelEdit is on, which EnabledButtons sets for a selected text
                ' row.
                lviSel.BeginEdit()
            End If
        End If
        Return False
    End Function

    Private Function Delete_Click() As Boolean
        m_editValue = True
        ' Same two row minimum as in EnabledButtons, checked again for the context menu path.
        If lvCaptionDef.Items.Count > 1 And lvCaptionDef.SelectedItems.Count > 0 Then
            lvCaptionDef.SelectedItems(0).Remove()
            lvCaptionDef.AddStripColor()
        End If
        EnabledButtons()
        Return False
    End Function

    ''' <summary>
    ''' True checks every row, False inverts each row's check; every change fires ItemChecked and so
    ''' marks the control dirty.
    ''' </summary>
    Public Function SelectSpecProperties(allProp As Boolean) As Boolean
        For Each lvi As ListViewItem In lvProperties.Items
            If allProp Then
                lvi.Checked = True
            Else
                If lvi.Checked Then lvi.Checked = False Else lvi.Checked = True
            End If
        Next
        Return False
    End Function

    Private Sub cmdSpecProp_Click(sender As System.Object, e As System.EventArgs) Handles cmdSpecProp.Click
        SpecProp_Click()
    End Sub

    Private Sub cmdSpecText_Click(sender As Object, e As EventArgs) Handles cmdSpecText.Click
        SpecText_Click()
        ' Selecting the new last row and calling EnabledButtons before Rename_Click turns
        ' LabelEdit on, so the new text opens directly for editing.
        Me.ActiveControl = lvCaptionDef
        lvCaptionDef.SelectedItems.Clear()
        lvCaptionDef.Items(lvCaptionDef.Items.Count - 1).Selected = True
        EnabledButtons()
        Rename_Click()
    End Sub

    Private Sub cmdRename_Click(sender As System.Object, e As System.EventArgs) Handles cmdRename.Click
        Rename_Click()
    End Sub

    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        Delete_Click()
    End Sub

    Private Sub cmdUp_Click(sender As System.Object, e As System.EventArgs) Handles cmdUp.Click
        m_editValue = True
        MoveCaptionDef(True)
        ' ---[ Buttons aktivieren ]--------------------------------------------
        EnabledButtons()
    End Sub

    Private Sub cmdDown_Click(sender As System.Object, e As System.EventArgs) Handles cmdDown.Click
        m_editValue = True
        MoveCaptionDef(False)
        ' ---[ Buttons aktivieren ]--------------------------------------------
        EnabledButtons()
    End Sub

    Private Sub tsmSelectAll_Click(sender As Object, e As EventArgs) Handles tsmSelectAll.Click
        SelectSpecProperties(True)
    End Sub

    Private Sub tsmSelectReverse_Click(sender As Object, e As EventArgs) Handles tsmSelectReverse.Click
        SelectSpecProperties(False)
    End Sub

    Private Sub tsmSpecProp_Click(sender As Object, e As EventArgs) Handles tsmSpecProp.Click
        SpecProp_Click()
    End Sub

    ''' <summary>
    ''' Unlike the button, the menu entry only adds the row and does not start editing it.
    ''' </summary>
    Private Sub tsmSpecText_Click(sender As Object, e As EventArgs) Handles tsmSpecText.Click
        SpecText_Click()
    End Sub

    Private Sub tsmRename_Click(sender As Object, e As EventArgs) Handles tsmRename.Click
        Rename_Click()
    End Sub

    Private Sub tsmDelete_Click(sender As Object, e As EventArgs) Handles tsmDelete.Click
        Delete_Click()
    End Sub

    Private Sub tsmUp_Click(sender As Object, e As EventArgs) Handles tsmUp.Click
        m_editValue = True
        MoveCaptionDef(True)
        EnabledButtons()
    End Sub

    Private Sub tsmDown_Click(sender As Object, e As EventArgs) Handles tsmDown.Click
        m_editValue = True
        MoveCaptionDef(False)
        EnabledButtons()
    End Sub

    Private Sub lvCaptionDef_AfterLabelEdit(sender As Object, e As LabelEditEventArgs) Handles lvCaptionDef.AfterLabelEdit
        ' Cancelling an empty or blank label keeps the previous text, so a text part never ends up
        ' empty.
        If String.IsNullOrWhiteSpace(e.Label) Then
            e.CancelEdit = True
        End If
    End Sub

    Private Sub lvProperties_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvProperties.SelectedIndexChanged
        EnabledButtons()
    End Sub

    Private Sub cmsCaptionDef_Opening(sender As Object, e As CancelEventArgs) Handles cmsCaptionDef.Opening
        OpenCaptiondefCms()
    End Sub

    Private Sub lvProperties_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvProperties.Enter
        EnabledButtons()
    End Sub

    Private Sub lvCaptionDef_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvCaptionDef.Enter
        EnabledButtons()
    End Sub

    Private Sub lvCaptionDef_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvCaptionDef.SelectedIndexChanged
        EnabledButtons()
    End Sub

#End Region

End Class
