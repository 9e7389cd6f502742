' Wizard page for a CAD layout's plot settings. It fills the plotter, plot style and paper format
' lists, copies the shared CadLayout values into the controls and writes the user's changes back.
' The m_userEdit flag is raised while code sets controls itself, so the change handlers do not
' write to CadLayout. Choosing a plotter refills the format list. Choosing a format refreshes the
' paper and print-area sizes, and those sizes decide whether the wizard's Next button and
' navigator items are enabled. Load selects values in the lists that InitData fills.
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Wizard

Public Class frmWizToolsLayoutPage

    ''' <summary>
    ''' When True, the change handlers leave CadLayout untouched. Code that fills the controls sets
    ''' it so its own selections are not written back.
    ''' </summary>
    Dim m_userEdit As Boolean
    Dim m_activLayout As Boolean = False

#Region "~~~~~~~~~~~~~ Eigene Eigenschaften ~~~~~~~~~~~~~~"
    Public ReadOnly Property ActivLayout() As Boolean
        Get
            Return m_activLayout
        End Get
    End Property

    ''' <summary>
    ''' Navigator of this page, fetched from WizardBase on first use in EnabledNavItems and kept
    ''' after that.
    ''' </summary>
    Dim m_navctl As ExtendedNavigatorControl
#End Region

    ''' <summary>
    ''' m_userEdit is False here, so setting the orientation option and the plotter runs their
    ''' change handlers. They write the same values back to CadLayout, and the plotter handler also
    ''' refills the format list.
    ''' </summary>
    Private Sub frmWizLayoutPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GetFormResStrings(Me, 1)

        SelectCboTextValue(cboPlotstil, CadLayout.Plotstil)

        If CadLayout.Plotrotation = 1 Then
            optAusrichtung_1.Checked = True
        Else
            optAusrichtung_0.Checked = True
        End If

        SelectCboTextValue(cboPlotter, CadLayout.Plotter)

    End Sub


    ''' <summary>
    ''' Returns True only if filling the lists threw, after showing the error text. Otherwise the
    ''' function ends without a return and yields False.
    ''' </summary>
    Public Function InitData() As Boolean

        Try

            ' Alle Drucker auflisten
            FillPlotterListeToComboBox(cboPlotter)
            FillPlotstilListeToComboBox(cboPlotstil)

        Catch ex As Exception
            MsgBox(ex.Message)
            Return True
        End Try

    End Function


    ''' <summary>
    ''' Returns True on failure; it disables the navigator items while the page is being set up.
    ''' </summary>
    Public Function FillData(ByVal layoutname As String) As Boolean

        FillData = False

        Try

            EnabledNavItems(False)

        Catch ex As Exception

            FillData = True

        End Try

    End Function


    ''' <summary>
    ''' Copies the active layout's settings into the controls with m_userEdit raised, then enables
    ''' the controls and rebuilds the formats and sizes. Nothing happens when the layout is not
    ''' active. The flag is cleared at the end, even after an error.
    ''' </summary>
    Private Function FillData() As Boolean

        Try

            If CadLayout.IsActiveLayout Then
                m_userEdit = True
                SelectCboTextValue(cboPlotstil, CadLayout.Plotstil)

                If CadLayout.Plotrotation = 1 Then
                    optAusrichtung_1.Checked = True
                Else
                    optAusrichtung_0.Checked = True
                End If

                SelectCboTextValue(cboPlotter, CadLayout.Plotter)
                EnabledLayoutControls(True)
                SetFormatInformationen()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        m_userEdit = False

    End Function

    Private Sub frmWizLayoutPage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            SaveFormsettings(Me)

            ' Only leaving with Next hides the layout and checks the paper units. Exceptions in
            ' this handler are swallowed.
            If WizardControl.ButtonValue = PageButtons.Weiter Then
                CadLayout.ShowLayout(False)
                CheckPaperUnitsByResValue()
            End If

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Returns True only on an exception, and checks only while ValidateLayoutPaperUnits is False.
    ''' A layout unit value equal to lblPaperUnits.Text, or empty, passes silently. Any other value
    ''' sets the flag and shows info message 1530, so later layouts with other units get no message
    ''' while the flag stays set.
    ''' </summary>
    Private Function CheckPaperUnitsByResValue() As Boolean
        Dim result As Boolean = False
        Dim resPaperUnits As String = "1"

        Try

            If Not basMain.AcadObj.ValidateLayoutPaperUnits Then

                ' Resource-Value
                resPaperUnits = lblPaperUnits.Text

                ' Wert aus User-Layout
                Dim userLayoutPaperUnits As String = CadLayout.PaperUnits

                Select Case userLayoutPaperUnits
                    Case resPaperUnits, String.Empty
                        ' Einheiten nicht vergleichen
                    Case Else
                        ' Validate once per App start
                        basMain.AcadObj.ValidateLayoutPaperUnits = True
                        ' Wir zeigen nur einmal während die Anwendung geladen wird an
                        ' jedes weitere Layout mit falschen Einheiten wird kommentarlos erstellt und verwendet
                        Call New ExtendedMessageBox(WizardBase.Res.StrResManager).MsgBox(ExtendedMessageBox.MessageType.Info, "1530")
                End Select

            End If

        Catch ex As Exception
            result = True
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Unless suppressed by m_userEdit, this stores rotation 0 in CadLayout, then rebuilds the
    ''' format list and sheet sizes.
    ''' </summary>
    Private Sub optAusrichtung_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAusrichtung_0.CheckedChanged

        ShowAligmentIcon()

        If Not m_userEdit Then
            CadLayout.Plotrotation = 0
        End If

        SetFormatInformationen()

    End Sub


    ''' <summary>
    ''' Switches all layout setting controls and the wizard's Next button together. The return value
    ''' is never set, so it is always False.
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

    Private Function SetFormatInformationen() As Boolean

        Try


            ' Medianame is read before the format list is refilled and written back afterwards, so
            ' whatever the refill does to it is undone.
            Dim medianame As String = CadLayout.Medianame
            ' Raised so that cboFormat_SelectedIndexChanged, fired by clearing and filling the
            ' list, does not write a format to CadLayout.
            m_userEdit = True

            cboFormat.Items.Clear()
            FillFormatListeToComboBox(cboFormat, cboPlotter.Text, CadLayout.Bezeichnung, lblFormat)

            CadLayout.Medianame = medianame


            SelectCboTextValue(cboFormat, CadLayout.Format)

            m_userEdit = False

            SetBlattInformationen()

        Catch ex As Exception
            ' On error the flag is lowered and the size labels are emptied, so no stale sizes stay
            ' on screen.
            m_userEdit = False
            lblPageX.Text = String.Empty
            lblPageY.Text = String.Empty
            lblPrintAreaX.Text = String.Empty
            lblPrintAreaY.Text = String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Shows the paper and print-area sizes and enables the Next button and navigator only when
    ''' they are valid.
    ''' </summary>
    Private Function SetBlattInformationen() As Boolean

        Try

            Dim paper As CKoordinate = CadLayout.Papiergroesse
            Dim border As CKoordinate = CadLayout.Druckbereich

            lblPageX.Text = paper.StrX
            lblPageY.Text = paper.StrY
            lblPrintAreaX.Text = border.StrX
            lblPrintAreaY.Text = border.StrY

            ' StrX and StrY are strings compared to 0 through VB conversion, and And evaluates
            ' both sides. With a paper of 420 by 297, both exceed 0 and navigation is enabled. A 0
            ' turns it off, and a value that cannot convert throws into the Catch, which disables
            ' Next.
            If paper.StrX > 0 And paper.StrY > 0 Then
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
    ''' Image 0 of imgAligList goes with option 0 and image 1 with option 1. The picture is made
    ''' visible even if EnabledLayoutControls hid it.
    ''' </summary>
    Private Function ShowAligmentIcon() As Boolean

        picAligment.Visible = True

        If optAusrichtung_0.Checked = True Then
            picAligment.Image = imgAligList.Images.Item(0)
        Else
            picAligment.Image = imgAligList.Images.Item(1)
        End If

    End Function

    ''' <summary>
    ''' Counterpart of option 0's handler, storing rotation 1. It refreshes only the sheet sizes,
    ''' not the format list.
    ''' </summary>
    Private Sub optAusrichtung_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAusrichtung_1.CheckedChanged

        ShowAligmentIcon()

        If Not m_userEdit Then
            CadLayout.Plotrotation = 1
        End If

        SetBlattInformationen()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        EnabledLayoutControls(True)

    End Sub

    ''' <summary>
    ''' The plotter is written only for a non-empty choice made while code is not filling the
    ''' controls. The format list is built from cboPlotter.Text, so it is rebuilt as well.
    ''' </summary>
    Private Sub cboPlotter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlotter.SelectedIndexChanged

        If cboPlotter.Text <> "" Then
            If Not (m_userEdit) Then
                CadLayout.Plotter = cboPlotter.Text
            End If
        End If


        If Not m_userEdit Then
            SetFormatInformationen()
        End If

    End Sub

    Private Sub frmWizLayoutPage_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Result codes are 0 when no question is asked, 1 for Yes, 2 for any other answer and 3 on
    ''' error. A new layout asks message 1503. An existing one asks 1502 only when SaveValues and
    ''' CompareBackupLayout(True) both return True.
    ''' </summary>
    Private Function LayoutQuestion(ByVal newLayout As Boolean) As Integer

        LayoutQuestion = 0

        Try

            Dim showMsg As Boolean = False
            Dim msgID As String = "1502"

            If newLayout Then
                showMsg = True
                msgID = "1503"

            Else
                ' Anderung Gefunden
                If (CadLayout.SaveValues = True) Then

                    If (CadLayout.CompareBackupLayout(True) = True) Then
                        showMsg = True
                    End If

                End If
            End If

            If showMsg Then
                Dim ctlMsgBox As ExtendedMessageBox = New ExtendedMessageBox(WizardBase.Res.StrResManager)
                ' ReplaceValue carries the layout name into the message.
                ctlMsgBox.ReplaceValue = CadLayout.Bezeichnung      ' LayoutName
                Dim result As System.Windows.Forms.DialogResult = ctlMsgBox.MsgBox(ExtendedMessageBox.MessageType.Question, msgID)

                If result = DialogResult.Yes Then
                    LayoutQuestion = 1
                Else
                    LayoutQuestion = 2

                End If
            End If

        Catch ex As Exception
            LayoutQuestion = 3
        End Try


    End Function

    ''' <summary>
    ''' Returns True only when an exception occurs. With True, all link items are enabled and then
    ''' the call passing 8 disables one, unless a stamp exists and has attributes. With False, the
    ''' call passes 3 and 9.
    ''' </summary>
    Private Function EnabledNavItems(ByVal mode As Boolean) As Boolean

        Try
            If (m_navctl Is Nothing) Then
                m_navctl = WizardBase.GetNavigatorControlByForm(Me)
            End If

            If mode Then

                m_navctl.EnabledLinkLabelItems(True)

                If Not (CadLayout.StempelExists) Then
                    m_navctl.EnabledLinkLabelItems(False, 8)
                ElseIf Not CadLayout.Stempel.AttributesExists Then
                    m_navctl.EnabledLinkLabelItems(False, 8)
                End If

            Else
                m_navctl.EnabledLinkLabelItems(False, 3, 9)

            End If

        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Stores the chosen format unless code is filling the controls, then clears the size labels
    ''' and recomputes them.
    ''' </summary>
    Private Sub cboFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFormat.SelectedIndexChanged

        If Not cboFormat.Text = String.Empty Then
            If Not (m_userEdit) Then
                CadLayout.Format = cboFormat.Text
            End If
        End If

        lblPageX.Text = String.Empty
        lblPageY.Text = String.Empty
        lblPrintAreaX.Text = String.Empty
        lblPrintAreaY.Text = String.Empty

        SetBlattInformationen()

        ' If neither orientation is checked yet, one is checked from Plotrotation, which runs that
        ' option's CheckedChanged handler.
        If optAusrichtung_0.Checked = False And optAusrichtung_1.Checked = False Then
            If CadLayout.Plotrotation = 1 Then
                optAusrichtung_1.Checked = True
            Else
                optAusrichtung_0.Checked = True
            End If
        End If

    End Sub

    Private Sub cboFormat_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFormat.SelectedValueChanged

    End Sub

    ''' <summary>
    ''' Writes a non-empty plot style back to CadLayout unless m_userEdit is set.
    ''' </summary>
    Private Sub cboPlotstil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlotstil.SelectedIndexChanged

        If Not cboPlotstil.Text = String.Empty Then
            If Not (m_userEdit) Then
                CadLayout.Plotstil = cboPlotstil.Text
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the layout named by Bezeichnung with True.
    ''' </summary>
    Private Sub cmdLayoutUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLayoutUpdate.Click

        CadLayout.ShowLayout(CadLayout.Bezeichnung, True)

    End Sub


    Private Sub cboLayout_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub cboLayout_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub cboLayout_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
