' Wizard page for choosing or naming a CAD layout and setting its plotter, plot style, paper
' format and orientation, with each choice written into the shared CadLayout object. InitData
' fills the combo boxes. Picking or typing a layout runs LayoutChange, which renames, adds or
' activates the layout and then calls the private FillData to copy the layout's values back into
' the controls. While m_userEdit is True, the change handlers do not write into CadLayout, so
' code-driven control updates are not stored as user edits. SetFormatInformationen and
' SetBlattInformationen refresh the format and sheet labels and decide whether Weiter is enabled.
Imports Belnotor.Applications.PMplus.Wizard
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.CAD
Public Class frmWizLayoutPage

    '************************************************************************************
    'Freier Text für Programm-Beschreibung
    'Vorgang: Erzeugung eines Layout mit Plotkonfiguration
    '************************************************************************************

    Private m_userEdit As Boolean
    ''' <summary>
    ''' Set True by LayoutChange once its work finishes without an exception. No shown code sets it
    ''' back to False. ActivLayout exposes it read-only.
    ''' </summary>
    Private m_activLayout As Boolean = False
    ''' <summary>
    ''' Fetched on first use in EnabledNavItems and cached after that.
    ''' </summary>
    Private m_navctl As ExtendedNavigatorControl

    ReadOnly Property ActivLayout() As Boolean
        Get
            ActivLayout = m_activLayout
        End Get

    End Property

    ''' <summary>
    ''' If the layout combo already has text when the form loads, plot style, orientation and
    ''' plotter are copied from CadLayout. Checking an orientation button fires its CheckedChanged
    ''' handler, which stores that same orientation back.
    ''' </summary>
    Private Sub frmWizLayoutPage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '********************************************************************
        'Festlegung der Formatierungen
        '********************************************************************
        GetFormResStrings(Me, 1)

        '****************************************************************
        'Werte aus copiertem Layout übernehmen
        '****************************************************************
        If Not cboLayout.Text = String.Empty Then
            SelectCboTextValue(cboPlotstil, CadLayout.Plotstil)
            If CadLayout.Plotrotation = eCadPageRotate.Landscape Then
                optAusrichtung_1.Checked = True
            Else
                optAusrichtung_0.Checked = True
            End If
            SelectCboTextValue(cboPlotter, CadLayout.Plotter)
        End If

    End Sub

    ''' <summary>
    ''' Lists are filled in this order: layouts, plotters, plot styles. The format list is not
    ''' filled here because it depends on the chosen plotter and is built in SetFormatInformationen.
    ''' Returns True only when a fill throws, after showing the message; otherwise it returns the
    ''' default False.
    ''' </summary>
    Public Function InitData() As Boolean

        Try

            FillLayoutListeToComboBox(cboLayout)
            FillPlotterListeToComboBox(cboPlotter)
            FillPlotstilListeToComboBox(cboPlotstil)

        Catch ex As Exception
            MsgBox(ex.Message)
            Return True
        End Try


    End Function

    ''' <summary>
    ''' Shows the current layout name, then runs LayoutChange. Because the name now equals
    ''' CadLayout.Bezeichnung, LayoutChange skips the rename/add branch and only refreshes the
    ''' controls. Navigator items are disabled last, so this overrides any enabling done during the
    ''' refresh. Returns True on an exception.
    ''' </summary>
    Public Function FillData(ByVal layoutname As String) As Boolean

        '******************************************************************************
        'Daten den Controlls zuweisen()
        '******************************************************************************
        FillData = False
        Try

            cboLayout.Text = CadLayout.Bezeichnung
            LayoutChange(False)
            EnabledNavItems(False)

        Catch ex As Exception
            FillData = True

        End Try

    End Function

    ''' <summary>
    ''' Leaves the controls untouched when CadLayout is not the active layout. m_userEdit is still
    ''' False at that point, so exiting early skips the reset without leaving the flag set.
    ''' </summary>
    Private Function FillData() As Boolean
        '******************************************************************************
        'Daten den Controlls zuweisen()
        '******************************************************************************

        Try
            'Werte aus copiertem Layout übernehmen

            If Not CadLayout.IsActiveLayout Then Exit Function
            ' Suppresses write-back in the combo and radio handlers while stored values are loaded
            ' into the controls.
            m_userEdit = True
            cboLayout.Text = CadLayout.Bezeichnung
            SelectCboTextValue(cboPlotstil, CadLayout.Plotstil)

            If CadLayout.Plotrotation = eCadPageRotate.Landscape Then
                optAusrichtung_1.Checked = True
            Else
                optAusrichtung_0.Checked = True
            End If

            SelectCboTextValue(cboPlotter, CadLayout.Plotter)
            EnabledLayoutControls(True)      'GC_CAD_FELD_3
            ' Rebuilds the format list for the selected plotter and layout. It also refreshes the
            ' sheet labels and the Weiter button state.
            SetFormatInformationen()


        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

        ' Placed after the Try so the flag is cleared on both the normal path and the exception
        ' path.
        m_userEdit = False

    End Function

    Private Sub frmWizLayoutPage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '******************************************************************************
        'before close form
        '******************************************************************************

        Try

            ' Form settings are saved before the close mode is changed or the layout is hidden.
            SaveFormsettings(Me)
            ' Abbrechen after a layout change keeps Save, so the wizard asks and keeps or undoes the change.
            If WizardBase.CloseMode <> WizardBase.PageCloseMode.Save OrElse Me.WizardControl.ButtonValue <> PageButtons.Abbrechen Then LayoutChangeByClose()

            ' Only leaving with Weiter hides the layout and runs the paper-unit check. Exceptions
            ' during closing are swallowed, so they never block the form from closing.
            If Me.WizardControl.ButtonValue = eUserdialog.UserWeiter Then
                CadLayout.ShowLayout(False)
                CheckPaperUnitsByResValue()
            End If

        Catch ex As Exception
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Compares the configured paper scale with the layout's custom scale factor. The check runs
    ''' only while AcadObj.ValidateLayoutPaperUnits is False, and showing the message sets the flag
    ''' True, so the message appears once until the flag is cleared elsewhere. Example: config 1 and
    ''' factor 1.0005 gives 0.0005, so no message; factor 1.01 gives 0.01, which is above 0.001 and
    ''' shows message 1531. Returns True on an exception, such as a non-numeric config value in
    ''' CDbl.
    ''' </summary>
    Private Function CheckPaperUnitsByResValue() As Boolean
        Dim scale As String
        Dim tmpScale As Double

        scale = CStr(Config.PaperScaleValue)

        Try

            tmpScale = Math.Abs((CDbl(scale) - CadLayout.GetCustomScaleFactor))

            If AcadObj.ValidateLayoutPaperUnits = False Then
                scale = Me.lblPaperUnits.Text

                ' With only Case Else, the tolerance check applies to every PaperUnits value.
                Select Case CadLayout.PaperUnits
                    Case Else
                        If tmpScale > 0.001 Then
                            AcadObj.ValidateLayoutPaperUnits = True
                            Call New ExtendedMessageBox(WizardBase.Res.StrResManager).MsgBox(ExtendedMessageBox.MessageType.Info, "1531")
                        End If
                End Select
            End If
        Catch ex As Exception
            CheckPaperUnitsByResValue = True
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Runs whenever this button's checked state changes. It refreshes the icon, stores Portrait
    ''' only for user-driven changes, and then rebuilds the format list and sheet labels.
    ''' </summary>
    Private Sub optAusrichtung_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAusrichtung_0.CheckedChanged
        '******************************************************************************
        'Anzeige Symbol für Blattausrichtung
        '******************************************************************************
        ShowAligmentIcon()
        If m_userEdit = False Then
            CadLayout.Plotrotation = eCadPageRotate.Portrait
        End If

        SetFormatInformationen()

    End Sub

    ''' <summary>
    ''' Enables or disables all plot-setting controls and the wizard's Next button together. The
    ''' return value is never set.
    ''' </summary>
    Private Function EnabledLayoutControls(ByVal mode As Boolean) As Boolean

        cmdLayoutUpdate.Enabled = mode
        fraAusrichtung.Enabled = mode
        fraPageBorder.Enabled = mode
        fraPrintArea.Enabled = mode
        picAligment.Visible = mode
        lblPlotter.Enabled = mode
        lblStil.Enabled = mode
        cboPlotter.Enabled = mode
        cboPlotstil.Enabled = mode
        WizardControl.EnabledNextButton = mode

    End Function


    ''' <summary>
    ''' Medianame is read before the list is cleared and refilled, and written back afterwards. This
    ''' keeps the refill from leaving a different media name in CadLayout. m_userEdit stays True
    ''' during the refill, so the format handler it may trigger does not overwrite CadLayout.Format.
    ''' </summary>
    Private Function SetFormatInformationen() As Boolean
        '******************************************************************************
        'Format Informationen einlesen()
        '******************************************************************************

        Dim formatName As String
        Try
            formatName = CadLayout.Medianame
            m_userEdit = True
            cboFormat.Items.Clear()
            FillFormatListeToComboBox(cboFormat, cboPlotter.Text, cboLayout.Text, lblFormat)

            CadLayout.Medianame = formatName
            SelectCboTextValue(cboFormat, CadLayout.Format)

            ' Cleared before SetBlattInformationen so later handler runs behave as user edits
            ' again.
            m_userEdit = False
            SetBlattInformationen()

        Catch ex As Exception

            m_userEdit = False
            lblPageX.Text = String.Empty
            lblPageY.Text = String.Empty
            lblPrintAreaX.Text = String.Empty
            lblPrintAreaY.Text = String.Empty

        End Try



    End Function
    ''' <summary>
    ''' Shows sheet size and printable area from CadLayout. Weiter and the navigator items are
    ''' enabled only when both sheet dimensions parse above zero. Example: "297" and "210" enable
    ''' them; "0" for either disables them. A non-numeric value makes CDbl throw, and the Catch then
    ''' disables Weiter and clears the labels.
    ''' </summary>
    Private Function SetBlattInformationen() As Boolean
        '******************************************************************************
        'Blatt Informationen einlesen()
        '******************************************************************************

        Dim blattrand As CKoordinate
        Dim druckbereich As CKoordinate

        Try
            blattrand = CadLayout.Papiergroesse
            druckbereich = CadLayout.Druckbereich

            lblPageX.Text = blattrand.StrX
            lblPageY.Text = blattrand.StrY

            lblPrintAreaX.Text = druckbereich.StrX
            lblPrintAreaY.Text = druckbereich.StrY

            If CDbl(blattrand.StrX) > 0 And CDbl(blattrand.StrY) > 0 Then
                WizardControl.EnabledNextButton = True
                EnabledNavItems(True)
            Else
                WizardControl.EnabledNextButton = False
                EnabledNavItems(False)
            End If


        Catch ex As Exception

            WizardControl.EnabledNextButton = False
            lblPageX.Text = String.Empty
            lblPageY.Text = String.Empty
            lblPrintAreaX.Text = String.Empty
            lblPrintAreaY.Text = String.Empty
        End Try


    End Function

    ''' <summary>
    ''' The image list is indexed by the eCadPageRotate value, so its images must follow the order
    ''' of that enum.
    ''' </summary>
    Private Function ShowAligmentIcon() As Boolean


        picAligment.Visible = True

        If optAusrichtung_0.Checked = True Then
            picAligment.Image = imgAligList.Images(eCadPageRotate.Portrait)
        Else
            picAligment.Image = imgAligList.Images(eCadPageRotate.Landscape)
        End If

    End Function

    ''' <summary>
    ''' Landscape counterpart of the portrait handler. After storing the rotation it refreshes only
    ''' the sheet labels, not the format list.
    ''' </summary>
    Private Sub optAusrichtung_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAusrichtung_1.CheckedChanged
        '******************************************************************************
        'Anzeige Symbol für Blattausrichtung   
        '******************************************************************************
        ShowAligmentIcon()
        If m_userEdit = False Then
            CadLayout.Plotrotation = eCadPageRotate.Landscape
        End If
        SetBlattInformationen()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnabledLayoutControls(True)
    End Sub

    ''' <summary>
    ''' The plotter is stored only when it is non-empty and chosen by the user. The format list is
    ''' then rebuilt, because FillFormatListeToComboBox takes the plotter name as input.
    ''' </summary>
    Private Sub cboPlotter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlotter.SelectedIndexChanged
        'Aktivierung des ausgewählten Layouts
        'Pufferung des Plotter in CadLayout() 
        If (Not cboPlotter.Text = String.Empty And m_userEdit = False) Then
            CadLayout.Plotter = cboPlotter.Text
        End If

        If m_userEdit = False Then
            SetFormatInformationen()
        End If

    End Sub

    Private Sub frmWizLayoutPage_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    ''' <summary>
    ''' Errors are swallowed here. The Validating handler shows them instead.
    ''' </summary>
    Private Sub cboLayout_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLayout.SelectedIndexChanged

        Try
            LayoutChange(False)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' LayoutChange returns True on an exception, and that value cancels validation, which keeps
    ''' focus in the layout combo.
    ''' </summary>
    Private Sub cboLayout_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboLayout.Validating
        'Aktivierung des ausgewählten Layouts
        Try
            e.Cancel = LayoutChange(False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns 0 when no question is asked, Ja for Yes, Nein for any other answer, and Cancel on an
    ''' exception. A new layout always asks with tag 1503. Otherwise tag 1502 is asked only when
    ''' CadLayout.SaveValues is set and CompareBackupLayout(True) returns True.
    ''' </summary>
    Private Function LayoutQuestion(ByVal newLayout As Boolean) As Integer
        'GC_NOMSGBOX_FELD_2
        'mode
        'eUserdialog.Ja=1
        'eUserdialog.Nein=2
        'eUserdialog.Cancel=3

        Dim msgDialog As DialogResult
        Dim mode As Integer = 0

        Dim userQuestion As Boolean
        Dim questionTag As String

        Try
            userQuestion = False
            questionTag = "1502"

            If newLayout = True Then
                userQuestion = True
                questionTag = "1503"
            ElseIf CadLayout.SaveValues = True Then
                If CadLayout.CompareBackupLayout(True) = True Then
                    userQuestion = True
                End If
            End If

            If userQuestion = True Then
                ' ReplaceValue puts the current layout name into the message text.
                Dim dialog As New ExtendedMessageBox(WizardBase.Res.StrResManager)
                'GC_NOMSGBOX_FELD_2
                dialog.ReplaceValue = CadLayout.Bezeichnung
                msgDialog = dialog.MsgBox(ExtendedMessageBox.MessageType.Error, questionTag)

                If msgDialog = DialogResult.Yes Then
                    mode = eUserdialog.Ja
                Else
                    mode = eUserdialog.Nein
                End If
            End If

        Catch ex As Exception
            mode = eUserdialog.Cancel

        End Try

        LayoutQuestion = mode

    End Function

    ''' <summary>
    ''' Switches the wizard back to a plain close with question tag 1501, undoing the Save mode that
    ''' LayoutChange sets. Errors are ignored.
    ''' </summary>
    Private Function LayoutChangeByClose() As Boolean
        Try
            WizardBase.CloseMode = WizardBase.PageCloseMode.Close
            WizardBase.CloseQuestionTextTag = "1501"
        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' Returns True on an exception, which cboLayout_Validating uses to cancel. When exitWizard is
    ''' True, the rename/add/activate branch runs even if the name did not change.
    ''' </summary>
    Public Function LayoutChange(ByVal exitWizard As Boolean) As Boolean
        'Aktivierung des ausgewählten Layouts

        Dim result As Integer
        Dim backupfail As Boolean

        LayoutChange = False

        Try

            ' Every layout change arms the save question; LayoutChangeByClose sets it back to
            ' Close when the page is left by Weiter or Zurück.
            WizardBase.CloseMode = WizardBase.PageCloseMode.Save
            WizardBase.CloseQuestionTextTag = "4705"

            backupfail = False

            ' Nothing in the drawing changes when the combo text equals the current layout name,
            ' unless exitWizard forces it.
            If CadLayout.Bezeichnung <> cboLayout.Text Or exitWizard = True Then

                ' A name not in the list is either a rename or a new layout. The choice depends on
                ' whether the drawing holds more layouts than the list shows. Example: 3 listed
                ' names and 4 drawing layouts means the current layout is unlisted, so it is
                ' renamed to the typed text.
                If Not cboLayout.Items.Contains(cboLayout.Text) Then

                    If AcadObj.LayoutCount > cboLayout.Items.Count Then

                        If CadLayout.RenameLayout(cboLayout.Text) = False Then
                            ' After a failed rename, the old name in the list is replaced by the
                            ' typed text and FillData is skipped below.
                            backupfail = True
                            If cboLayout.Items.Contains(CadLayout.Bezeichnung) Then
                                cboLayout.Items.Item(cboLayout.Items.IndexOf(CadLayout.Bezeichnung)) = cboLayout.Text
                            End If
                        End If
                    Else
                        If CadLayout.AddLayoutByName(cboLayout.Text, False, True) = False Then

                        End If
                    End If

                Else

                    ' The selected name is already listed, but an unlisted layout exists. The user
                    ' decides whether to keep it: No deletes it, while Yes or an error discards
                    ' its backup and adds its name to the list.
                    If AcadObj.LayoutCount > cboLayout.Items.Count Then
                        result = LayoutQuestion(True)
                        If result = eUserdialog.Nein Then
                            'GC_GLOBALVAR_FELD_3
                            CadLayout.DeleteLayout()

                        Else
                            'GC_GLOBALVAR_FELD_3
                            CadLayout.DeleteBackupLayout(True)
                            cboLayout.Items.Add(CadLayout.Bezeichnung)
                        End If

                    End If

                    'GC_GLOBALVAR_FELD_3
                    If CadLayout.SetActiveLayoutByName(cboLayout.Text) = False Then CadLayout.BackupLayoutData()

                End If

            End If

            ' Reached even when the rename failed, so ActivLayout reports True in that case too.
            m_activLayout = True

            If backupfail = False Then
                FillData()
            End If

        Catch ex As Exception
            LayoutChange = True
            MsgBox(ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Runs on every keystroke and on programmatic text changes. Empty text disables the plot
    ''' controls and the navigator items; any other text enables them.
    ''' </summary>
    Private Sub cboLayout_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLayout.TextChanged
        'Steuerung Buttons

        If Not cboLayout.Text = String.Empty Then
            EnabledLayoutControls(True)    'GC_CAD_FELD_3
            EnabledNavItems(True)
        Else
            EnabledLayoutControls(False)   'GC_CAD_FELD_3
            EnabledNavItems(False)
        End If

    End Sub

    ''' <summary>
    ''' Passing True enables every navigator item, then disables InsertStempel again when no stamp
    ''' exists or the stamp has no attributes. Passing False disables only InsertLayout and
    ''' DeleteLayout. Returns True on an exception, for example when no navigator control is found.
    ''' </summary>
    Private Function EnabledNavItems(ByVal mode As Boolean) As Boolean
        'Stempel auswerten
        Try
            If m_navctl Is Nothing Then
                m_navctl = WizardBase.GetNavigatorControlByForm(Me)
            End If

            If mode = True Then
                m_navctl.EnabledLinkLabelItems(True)
                If Not CadLayout.StempelExists() Then
                    m_navctl.EnabledLinkLabelItems(False, eCADEditorType.InsertStempel)
                ElseIf Not CadLayout.Stempel.AttributesExists() Then
                    m_navctl.EnabledLinkLabelItems(False, eCADEditorType.InsertStempel)
                End If
            Else
                m_navctl.EnabledLinkLabelItems(False, eCADEditorType.InsertLayout, eCADEditorType.DeleteLayout)
            End If


        Catch ex As Exception
            EnabledNavItems = True
        End Try

    End Function

    Private Sub cboFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFormat.SelectedIndexChanged
        'DIN-Format Hoch = 1240, Quer = 1041
        'GC_CAD_FELD_1
        Dim formatvorher As String

        ' Captured before any write, so the comparison below can detect a new format.
        formatvorher = CadLayout.Format
        If (Not cboFormat.Text = String.Empty And m_userEdit = False) Then
            CadLayout.Format = cboFormat.Text
        End If
        lblPageX.Text = String.Empty
        lblPageY.Text = String.Empty
        lblPrintAreaX.Text = String.Empty
        lblPrintAreaY.Text = String.Empty
        ' The labels are cleared first, so that if reloading fails no stale sizes remain.
        SetBlattInformationen()

        'Format geändert
        If optAusrichtung_0.Checked = False And optAusrichtung_1.Checked = False Or formatvorher <> cboFormat.Text Then
            If CadLayout.Plotrotation = eCadPageRotate.Landscape Then
                optAusrichtung_1.Checked = True
            Else
                optAusrichtung_0.Checked = True
            End If
        End If

    End Sub

    Private Sub cboFormat_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFormat.SelectedValueChanged

    End Sub

    ''' <summary>
    ''' Stores the plot style only when it is non-empty and chosen by the user. Code-driven
    ''' selections during FillData are not written back.
    ''' </summary>
    Private Sub cboPlotstil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlotstil.SelectedIndexChanged
        'Plotstil verwalten

        If (Not cboPlotstil.Text = String.Empty And m_userEdit = False) Then
            CadLayout.Plotstil = cboPlotstil.Text
        End If


    End Sub

    Private Sub cmdLayoutUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLayoutUpdate.Click

        ' Shows the named layout, then syncs the orientation radios with CadLayout.Plotrotation
        ' after that call.
        CadLayout.ShowLayout(cboLayout.Text, True)

        If CadLayout.Plotrotation = eCadPageRotate.Landscape Then
            optAusrichtung_1.Checked = True
        Else
            optAusrichtung_0.Checked = True
        End If

    End Sub

End Class
