' Drives the plot dialog frmPlotten: it builds the form, fills its list with the drawing's
' layouts, keeps buttons and context-menu entries in step with the selection, and runs plotting,
' preview and layout-property editing for the selected layouts. The form gets a back-reference in
' the constructor; OpenForm then loads resources, calls FillData and shows the dialog modally.
' StartPlotPreview carries a layout name both ways. Set before OpenForm, it preselects that
' layout. After the dialog closes, it holds the layout PlotPreview picked, or is empty.
Imports System.Drawing.Printing
Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data
Imports Belnotor.Applications.PMplus.Wizard
Imports System.Drawing
Imports System.Windows.Forms

Public Class CfrmPlotten
    Private mfrmPlotten As frmPlotten
    ''' <summary>
    ''' Filled by FillData from the CAD layout details; SetLayoutProperties hands it to the protocol
    ''' form, so FillData must have run first.
    ''' </summary>
    Private m_layoutList As Dictionary(Of String, LayoutItem) = Nothing
    Private m_layoutData As data.LayoutData
    Private m_plotPreview As String = String.Empty

    Public Sub New()
        Try
            ' Die Resourcen für die Toolleiste im Wizard Form (Designer) stehen momentan nicht zur Verfügung
            ' Aus diesem Grund die Resourcebelegung im OpenForm!
            mfrmPlotten = New frmPlotten()
            ' Back-reference so the form can reach this controller.
            mfrmPlotten.m_cfrmPlotten = Me
        Catch ex As Exception
            ' On failure the error is only shown and mfrmPlotten may stay Nothing, so every later
            ' call on it would throw.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Property StartPlotPreview() As String
        Get
            Return m_plotPreview
        End Get
        Set(ByVal value As String)
            m_plotPreview = value
        End Set
    End Property

    ''' <summary>
    ''' The result is never assigned, so OpenForm returns False whether it succeeds or an error
    ''' jumps to Err.
    ''' </summary>
    Public Function OpenForm() As Boolean
        On Error GoTo Err

        GetFormResStrings(mfrmPlotten)

        ' Plotten Form laden und dabei Defaultwerte eintragen
        FillData()
        mfrmPlotten.ctxMenuStripPlotten.InitializeMenuItems(False, False, False, True)

        mfrmPlotten.lstLayouts.LabelEdit = False

        ' Soll eine Vorschau angezeigt werden, entsprechendes Layout mit Focus (Selection) anzeigen
        If m_plotPreview <> String.Empty Then
            For Each item As ListViewItem In mfrmPlotten.lstLayouts.Items
                If item.Text = m_plotPreview Then
                    item.Selected = True
                Else
                    item.Selected = False
                End If
            Next
        End If

        ' Cleared before the modal dialog, so afterwards it holds only a name set by PlotPreview
        ' during this showing.
        m_plotPreview = String.Empty
        mfrmPlotten.ShowDialog()
        Exit Function
Err:
    End Function

    Public Function ClosedForm() As Boolean
        On Error GoTo Err
        mfrmPlotten.Close()
        Exit Function
