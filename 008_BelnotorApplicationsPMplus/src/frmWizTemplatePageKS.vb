' Runs a wizard page where the user picks a CAD layout from a combo box and one of its viewports
' from a list, and turns that choice into the wizard's "template chosen" action state. Choosing a
' layout reloads the viewport list through GetViewportByLayout. Each selection change goes through
' EnableControls, which gates the Next button. InitData or the MapWizard property must set the
' wizard before Load, which calls it unguarded. On Next, a changed choice is written to CadLayout,
' unless ChangeTemplateSelection reports that it must be undone.
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Wizard

Public Class frmWizTemplatePageKS

    Private m_mapWizard As CMapWizard
    ''' <summary>
    ''' Layout read by the last GetViewportByLayout call with a non-empty layout name; each such
    ''' call builds a new one.
    ''' </summary>
    Private m_tmplLayout As CLayout = Nothing
    Private m_navctl As ExtendedNavigatorControl

    Public Property MapWizard() As CMapWizard
        Get
            Return m_mapWizard
        End Get
        Set(value As CMapWizard)
            m_mapWizard = value
        End Set
    End Property

#Region "Form behavior..."

    Private Sub frmWizTemplatePageKS_Load(sender As Object, e As EventArgs) Handles Me.Load

        basRessourcen.GetFormResStrings(Me, 1)
        If m_navctl Is Nothing Then
            ' Looked up only once, so later loads reuse the same navigator control.
            m_navctl = WizardBase.GetNavigatorControlByForm(Me)
        End If

        m_mapWizard.EnabledNavItems(m_navctl)

        ' CloseQuestionTextTag auf Schreibtisch verwendete ANR setzen
        WizardBase.CloseQuestionTextTag = "1525"

        EnableControls()

    End Sub

    ''' <summary>
    ''' Returns False on success, and True after showing the message of an exception; a Nothing
    ''' argument keeps the wizard set earlier.
    ''' </summary>
    Public Function InitData(mapWizard As CMapWizard) As Boolean

        Try

            If (mapWizard IsNot Nothing) Then

                m_mapWizard = mapWizard
            End If

            basFunctions.FillLayoutListeToComboBox(cboLayout)

            If (CadLayout IsNot Nothing) Then

                cboLayout.Text = CadLayout.Bezeichnung
            End If

            EnableControls()

        Catch ex As Exception

            MsgBox(ex.Message)
            InitData = True

        End Try

    End Function

    ''' <summary>
    ''' Lists the viewports of layName, or of the combo's current text when layName is empty or not
    ''' among the items, and selects the item whose key equals vprtRef. Returns True only if an
    ''' exception occurred. Example: layName "A" missing from the combo leaves the combo text
    ''' unchanged, and that text's viewports are listed.
    ''' </summary>
    Public Function GetViewportByLayout(layName As String, vprtRef As String) As Boolean

        Dim ret As Boolean = False

        Try

            If layName <> String.Empty AndAlso cboLayout.Items.Contains(layName) Then cboLayout.Text = layName
            layName = cboLayout.Text

            lstViewports.Items.Clear()
            If layName <> String.Empty Then

                m_tmplLayout = New CLayout(layName, False)

                If m_tmplLayout.ViewportExists() Then

                    Dim myViewports As SortedDictionary(Of String, List(Of String)) = m_tmplLayout.GetViewportSortedList(True)

                    ' In each entry, index 0 is the item text, 2 to 5 fill the four sub-columns,
                    ' and index 6 becomes the item key that ActiveViewport is compared with; index
                    ' 1 is not shown.
                    For Each vprt As List(Of String) In myViewports.Values
                        Dim itm As ListViewItem = lstViewports.Items.Add(vprt(0))
                        itm.SubItems.Add(vprt(2))
                        itm.SubItems.Add(vprt(3))
                        itm.SubItems.Add(vprt(4))
                        itm.SubItems.Add(vprt(5))
                        itm.Name = vprt(6)
                        If vprtRef <> String.Empty AndAlso itm.Name = vprtRef Then itm.Selected = True
                    Next

                End If
                ' Reached only for a non-empty layout name; otherwise the list stays cleared and
                ' the Next state is left as it was.
                EnableControls()
            End If

        Catch e As Exception
            ret = True
        End Try

        Return ret

    End Function

    Private Function EnableControls() As Boolean

        ' Errors are skipped, so with no wizard set the Next button still changes and only the
        ' action-state call is lost.
        On Error Resume Next
        If lstViewports.SelectedItems.Count > 0 Then

            WizardControl.EnabledNextButton = True
            m_mapWizard.SetActionState(MapActions.Vorlage_ausgewählt, True)
        Else

            WizardControl.EnabledNextButton = False
            m_mapWizard.SetActionState(MapActions.Vorlage_ausgewählt, False)
        End If

    End Function

    Private Sub frmWizTemplatePageKS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Settings are saved on every close, whatever button closed the page.
        SaveFormsettings(Me)

        If WizardControl.ButtonValue = PageButtons.Weiter Then
            ' On Next, this checks whether the chosen layout or viewport differs from the one
            ' active in CadLayout. No selected viewport counts as a change.
            If (cboLayout.Text <> CadLayout.Bezeichnung) OrElse (lstViewports.SelectedItems.Count = 0) OrElse (CadLayout.ActiveViewport <> lstViewports.SelectedItems(0).Name) Then
                ' False keeps the new choice and writes it to CadLayout. True restores the earlier
                ' choice, and the page goes on with a save result.
                If Not (ChangeTemplateSelection()) Then
                    CadLayout.SetActiveLayoutByName(cboLayout.Text)
                    If lstViewports.SelectedItems.Count > 0 Then CadLayout.ActiveViewport = lstViewports.SelectedItems(0).Name
                    m_mapWizard.SetActionState(MapActions.Vorlage_ausgewählt, True)
                Else
                    ' Reloads the combo and list from CadLayout, so the page shows the earlier
                    ' layout and viewport again.
                    GetViewportByLayout(CadLayout.Bezeichnung, CadLayout.ActiveViewport)
                    WizardControl.ButtonValue = PageButtons.Weiter
                    WizardBase.CloseMode = WizardBase.PageCloseMode.Message
                    WizardBase.FormReturnValue = FormButtons.SaveButton
                End If
            Else
                m_mapWizard.SetActionState(MapActions.Vorlage_ausgewählt, True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the change must be undone: the user answers No to question 4590 about
    ''' unsaved temporary maps, or DeleteTempMaps returns True. Without map polygons, no question is
    ''' asked and the result is False.
    ''' </summary>
    Private Function ChangeTemplateSelection() As Boolean

        Dim cancel As Boolean = False

        CadLayout.GetExistsTempMaps()

        If CadLayout.MapPolygons IsNot Nothing Then

            Dim msg As New ExtendedMessageBox(m_mapWizard.Res.StrResManager)
            If msg.MsgBox(ExtendedMessageBox.MessageType.Question, 4590) = Windows.Forms.DialogResult.No Then

                '  Image wurde nicht gespeichert, Änderungen verwerfen (Die Ansicht wird auf den Stand der letzten Speicherung zurückgesetzt.)
                cancel = True
            Else

                ' Bild wurde nicht gespeichert, im Layout vorhandene temporäre Bilder löschen !
                cancel = CadLayout.DeleteTempMaps()
            End If
        End If


        ChangeTemplateSelection = cancel

    End Function

#End Region

#Region "Form controls..."

    ''' <summary>
    ''' Empty strings make GetViewportByLayout use the newly chosen combo text and select no
    ''' viewport.
    ''' </summary>
    Private Sub cboLayout_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboLayout.SelectedValueChanged
        GetViewportByLayout(String.Empty, String.Empty)
    End Sub

    Private Sub lstViewports_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles lstViewports.ItemSelectionChanged

    End Sub

    Private Sub lstViewports_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstViewports.SelectedIndexChanged
        EnableControls()
    End Sub

    Private Sub WizardControl_Load(sender As Object, e As EventArgs) Handles WizardControl.Load

    End Sub

    Private Sub cboLayout_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboLayout.Validating

    End Sub

    Private Sub lstViewports_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lstViewports.Validating

    End Sub
#End Region


End Class
