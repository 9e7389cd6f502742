''' <summary>
''' Provides a wizard page for placing a viewport on the current CAD layout: page 4 creates a plan
''' viewport, and any other page creates an overview viewport. FillData resets the margins from
''' Def.Optionen only when the layout, plotter or media has changed. SetRectangleValues keeps the
''' four margins, the width and the height consistent with the paper size and enables Next only when
''' all six values are valid. btnEckpunkte closes the page with CloseMode Action so the user can
''' pick corners; the next Load reads CadLayout.JigCorner instead of calling FillData. On Weiter,
''' FormClosing checks the typed name, may delete a viewport of the same name and then adds the
''' viewport and an optional frame polyline.
''' </summary>
Public Class frmWizLayoutPViewPage
    ''' <summary>
    ''' Layout handle last shown on page 4. When FillData sees a different handle it sets chkNoView
    ''' again.
    ''' </summary>
    Private m_currentLayoutHandlePl As String = String.Empty
    ''' <summary>
    ''' Layout handle last shown on the overview page, used the same way as m_currentLayoutHandlePl.
    ''' </summary>
    Private m_currentLayoutHandleOv As String = String.Empty

    ''' <summary>
    ''' Layout handle, plotter and media for which the page-4 margins were last reset from options.
    ''' InitData clears them, so the next FillData always resets the margins.
    ''' </summary>
    Private m_pageLayoutRefM As String = String.Empty
    Private m_pagePlotterM As String = String.Empty
    Private m_pageMediaM As String = String.Empty

    ''' <summary>
    ''' Layout handle, plotter and media for which the overview margins were last reset, kept apart
    ''' from the page-4 set.
    ''' </summary>
    Private m_pageLayoutRefO As String = String.Empty
    Private m_pagePlotterO As String = String.Empty
    Private m_pageMediaO As String = String.Empty

    Private m_ovRef As String = String.Empty
    ''' <summary>
    ''' Plotter offsets, X at index 0 and Y at index 1, read again on each Load. They are subtracted
    ''' from jig positions and passed separately to AddViewport and AddLayoutPolyline.
    ''' </summary>
    Private m_plotOff(1) As Double

    ''' <summary>
    ''' Viewports of the current layout in the current mode, keyed by viewport ref with names as
    ''' values. It is bound to cboName, and FormClosing uses it to tell a viewport of this layout
    ''' from a name that is already taken elsewhere.
    ''' </summary>
    Private m_viewPorts As Dictionary(Of String, String)
    ''' <summary>
    ''' Suggested name for a new viewport, written into cboName by FillAFenster and restored after a
    ''' name is rejected.
    ''' </summary>
    Private m_defaultName As String = String.Empty
    ''' <summary>
    ''' Close mode saved by btnEckpunkte_Click before it switches to Action. Load restores it when
    ''' the page reopens after the corner jig.
    ''' </summary>
    Private m_currentCloseMode As Wizard.WizardBase.PageCloseMode = Nothing

    Private Sub frmWizLayoutObjPage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        GetFormResStrings(Me, 1)
        ' Offsets are read before either Load path, because both the jig path and the later
        ' viewport creation use them.
        m_plotOff = GetPlotterOffsetValues(CadLayout.Plotter)

        'Abfrage ob Rückgabewert vom Formular übernommen werden muss
        If CadLayout.JigAction <> CAD.CLayout.ObjectAction.None Then
            'Initfunktion nicht ausführen
            Wizard.WizardBase.CloseMode = m_currentCloseMode
            ' Resetting JigAction makes the next ordinary Load take the FillData path. On this
            ' path the margins already on the page are kept and are not reset from options.
            CadLayout.JigAction = CAD.CLayout.ObjectAction.None
            txtBreite.Text = CadLayout.JigCorner.Width.ToString("##.##")
            txtHoehe.Text = CadLayout.JigCorner.Height.ToString("##.##")
            ' The offsets are removed so the text boxes hold paper margins. For example, a
            ' returned X of 25 with an offset of 5 gives a left margin of 20.
            Dim coord As CAD.CKoordinate = CadLayout.GetViewportPositionByJigCorner
            coord.X -= m_plotOff(0)
            coord.Y -= m_plotOff(1)
            txtBottom.Text = coord.Y.ToString("##.##")
            txtLeft.Text = coord.X.ToString("##.##")
            ' Bottom and left come from the jig, so "H" and "W" derive top and right from paper
            ' size minus margin minus size. With the locks off, bottom or left absorbs the
            ' difference instead if top or right would go negative.
            SetRectangleValues("H")
            SetRectangleValues("W")
            ' Cleared so a later jig return cannot reuse an old corner.
            CadLayout.JigCorner = Nothing
        Else
            FillData()
        End If
        'Angeklemmte Steuerelement beim Öffnen ausgrauen
        EnabledInputByLocking()
    End Sub

    Private Sub frmWizLayoutObjPage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are saved before any of the checks below, so they are stored even when the
        ' close is cancelled.
        SaveFormsettings(Me)
        ' A close started by btnEckpunkte carries Action and must not be turned into a cancel
        ' with a confirmation question.
        If (WizardControl.ButtonValue = PageButtons.Abbrechen And Not Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Action) Then
            Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Cancel
            Wizard.WizardBase.CloseQuestionTextTag = "1501"
        End If
        Dim allowed As Boolean = True
        ' Only Weiter validates and creates objects. If chkNoView is unchecked, the page advances
        ' without adding a viewport or frame.
        If WizardControl.ButtonValue = PageButtons.Weiter Then
            'Überprüfung nur, wenn sie auch gespeichert werden sollen
            If chkNoView.Checked Then
                Dim nameExists As Boolean = False 'Name vorhanden, andere Ref!
                ' On page 4, Parent.ViewportNames maps names to handles across the drawing, as
                ' filled by FillAFenster. A name counts as taken elsewhere when it is in that map
                ' but is not a name in m_viewPorts, or when m_viewPorts is Nothing.
                If Wizard.WizardBase.CurrentPage = 4 Then
                    Dim existName As String = String.Empty
                    If CadLayout.Parent.ViewportNames.ContainsKey(cboName.Text) Then
                        existName = CadLayout.Parent.ViewportNames(cboName.Text)
                        If m_viewPorts Is Nothing Then
                            nameExists = True
                        Else
                            If Not m_viewPorts.ContainsValue(cboName.Text) Then
                                nameExists = True
                            End If
                        End If
                    End If
                    If nameExists Then
                        Dim existLRef As String = String.Empty
                        ' Looks up the layout that owns the clashing viewport so warning 1509 can
                        ' name it. An empty ParentRef leaves that layout name empty.
                        existLRef = CadLayout.Parent.GetViewportObjectByHandle(existName).ParentRef
                        Dim existLName As String = String.Empty
                        If existLRef <> String.Empty Then
                            existLName = CadLayout.Parent.GetLayoutObjectByHandle(existLRef).Bezeichnung
                        End If
                        Dim alertMsg = New Controls.ExtendedMessageBox(Wizard.WizardBase.Res.StrResManager)
                        Dim msgReplaceList As New List(Of String)
                        msgReplaceList.Add(cboName.Text)
                        msgReplaceList.Add(existLName)
                        alertMsg.ReplaceList = msgReplaceList
                        alertMsg.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Warning, 1509)
                        ' The combo goes back to the suggested name and the close is blocked.
                        ' Because nameExists is True, the replace block below is skipped.
                        cboName.SelectedValue = String.Empty
                        cboName.Text = m_defaultName
                        allowed = False
                    End If
                End If

                ' The name already exists on this layout, so the user is asked whether to replace
                ' it: message 1504 on page 4, 1505 otherwise. No blocks the close. Yes deletes the
                ' old viewport before the new one is added. Both sides of this And are always
                ' evaluated.
                If Not m_viewPorts Is Nothing And Not nameExists Then
                    If m_viewPorts.ContainsValue(cboName.Text) Then
                        Dim msgId As Integer = 1504
                        Dim overView As Boolean = False
                        If Wizard.WizardBase.CurrentPage = 4 Then
                            msgId = 1504
                            overView = False
                        Else
                            msgId = 1505
                            overView = True
                        End If
                        Dim alertMsg = New Controls.ExtendedMessageBox(Wizard.WizardBase.Res.StrResManager)
                        alertMsg.ReplaceValue = cboName.Text
                        Dim dlgres = alertMsg.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Question, msgId)
                        If dlgres = DialogResult.No Then
                            allowed = False
                        End If
                        Dim strVPRef As String = String.Empty
                        If allowed Then
                            ' SelectedValue holds the viewport ref when an existing entry was
                            ' picked. A typed name falls back to a lookup by name in the current
                            ' mode.
                            If cboName.SelectedValue IsNot Nothing Then
                                CadLayout.DeleteViewport(cboName.SelectedValue.ToString)
                            Else
                                CadLayout.DeleteViewport(CadLayout.GetActiveOViewportRef(cboName.Text, overView))
                            End If
                        End If
                    End If
                End If
                ' The position is built from the raw text of all six boxes, including the margins
                ' that SetRectangleValues derived.
                Dim coord As CAD.CPosition = New CAD.CPosition(
                                            txtLeft.Text,
                                            txtRight.Text,
                                            txtTop.Text,
                                            txtBottom.Text,
                                            txtBreite.Text,
                                            txtHoehe.Text)
                'Only Add Viewport id not all plausibility checks failed
                Dim vpRef As String = String.Empty
                If allowed Then
                    Dim vpModel As Double = 1.0
                    ' The 1.0 start value is always overwritten by the value GetComboBoxValue
                    ' reads from cboMStab with the argument 1000.
                    vpModel = basCommon.GetComboBoxValue(cboMStab, 1000)
                    ' The fifth argument is False for the page-4 plan viewport and True for the
                    ' overview, matching the overView flag used in FillAFenster.
                    If Wizard.WizardBase.CurrentPage = 4 Then
                        vpRef = CadLayout.AddViewport(cboName.Text, coord, cboLayer.Text, vpModel, False, m_plotOff(0), m_plotOff(1))
                    Else
                        vpRef = CadLayout.AddViewport(cboName.Text, coord, cboLayer.Text, vpModel, True, m_plotOff(0), m_plotOff(1))
                    End If
                End If

                'Layoutumrandungslinie erzeugen
                If allowed And chkRahmen.Checked Then
                    ' The frame uses the same position, layer and plotter offsets as the viewport,
                    ' with the line width from txtLBreite. It names its viewport as the one it lies on, so
                    ' that DeleteViewport removes it with a replaced viewport.
                    Dim plRef As String = CadLayout.AddLayoutPolyline(CAD.CLayout.PolylineType.Rectangle, coord, cboLayer.Text, GetDblValuebyTextBox(txtLBreite), m_plotOff(0), m_plotOff(1))
                    ' The frame is linked only when both refs are non-empty, so a failed viewport
                    ' or polyline leaves the frame without a viewport ref.
                    If vpRef <> String.Empty And plRef <> String.Empty Then
                        CadLayout.Polylines(plRef).SecondViewportRef = vpRef
                        Dim xdata As New CAD.CXData(CadLayout.Polylines(plRef))
                    End If
                End If
            End If

            ' e.Cancel keeps the page open, and the wizard state is set as for a cancel with
            ' return value 0.
            If Not allowed Then
                e.Cancel = True
                WizardControl.ButtonValue = PageButtons.Abbrechen
                Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Cancel
                Wizard.WizardBase.FormReturnValue = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the cached layout, plotter and media of both modes, then loads line width, layer,
    ''' margins and scale from Def.Optionen. Returns True only after an exception, once its message
    ''' is shown; otherwise it returns the default False.
    ''' </summary>
    Public Function InitData(ByVal pageNr As Integer) As Boolean
        Try
            'Initialisierung von Variablen
            m_pageLayoutRefM = String.Empty
            m_pagePlotterM = String.Empty
            m_pageMediaM = String.Empty

            m_pageLayoutRefO = String.Empty
            m_pagePlotterO = String.Empty
            m_pageMediaO = String.Empty

            'Initialisierung der Layout-Objekte 
            txtLBreite.Text = CStr(Def.Optionen.Linienbreite) '30.08.10
            cboLayer.Text = Def.Optionen.Layer '30.08.10

            'Initialisierung der Formularfelder
            Call InitBorderData(pageNr)

            'Initialisierung des Massstabs
            Call FillMassstab()

        Catch ex As Exception
            MsgBox(ex.Message)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Formatting with "##.##" rounds to two decimals and drops zeros, so 0 becomes empty text and
    ''' 0.5 becomes ".5". Any page number other than 4 takes the Ueb values for top and right, but
    ''' the same bottom, left, width and height as page 4.
    ''' </summary>
    Public Function InitBorderData(ByVal pageNr As Integer) As Boolean
        Try
            If pageNr = 4 Then
                'Planwicklung
                txtTop.Text = Def.Optionen.RandabstandO.ToString("##.##")
                txtRight.Text = Def.Optionen.RandabstandR.ToString("##.##")
                txtBottom.Text = Def.Optionen.RandabstandU.ToString("##.##")
                txtLeft.Text = Def.Optionen.RandabstandL.ToString("##.##")
                txtBreite.Text = Def.Optionen.Breite.ToString("##.##")
                txtHoehe.Text = Def.Optionen.Hoehe.ToString("##.##")
            Else
                'Übersichtswicklung
                txtTop.Text = Def.Optionen.RandabstandOUeb.ToString("##.##")
                txtRight.Text = Def.Optionen.RandabstandRUeb.ToString("##.##")
                txtBottom.Text = Def.Optionen.RandabstandU.ToString("##.##")
                txtLeft.Text = Def.Optionen.RandabstandL.ToString("##.##")
                txtBreite.Text = Def.Optionen.Breite.ToString("##.##")
                txtHoehe.Text = Def.Optionen.Hoehe.ToString("##.##")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Margins are reset only when the layout handle, plotter or media differs from the values
    ''' cached for the current mode. Edits made by the user therefore survive a return to the page
    ''' with the same layout.
    ''' </summary>
    Private Function FillData() As Boolean
        Try
            If Wizard.WizardBase.CurrentPage = 4 Then
                Dim changed As Boolean = False
                If m_pageLayoutRefM <> CadLayout.Handle Then changed = True
                If m_pagePlotterM <> CadLayout.Plotter Then changed = True
                If m_pageMediaM <> CadLayout.Medianame Then changed = True
                If changed Then
                    m_pageLayoutRefM = CadLayout.Handle
                    m_pagePlotterM = CadLayout.Plotter
                    m_pageMediaM = CadLayout.Medianame

                    ' Standardwerte für Papierrand setzen, aus Optionen
                    InitBorderData(4)
                End If
            Else
                Dim changed As Boolean = False
                If m_pageLayoutRefO <> CadLayout.Handle Then changed = True
                If m_pagePlotterO <> CadLayout.Plotter Then changed = True
                If m_pageMediaO <> CadLayout.Medianame Then changed = True
                If changed Then
                    m_pageLayoutRefO = CadLayout.Handle
                    m_pagePlotterO = CadLayout.Plotter
                    m_pageMediaO = CadLayout.Medianame

                    ' Standardwerte für Papierrand setzen, aus Optionen
                    InitBorderData(5)
                End If
            End If
            ' Forced on first. It is unchecked below if a viewport already exists, and
            ' chkNoView_CheckedChanged then disables the inputs.
            chkNoView.Checked = True
            Call SetBlattInformationen()

            If Wizard.WizardBase.CurrentPage = 4 Then
                If CadLayout.Handle <> m_currentLayoutHandlePl Then
                    m_currentLayoutHandlePl = CadLayout.Handle
                    chkNoView.Checked = True
                End If
                lblView.Visible = False
                lblPView.Visible = True
                EnabledLayoutControls(True)
                ' Moves the margin boxes to match the page-4 picture, index 1 of imgListWizard.
                lblAbstand.Location = New System.Drawing.Point(181, 185)
                txtLeft.Location = New System.Drawing.Point(238, 182)
                txtRight.Location = New System.Drawing.Point(358, 182)
                txtTop.Location = New System.Drawing.Point(304, 133)
                txtBottom.Location = New System.Drawing.Point(304, 229)
                picBoxRaender.Image = imgListWizard.Images(1)
                ' "T" and "R" recompute from top and right. With the locks off, height and width
                ' follow the margins; with the locks on, bottom and left follow.
                SetRectangleValues("T")
                SetRectangleValues("R")
                Call FillAFenster(False)

                'Anzeige von Layoutpositionen beim Wechsel des Layouts
                ' Wenn die Layoutumrandungslinie schon vorhanden ist, Checkbox deaktivieren
                If CadLayout.ViewportExists(False) Then
                    chkNoView.Checked = False
                End If

            Else
                If CadLayout.Handle <> m_currentLayoutHandleOv Then
                    m_currentLayoutHandleOv = CadLayout.Handle
                    chkNoView.Checked = True
                End If
                lblView.Visible = True
                lblPView.Visible = False
                EnabledLayoutControls(True)
                ' Overview layout of the margin boxes, matching picture index 3.
                lblAbstand.Location = New System.Drawing.Point(181, 174)
                txtLeft.Location = New System.Drawing.Point(257, 171)
                txtRight.Location = New System.Drawing.Point(385, 171)
                txtTop.Location = New System.Drawing.Point(310, 132)
                txtBottom.Location = New System.Drawing.Point(315, 206)
                picBoxRaender.Image = imgListWizard.Images(3)
                ' Both locks are forced on during "T" and "R", so bottom and left are derived
                ' while the option width and height are kept. Afterwards the user's lock states
                ' are restored; each toggle re-runs EnabledInputByLocking through CheckedChanged.
                Dim m_hChk As Boolean = chkLockingHeight.Checked
                Dim m_wChk As Boolean = chkLockingWidth.Checked
                chkLockingHeight.Checked = True
                chkLockingWidth.Checked = True
                SetRectangleValues("T")
                SetRectangleValues("R")
                chkLockingHeight.Checked = m_hChk
                chkLockingWidth.Checked = m_wChk
                Call FillAFenster(True)
                If CadLayout.ViewportExists(True) Then
                    chkNoView.Checked = False
                End If
                cboMStab.SelectedValue = 0

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function



    ''' <summary>
    ''' Loads the viewport list for the mode and writes the suggested name into cboName. Returns
    ''' False on success and True after any exception.
    ''' </summary>
    Private Function FillAFenster(ByVal overView As Boolean) As Boolean
        Try
            'Füllen der ComboBox: Daten aus Dictionary
            Dim layoutRef As String = cboName.Text
            m_defaultName = String.Empty


            ' UnknownName is set before the default-name lookups below.
            CadLayout.UnknownName = Wizard.WizardBase.UnknownName 'Default-Wert 'Unbenannt'

            If Not overView Then
                ' Dieser Aufruf übernimmt die aktuellen Viewports in das Dictionary
                CadLayout.Parent.GetViewportNames()
                ' The plan default name comes from the parent, with the text of lblDefaultPlan and
                ' 1 as arguments.
                m_defaultName = CadLayout.Parent.GetDefaultViewportName(lblDefaultPlan.Text, 1)
            Else
                m_defaultName = CadLayout.GetDefaultViewportName()
            End If

            ' The current layout's viewports for the mode. The result may be Nothing, and both
            ' FormClosing and the binding below check for that.
            m_viewPorts = CadLayout.GetViewportNames(overView)

            ' The old binding is cleared first, so an empty or Nothing result leaves no entries
            ' from the previous layout.
            cboName.DataSource = Nothing
            If Not m_viewPorts Is Nothing Then
                If m_viewPorts.Count > 0 Then
                    ' Keys are viewport refs and values are names. Binding is skipped for an empty
                    ' list, so the combo stays without entries.
                    Dim bind As New BindingSource
                    bind.DataSource = m_viewPorts
                    cboName.DataSource = bind
                    cboName.ValueMember = "Key"
                    cboName.DisplayMember = "Value"
                End If
            End If
            ' Clearing SelectedValue before setting Text shows the suggested name without
            ' selecting an existing entry. FormClosing then treats it as a new viewport unless the
            ' name matches one.
            cboName.SelectedValue = String.Empty
            cboName.Text = m_defaultName
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Fills the scale list and then sets the text to the scale from options. Errors in either step
    ''' are skipped by On Error Resume Next and are not reported.
    ''' </summary>
    Private Function FillMassstab() As Boolean
        On Error Resume Next
        FillMStabComboBox(Me.cboMStab, False)

        CType(Me.cboMStab, ComboBox).Text = Def.Optionen.MStab
    End Function


    ''' <summary>
    ''' Shows the format and the paper size as StrX and StrY followed by " mm". On any error both
    ''' labels become a single space.
    ''' </summary>
    Private Function SetBlattInformationen() As Boolean
        Try
            'Papiergrösse (Format) anzeigen
            Dim papierGroesse As CAD.CKoordinate = CadLayout.Papiergroesse
            Dim druckbereich As CAD.CKoordinate = CadLayout.Druckbereich
            Me.lblFormat.Text = CadLayout.Format
            Me.lblGroesse.Text = papierGroesse.StrX & " x " & papierGroesse.StrY & " mm"
        Catch ex As Exception
            Me.lblFormat.Text = " "
            Me.lblGroesse.Text = " "
        End Try
    End Function

    ''' <summary>
    ''' Derives width or height from the paper size only when the option value is zero or negative.
    ''' For example, paper X 420 with left 10 and right 20 gives a width of 390. Exceptions are
    ''' swallowed.
    ''' </summary>
    Private Function ValidateAreavalues() As Boolean
        Try
            ' Breite und Höhe vorbelegen
            If Def.Optionen.Breite <= 0.0 Or Def.Optionen.Hoehe <= 0 Then
                Dim papierGroesse As CAD.CKoordinate = CadLayout.Papiergroesse
                If Def.Optionen.Breite <= 0.0 Then
                    txtBreite.Text = (papierGroesse.X - GetDblValuebyTextBox(txtLeft) - GetDblValuebyTextBox(txtRight)).ToString("##.##")
                End If
                If Def.Optionen.Hoehe <= 0 Then
                    txtHoehe.Text = (papierGroesse.Y - GetDblValuebyTextBox(txtTop) - GetDblValuebyTextBox(txtBottom)).ToString("##.##")
                End If
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' "T", "B" and "H" act on the height axis; every other letter acts on the width axis. A
    ''' checked lock keeps the size fixed and moves a margin, while an unchecked lock lets the
    ''' edited value push the size or the opposite margin.
    ''' </summary>
    Private Function SetRectangleValues(ByVal inputValue As String) As Boolean
        Try

            Dim papierGroesse As CAD.CKoordinate = CadLayout.Papiergroesse
            Dim paperWidth As Double
            Dim paperHeight As Double
            If papierGroesse.X > 0 Then
                paperWidth = papierGroesse.X
            Else
                paperWidth = 0
            End If
            If papierGroesse.Y > 0 Then
                paperHeight = papierGroesse.Y
            Else
                paperHeight = 0
            End If
            Dim topValue As Double = GetDblValuebyTextBox(txtTop)
            Dim bottomValue As Double = GetDblValuebyTextBox(txtBottom)
            Dim leftValue As Double = GetDblValuebyTextBox(txtLeft)
            Dim rightValue As Double = GetDblValuebyTextBox(txtRight)
            Dim widthValue As Double = GetDblValuebyTextBox(txtBreite)
            Dim heightValue As Double = GetDblValuebyTextBox(txtHoehe)
            ' If the paper height is not positive, a height-axis input changes nothing, and the
            ' width axis is not touched either.
            If inputValue = "T" Or inputValue = "B" Or inputValue = "H" Then
                If paperHeight > 0 Then
                    ' Locked height: "T" moves the bottom and "B" or "H" moves the top. For
                    ' example, paper 297, top 10 and height 250 give bottom 37.
                    If chkLockingHeight.Checked Then
                        If inputValue = "T" Then
                            txtBottom.Text = (paperHeight - topValue - heightValue).ToString("##.##")
                        Else
                            txtTop.Text = (paperHeight - bottomValue - heightValue).ToString("##.##")
                        End If
                    Else
                        ' Unlocked margin edit: the height takes the rest, so paper 297, top 10
                        ' and bottom 20 give height 267.
                        Select Case inputValue
                            Case "T"
                                txtHoehe.Text = (paperHeight - topValue - bottomValue).ToString("##.##")
                            Case "B"
                                txtHoehe.Text = (paperHeight - topValue - bottomValue).ToString("##.##")
                            Case "H"
                                ' Unlocked height edit: the top normally absorbs the change. If
                                ' bottom plus height exceeds the paper, the bottom absorbs it
                                ' while top still fits. For example, paper 297, top 10, bottom 20
                                ' and height 280 give bottom 7. If neither fits, the top goes
                                ' negative and is flagged below.
                                If (paperHeight - bottomValue - heightValue) < 0 Then
                                    If (paperHeight - topValue - heightValue) < 0 Then
                                        txtTop.Text = (paperHeight - bottomValue - heightValue).ToString("##.##")
                                    Else
                                        txtBottom.Text = (paperHeight - topValue - heightValue).ToString("##.##")
                                    End If
                                Else
                                    txtTop.Text = (paperHeight - bottomValue - heightValue).ToString("##.##")
                                End If
                        End Select
                    End If
                End If
            ElseIf paperWidth > 0 Then
                ' Locked width mirrors the height logic: "R" moves the left margin, and "L" or "W"
                ' moves the right margin.
                If chkLockingWidth.Checked Then
                    If inputValue = "R" Then
                        txtLeft.Text = (paperWidth - rightValue - widthValue).ToString("##.##")
                    Else
                        txtRight.Text = (paperWidth - leftValue - widthValue).ToString("##.##")
                    End If
                Else
                    Select Case inputValue
                        Case "R"
                            txtBreite.Text = (paperWidth - rightValue - leftValue).ToString("##.##")
                        Case "L"
                            txtBreite.Text = (paperWidth - rightValue - leftValue).ToString("##.##")
                        Case "W"
                            ' Unlocked width edit: normally the right margin absorbs it. For
                            ' example, paper 420, left 10 and width 400 give right 10. The left
                            ' margin absorbs it only when the right one would go negative.
                            If (paperWidth - leftValue - widthValue) < 0 Then
                                If (paperWidth - rightValue - widthValue) < 0 Then
                                    txtRight.Text = (paperWidth - leftValue - widthValue).ToString("##.##")
                                Else
                                    txtLeft.Text = (paperWidth - rightValue - widthValue).ToString("##.##")
                                End If
                            Else
                                txtRight.Text = (paperWidth - leftValue - widthValue).ToString("##.##")
                            End If
                    End Select
                End If
            End If
            ' All six boxes are checked whichever value changed. Margins may be zero, width and
            ' height must be positive, and any flagged box disables Next.
            Dim textBoxError As Short = 0
            'Prüfen auf Warning-Text nach innerer Fehlerprüfung
            textBoxError += SetTextBoxError(txtTop, True)
            textBoxError += SetTextBoxError(txtBottom, True)
            textBoxError += SetTextBoxError(txtLeft, True)
            textBoxError += SetTextBoxError(txtRight, True)
            textBoxError += SetTextBoxError(txtBreite, False)
            textBoxError += SetTextBoxError(txtHoehe, False)
            If textBoxError > 0 Then
                WizardControl.EnabledNextButton = False
            Else
                WizardControl.EnabledNextButton = True
            End If
        Catch ex As Exception
            ' On an exception the Next button keeps its previous state.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Returns 1 for a flagged box and 0 otherwise, so callers can add up the results. nullValue
    ''' True allows zero. An exception counts as no error.
    ''' </summary>
    Private Function SetTextBoxError(ByVal txtObj As Controls.ExtendedTextBox, ByVal nullValue As Boolean) As Short
        Try
            Dim textValue As Double = GetDblValuebyTextBox(txtObj)
            If (textValue < 0.0 And nullValue) Or (textValue <= 0.0 And Not nullValue) Then
                txtObj.SetError(True)
                Return 1
            Else
                txtObj.SetError(False)
                Return 0
            End If
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Enables or disables every input together with the picture: index 0 or 1 on page 4, index 2
    ''' or 3 otherwise.
    ''' </summary>
    Private Function EnabledLayoutControls(ByVal mode As Boolean) As Boolean
        ' Papier  -- Overview
        If Wizard.WizardBase.CurrentPage = 4 Then
            If mode Then
                picBoxRaender.Image = imgListWizard.Images(1)
            Else
                picBoxRaender.Image = imgListWizard.Images(0)
            End If
        Else
            If mode Then
                picBoxRaender.Image = imgListWizard.Images(3)
            Else
                picBoxRaender.Image = imgListWizard.Images(2)
            End If
        End If
        ' Width and height are enabled here regardless of the locks. Load and chkNoView reapply the
        ' locks with EnabledInputByLocking.
        cboName.Enabled = mode
        lblName.Enabled = mode
        chkRahmen.Enabled = mode
        cboMStab.Enabled = mode
        lblMStab.Enabled = mode
        txtTop.Enabled = mode
        txtBottom.Enabled = mode
        txtLeft.Enabled = mode
        txtRight.Enabled = mode
        txtBreite.Enabled = mode
        txtHoehe.Enabled = mode
        'Linienbreite und Layer
        txtLBreite.Enabled = mode
        cboLayer.Enabled = mode
        btnEckpunkte.Enabled = mode
        lblAbstand.Enabled = mode
        lblBreite.Enabled = mode
        lblHoehe.Enabled = mode
        lblLayout.Enabled = mode
        lblLBreite.Enabled = mode
        chkLockingHeight.Enabled = mode
        chkLockingWidth.Enabled = mode
    End Function

    Private Sub chkRahmen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRahmen.CheckedChanged
        ' Line width is editable only while a frame is requested.
        txtLBreite.Enabled = CBool(chkRahmen.Checked)
        lblLBreite.Enabled = CBool(chkRahmen.Checked)
    End Sub

    ''' <summary>
    ''' Saves the close mode and switches to Action, so FormClosing does not turn the close into a
    ''' cancel. It then requests the corner jig, whose result Load reads on reopening. The page
    ''' closes even if an exception occurs, with Action still set.
    ''' </summary>
    Private Sub btnEckpunkte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEckpunkte.Click
        Try
            'Possible Exception in MultiPage while changing Designstate
            m_currentCloseMode = Wizard.WizardBase.CloseMode
            Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Action
            CadLayout.JigAction = CAD.CLayout.ObjectAction.JigBorderCorner
        Catch ex As Exception
            Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Action
        End Try
        Me.Close()
    End Sub

    Private Sub chkNoView_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoView.CheckedChanged
        ' EnabledLayoutControls enables width and height unconditionally, so the locks must be
        ' applied after it.
        EnabledLayoutControls(chkNoView.Checked) 'Kennung Layoutobjekte
        EnabledInputByLocking()
    End Sub

    Private Sub txtTop_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.Validated
        SetRectangleValues("T")
    End Sub

    Private Sub txtBottom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBottom.Validated
        SetRectangleValues("B")
    End Sub

    Private Sub txtBreite_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBreite.Validated
        SetRectangleValues("W")
    End Sub

    Private Sub txtLeft_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.Validated
        SetRectangleValues("L")
    End Sub

    Private Sub txtRight_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRight.Validated
        SetRectangleValues("R")
    End Sub

    ''' <summary>
    ''' Like the other fields, the height recomputes on Validated, only after focus leaves the box;
    ''' writes made by SetRectangleValues itself do not trigger it.
    ''' </summary>
    Private Sub txtHoehe_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHoehe.Validated
        SetRectangleValues("H")
    End Sub

    Private Sub cboName_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboName.SelectedValueChanged
    End Sub

    ''' <summary>
    ''' SelectedValue is the viewport ref, because ValueMember is "Key". The active viewport changes
    ''' only for a non-empty ref on page 4 while the list has entries, so a typed new name leaves it
    ''' unchanged.
    ''' </summary>
    Private Sub cboName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboName.Validating
        ' Dieser Programmteil bewirkt, dass bei Wechsel des Fensters, die Umrandung der Layoutobjekte
        ' entsprechend angezeigt wird
        If cboName.Items.Count > 0 And Wizard.WizardBase.CurrentPage = 4 Then
            'Erweiterung für neue Plausiprüfung
            If Not cboName.SelectedValue Is Nothing Then
                Dim plannameValue As String = cboName.SelectedValue.ToString
                If plannameValue <> String.Empty Then
                    CadLayout.ActiveViewport = plannameValue
                End If
            End If
        End If
    End Sub


    Private Sub txtBreite_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBreite.TextChanged

    End Sub

    Private Sub cmdLayoutUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLayoutUpdate.Click
        ' Regenerates the layout, passing True.
        CadLayout.RegenLayout(True)
    End Sub

    'Angeklemmte Steuerelement stilllegen
    Private Function EnabledInputByLocking() As Boolean
        ' A locked size is always disabled because SetRectangleValues keeps it fixed. An unlocked
        ' size follows chkNoView.
        If chkLockingWidth.Checked Then
            txtBreite.Enabled = False
        Else
            txtBreite.Enabled = chkNoView.Checked
        End If

        If chkLockingHeight.Checked Then
            txtHoehe.Enabled = False
        Else
            txtHoehe.Enabled = chkNoView.Checked
        End If
    End Function

    Private Sub chkLockingWidth_CheckedChanged(sender As Object, e As EventArgs) Handles chkLockingWidth.CheckedChanged
        ' Changing a lock only re-applies enabling. Values are recomputed at the next Validated of
        ' a size or margin box.
        EnabledInputByLocking()
    End Sub

    Private Sub chkLockingHeight_CheckedChanged(sender As Object, e As EventArgs) Handles chkLockingHeight.CheckedChanged
        EnabledInputByLocking()
    End Sub
End Class