Err:
        ' Reached only if Close throws; the message is fixed German text, not a resource string.
        MsgBox("Fehler beim Schließen des Formulars!", MsgBoxStyle.Critical, basMain.AppTitle)
    End Function

    ''' <summary>
    ''' Returns True on error. AddLayoutItems turns the CAD layout details into a dictionary keyed
    ''' by string, using the portrait and landscape label texts. When that yields Nothing the list
    ''' is not filled, but EnabledControls still runs.
    ''' </summary>
    Public Function FillData() As Boolean
        Dim isError As Boolean = False
        Dim selectedName As String
        Dim listDetails As Dictionary(Of String, List(Of String))

        Try
            ' 19.04.2010, Abruf der Layouts
            listDetails = basMain.AcadObj.LayoutDetailList(Nothing)
            m_layoutList = AddLayoutItems(listDetails, mfrmPlotten.lblPortrait.Text, mfrmPlotten.lblLandscape.Text)
            If Not (m_layoutList Is Nothing) Then
                FillLayoutList(mfrmPlotten.lstLayouts, m_layoutList, mfrmPlotten.ctxMenuStripPlotten, mfrmPlotten.lblPortrait.Text, mfrmPlotten.lblLandscape.Text, True)

                ' aktuelles Layout auswählen
                If Not basMain.AcadObj.Layout Is Nothing Then
                    ' The layout active in CAD is found by matching its Bezeichnung to the item
                    ' text; with no active layout the selection is left as FillLayoutList made it.
                    selectedName = basMain.AcadObj.Layout.Bezeichnung

                    For Each item As ListViewItem In mfrmPlotten.lstLayouts.Items
                        If item.Text = selectedName Then
                            item.Selected = True
                        Else
                            item.Selected = False
                        End If
                    Next
                End If
            End If

            ' FillData's result is that of EnabledControls, which also brings the buttons in line
            ' with the new selection.
            isError = EnabledControls()
        Catch ex As Exception
            isError = True
        End Try
        Return isError
    End Function

    Public Function PlotStart() As Boolean
        Dim isError As Boolean = False

        Try
            ' Layouts are passed by their displayed text, in list order.
            Dim selected As List(Of String) = New List(Of String)
            For Each item As ListViewItem In mfrmPlotten.lstLayouts.Items
                If item.Selected Then selected.Add(item.Text)
            Next

            Dim isLayoutNr As Boolean = mfrmPlotten.chkNr.Checked
            ' Numbering is used only with exactly one selection; with two layouts selected,
            ' isLayoutNr is False even if chkNr is checked.
            If mfrmPlotten.lstLayouts.SelectedItems.Count > 1 Then isLayoutNr = False
            ' A non-numeric copy count makes Convert.ToInt32 throw, which is caught and returned
            ' as True without plotting.
            isError = basMain.AcadObj.PlotLayouts(selected, Convert.ToInt32(mfrmPlotten.txtCount.Text), isLayoutNr)

            ' Once the plot call returns, the cancel button takes the close label's text.
            mfrmPlotten.cmdAbbruch.Text = mfrmPlotten.lblClose.Text

        Catch ex As Exception
            isError = True
        End Try
        Return isError
    End Function

    ''' <summary>
    ''' Only the first selected layout is previewed, and the value GetActiveLayout returns replaces
    ''' the name passed to it.
    ''' </summary>
    Public Function PlotPreview() As Boolean
        Dim isError As Boolean = False

        Try
            ' aktuelles Layout als PlotPreview
            Dim layoutName As String = String.Empty
            If mfrmPlotten.lstLayouts.SelectedItems.Count > 0 Then
                layoutName = mfrmPlotten.lstLayouts.SelectedItems(0).Text
            End If
            If layoutName <> String.Empty Then
                layoutName = basMain.AcadObj.GetActiveLayout(layoutName)
            End If

            ' Plotter auswählen, wenn aktuelles Layout PDF-Ausgabe
            If basMain.AcadObj.ValidatePlotterByActiveLayout() Then
                ' When the check is True, warning 4212 is shown and the dialog stays open with no
                ' preview name stored.
                Msg.LanguageKey = basMain.Config.Language
                Msg.MsgBox(Msg.MessageType.Warning, 4212)
            Else
                ' Plotpreview starten
                m_plotPreview = layoutName
                ' Closing ends ShowDialog in OpenForm, whose caller can then read the name through
                ' StartPlotPreview.
                mfrmPlotten.Close()
            End If
        Catch ex As Exception
            isError = True
        End Try
        Return isError
    End Function

    ''' <summary>
    ''' Worked cases: no selection disables all six controls; one selection enables them; two or
    ''' more enable them, then turn preview and numbering off and clear chkNr.
    ''' </summary>
    Public Function EnabledControls() As Boolean
        Dim isError As Boolean = False

        Try
            If mfrmPlotten.lstLayouts.SelectedItems.Count > 0 Then
                mfrmPlotten.cmdPreview.Enabled = True
                mfrmPlotten.cmdOK.Enabled = True
                mfrmPlotten.lblCount.Enabled = True
                mfrmPlotten.txtCount.Enabled = True
                mfrmPlotten.chkNr.Enabled = True
                mfrmPlotten.cmdProperties.Enabled = True
            Else
                mfrmPlotten.cmdPreview.Enabled = False
                mfrmPlotten.cmdOK.Enabled = False
                mfrmPlotten.lblCount.Enabled = False
                mfrmPlotten.txtCount.Enabled = False
                mfrmPlotten.chkNr.Enabled = False
                mfrmPlotten.cmdProperties.Enabled = False
            End If

            If mfrmPlotten.lstLayouts.SelectedItems.Count > 1 Then
                mfrmPlotten.cmdPreview.Enabled = False
                mfrmPlotten.chkNr.Checked = False
                mfrmPlotten.chkNr.Enabled = False
            End If
            ' The context-menu entries copy the final button states, so these lines must stay
            ' after both checks above.
            mfrmPlotten.ctxMenuStripPlotten.Items("ToolStripMenuItemOK").Enabled = mfrmPlotten.cmdOK.Enabled
            mfrmPlotten.ctxMenuStripPlotten.Items("ToolStripMenuItemPreview").Enabled = mfrmPlotten.cmdPreview.Enabled
            mfrmPlotten.ctxMenuStripPlotten.Items("ToolStripMenuItemProp").Enabled = mfrmPlotten.cmdProperties.Enabled

        Catch ex As Exception
            isError = True
        End Try
        Return isError
    End Function

    ''' <summary>
    ''' Its result is never set, so it returns False; EnabledControls is called because the
    ''' selection is changed here in code.
    ''' </summary>
    Public Function SelectAll() As Boolean
        For Each item As ListViewItem In mfrmPlotten.lstLayouts.Items
            item.Selected = True
        Next
        EnabledControls()
    End Function

    ''' <summary>
    ''' Toggles each item, so three items with one selected end with the other two selected.
    ''' </summary>
    Public Function ReverseSelection() As Boolean
        For Each item As ListViewItem In mfrmPlotten.lstLayouts.Items
            If item.Selected Then
                item.Selected = False
            Else
                item.Selected = True
            End If
        Next
        EnabledControls()
    End Function

    ''' <summary>
    ''' Shows the layout-properties form and its protocol form as a two-page loop: pageNr 0 is the
    ''' properties form, any other value the protocol form. Selected items are passed by Name,
    ''' whereas PlotStart uses Text.
    ''' </summary>
    Public Function SetLayoutProperties() As Boolean
        Dim lstSelectedLayouts As New List(Of String)
        Dim layPropForm As New frmWizLayoutProperties
        Dim layPropsProtocolForm As New frmWizLayoutPropertiesProtocol

        ' Ressourcen wiederherstellen
        If IsNothing(WizardBase.Res) Then
            ' Created only when Nothing, so an existing shared resource object is reused.
            WizardBase.Res = New Resource(basMain.Config.Language)
        End If

        Dim dataPath As String = String.Empty
        Dim layout As String = String.Empty
        Dim oldWrkName As String = String.Empty
        Dim layId As Integer = -1
        Dim lstLayRefsOfWrk As New List(Of String)

        For Each item As ListViewItem In mfrmPlotten.lstLayouts.Items
            If item.Selected Then lstSelectedLayouts.Add(item.Name)
        Next

        layPropsProtocolForm.LayoutList = m_layoutList
        layPropsProtocolForm.FormLayoutProperties = layPropForm
        layPropsProtocolForm.SelectedLayRefs = lstSelectedLayouts

        layPropForm.FillData(dataPath, layout, oldWrkName, layId)
        layPropForm.ShowDialog()
        WizardBase.FormLocation = layPropForm.Location
        Dim lastLoc As Point = layPropForm.Location
        Dim exitOn As Boolean = False
        Dim pageNr As Integer = 0
        ' Example: properties returns 1, protocol returns -1, properties returns 1, protocol
        ' returns 0. The forms alternate and the loop ends with the list refilled; a properties
        ' result other than 1 ends at once without a refresh.
        Do Until exitOn
            Select Case pageNr
                Case 0
                    If layPropForm.FormReturnValue = 1 Then
                        pageNr = 1
                        layPropsProtocolForm.FillProtocol()
                        layPropsProtocolForm.ShowDialog()
                        WizardBase.FormLocation = layPropsProtocolForm.Location
                        lastLoc = layPropForm.Location
                    Else
                        exitOn = True
                    End If
                Case Else
                    If layPropsProtocolForm.FormReturnValue = -1 Then
                        pageNr = 0
                        layPropForm.ShowDialog()
                        WizardBase.FormLocation = layPropForm.Location
                        lastLoc = layPropForm.Location
                    Else
                        exitOn = True
                        ' Only protocol results 1 and 0 refresh the list; any other value besides
                        ' -1 ends the loop without it.
                        If layPropsProtocolForm.FormReturnValue = 1 Or layPropsProtocolForm.FormReturnValue = 0 Then
                            ' The items are cleared first, then FillData reloads the layouts and
                            ' reselects the active one.
                            mfrmPlotten.lstLayouts.Items.Clear()
                            ' 19.04.2010, Abfrage der Layoutdetails
                            FillData()
                        End If
                    End If
            End Select
        Loop

        ' Both conditions are evaluated with And, so AcadObj is queried even when CadLayout is
        ' Nothing.
        If Not IsNothing(CadLayout) And Not basMain.AcadObj.IsActiveSpaceModel Then
            CadLayout.RegenLayout(True)
        End If
        mfrmPlotten.cmdAbbruch.Text = mfrmPlotten.lblClose.Text

        ' Both forms are created in this method and disposed only after the loop, since each can
        ' be shown several times.
        layPropForm.Dispose()
        layPropsProtocolForm.Dispose()
        layPropForm = Nothing
        layPropsProtocolForm = Nothing

    End Function
End Class
