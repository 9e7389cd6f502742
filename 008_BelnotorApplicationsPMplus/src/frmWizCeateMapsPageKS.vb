' Wizard page that collects options for a map sheet set and creates temporary maps through
' basWizard.CadLayout when the page is left forward. InitData stores the CMapWizard and fills the
' controls from Def.Optionen defaults. The Load handler sets up the navigator and locks position
' and overlap options once map polygons exist. FormClosing acts only on a Weiter close: it
' validates the input, then either updates the designations of existing maps or generates and
' draws new ones from the wizard's area corner and polygon. Failed validation cancels the close so
' the page stays open.
Public Partial Class frmWizCeateMapsPageKS
    ''' <summary>
    ''' Set through MapWizard or InitData. FormClosing and ValidateMapOptions read
    ''' Res.StrResManager, AreaCorner and AreaPolygon from it, so it must be set before the page
    ''' closes.
    ''' </summary>
    Private m_mapWizard As CMapWizard
    ''' <summary>
    ''' Mapwizard
    ''' </summary>
    Public Property MapWizard() As CMapWizard
        Get
            Return m_mapWizard
        End Get
        Set(ByVal value As CMapWizard)
            m_mapWizard = value
        End Set
    End Property
    Private m_navctl As Belnotor.Applications.Controls.ExtendedNavigatorControl
    Private Sub frmWizCeateMapsPageKS_Load(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) _
                    Handles MyBase.Load

        '############### Initialisierungen ################
        lblBusyBar.Visible = False
        prgBusyBar.Visible = False

        ' Ressources belegen
        GetFormResStrings(Me, 1)

        ' The navigator is looked up from the form only on the first load, and later loads reuse
        ' the cached control.
        If m_navctl Is Nothing Then
            m_navctl = Wizard.WizardBase.GetNavigatorControlByForm(Me)
        End If

        'Navigator bereitstelen
        MapWizard.EnabledNavItems(m_navctl)

        Dim BesteheneKarten As Boolean
        BesteheneKarten = basWizard.CadLayout.GetExistsTempMaps()

        Wizard.WizardBase.CloseQuestionTextTag = "1525"

        ' Optoionen aktivieren/deaktivieren
        Call EnabledOption()

        ' Next is always enabled here because input checks run only when the page closes.
        WizardControl.EnabledNextButton = True

    End Sub

    Private Sub frmWizCeateMapsPageKS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Werte in der Registry speichern
        SaveFormsettings(Me)

        ' Only a Weiter close produces maps; every other close just saves the form settings.
        If WizardControl.ButtonValue = PageButtons.Weiter Then
            Dim shtMapPos As Short
            Dim lngNummerniert As Boolean

            ' Position 1 or 2 comes from the matching option; anything else, including optMapPos0,
            ' gives 0.
            If optMapPos1.Checked = True Then
                shtMapPos = 1
            ElseIf optMapPos2.Checked = True Then
                shtMapPos = 2
            Else
                shtMapPos = 0
            End If

            ' Vertical numbering passes False and horizontal passes True as the last argument of
            ' GenerateTempMapsByDoubleValues.
            If optNumVertikal.Checked = True Then
                lngNummerniert = False
            Else
                lngNummerniert = True
            End If

            ' Eingabewerte prüfen
            If ValidateMapOptions() = False Then
                lblBusyBar.Visible = True
                prgBusyBar.Visible = True

                Dim msgControl As New Belnotor.Applications.Controls.ExtendedMessageBox(m_mapWizard.Res.StrResManager)
                Dim NewMaps As Boolean = False
                basWizard.CadLayout.GetExistsTempMaps()
                ' If polygons already exist, nothing is generated and the user is only asked
                ' whether to update their layout name, view name and start number. NewMaps becomes
                ' True even on No, so generation is skipped either way.
                If basWizard.CadLayout.MapPolygons Is Nothing = False Then
                    Dim SaveToDb As DialogResult
                    SaveToDb = msgControl.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Question, 4612)
                    If SaveToDb = Windows.Forms.DialogResult.Yes Then
                        ' txtNo already passed Convert.ToInt32 inside ValidateMapOptions, so this
                        ' conversion sees text that converts.
                        basWizard.CadLayout.UpdateDesignationTempMaps(txtLayoutName.Text, txtPViewName.Text, Convert.ToInt32(txtNo.Text))
                    End If
                    NewMaps = True
                End If

                If NewMaps = False Then
                    basWizard.CadLayout.GenerateTempMapsByDoubleValues(m_mapWizard.AreaCorner, m_mapWizard.AreaPolygon, shtMapPos, Convert.ToDouble(txtLap.Text), lngNummerniert)

                    If basWizard.CadLayout.MapPolygons Is Nothing = False Then
                        ' More than 9999 sheets are refused and the polygons are discarded so
                        ' nothing is drawn. For example, 10000 polygons are dropped while 9999 are
                        ' drawn.
                        If basWizard.CadLayout.MapPolygons.Count > 9999 Then
                            msgControl.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Info, 4588)
                            basWizard.CadLayout.MapPolygons = Nothing
                        ElseIf basWizard.CadLayout.DrawTempMaps(m_mapWizard.AreaCorner, m_mapWizard.AreaPolygon, txtLayoutName.Text, txtPViewName.Text, Convert.ToInt32(txtNo.Text), chkEmpty.Checked) = True Then
                            lblBusyBar.Visible = False
                            prgBusyBar.Visible = False

                            msgControl.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Info, 4589)
                        End If
                    Else
                        ' This branch runs when generation left MapPolygons as Nothing.
                        lblBusyBar.Visible = False
                        prgBusyBar.Visible = False

                        msgControl.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Info, 4587)
                    End If
                End If

                msgControl = Nothing
            Else
                lblBusyBar.Visible = False
                prgBusyBar.Visible = False

                ' Cancelling keeps the page open, and the button value, close mode and return
                ' value are reset together with e.Cancel.
                e.Cancel = True
                WizardControl.ButtonValue = 0
                Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Cancel
                Wizard.WizardBase.FormReturnValue = 0
            End If
        End If

        ' The busy bar is hidden on every path, including non-Weiter closes and the refused case.
        lblBusyBar.Visible = False
        prgBusyBar.Visible = False
    End Sub

    ''' <summary>
    ''' Optionen aktivieren/deaktivieren
    ''' </summary>
    Private Function EnabledOption() As Boolean
        Try
            ' Optionen für Kartenposition aktivieren/deaktivieren 
            Dim booKarte As Boolean
            ' Overlap, empty-map and position options stay editable only while no temporary map
            ' polygons exist.
            booKarte = True

            If IsNothing(basWizard.CadLayout.MapPolygons) = False Then
                booKarte = False
            End If

            Me.txtLap.Enabled = booKarte
            Me.lblLab.Enabled = booKarte
            chkEmpty.Enabled = booKarte
            Me.grpMapPos.Enabled = booKarte

            ' A rotated viewport (non-zero Angle) disables position 1, and a selected position 1
            ' moves to position 0.
            If Not basWizard.CadLayout.ActiveViewportObj.Angle = 0 Then
                If Me.optMapPos1.Checked = True Then
                    Me.optMapPos0.Checked = True
                End If
                optMapPos1.Enabled = False
            Else
                optMapPos1.Enabled = True
            End If

        Catch exp As Exception
        End Try
        ' The result is always False. A missing active viewport throws and is swallowed, so the
        ' controls keep whatever state was set before the exception.
        Return False
    End Function

    ''' <summary>
    ''' Optionen aktivieren für die Überlappung
    ''' </summary>
    Private Function EnabledLap() As Boolean
        ' Position 2 disables the overlap field and paints it in the group's background. Other
        ' positions re-enable it with txtNo's background.
        If Me.optMapPos2.Checked = True Then
            txtLap.BackColor = grpMapPos.BackColor
            txtLap.Enabled = False
        Else
            txtLap.BackColor = txtNo.BackColor
            txtLap.Enabled = True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Eingaben prüfen true=Fehler
    ''' </summary>
    Private Function ValidateMapOptions() As Boolean
        ' True means an error, which is the opposite of InitData's success sense only by
        ' coincidence of both using True for failure.
        Dim booError As Boolean = False

        Try
            'Test ob in CadLayout die Fenstergröße steht
            If basWizard.CadLayout.ActiveViewportObj Is Nothing Then
                booError = True

                Dim msgControl As New Belnotor.Applications.Controls.ExtendedMessageBox(m_mapWizard.Res.StrResManager)
                Dim list As New List(Of String)
                list.Add(basWizard.CadLayout.Bezeichnung)
                msgControl.ReplaceList = list
                msgControl.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Info, 4577)
            Else
                Dim dblTestLap As Double

                ' Non-numeric overlap or start number throws here. The catch shows the message and
                ' reports an error, which blocks the close.
                dblTestLap = Convert.ToDouble(txtLap.Text)
                Dim intTestNo As Integer = Convert.ToInt32(txtNo.Text)
                ' Test, aus dieser Kombination von Überlappung und Höhe bzw. Breite kein endloser Pfad
                If dblTestLap >= basWizard.CadLayout.ActiveViewportObj.HeightModel Or dblTestLap >= basWizard.CadLayout.ActiveViewportObj.WidthModel Then
                    booError = True
                    Dim msgControl As New Belnotor.Applications.Controls.ExtendedMessageBox(m_mapWizard.Res.StrResManager)
                    msgControl.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Info, 4578)
                End If
            End If

        Catch exp As Exception
            MessageBox.Show(exp.Message, "Kartensatz", MessageBoxButtons.OK, MessageBoxIcon.Error)
            booError = True
        End Try
        Return booError
    End Function

    ''' <summary>
    ''' Daten an das Frmular übergeben
    ''' </summary>
    Public Function InitData(ByVal mapWizard As CMapWizard) As Boolean
        Dim result As Boolean = False
        Try

            ' A Nothing argument keeps the current m_mapWizard.
            If mapWizard Is Nothing = False Then m_mapWizard = mapWizard

            ' Defaults angeben
            txtLayoutName.Text = Def.Optionen.KarteLayoutname
            ' When the layout name has "&", the view name is PlanBez plus the layout name from "&"
            ' on. For example, "Karte&1" with PlanBez "Plan" gives "Plan&1".
            If Def.Optionen.KarteLayoutname.IndexOf("&") > -1 Then
                txtPViewName.Text = Def.Optionen.PlanBez & Def.Optionen.KarteLayoutname.Substring(Def.Optionen.KarteLayoutname.IndexOf("&"))
            Else
                txtPViewName.Text = Def.Optionen.PlanBez
            End If
            txtLap.Text = Def.Optionen.KarteUeberlappung.ToString
            chkEmpty.Checked = Def.Optionen.KarteInhalt

            ' Stored positions outside 0 to 2 fall back to position 0.
            Select Case Def.Optionen.KartePosition
                Case 0
                    optMapPos0.Checked = True
                Case 1
                    optMapPos1.Checked = True
                Case 2
                    optMapPos2.Checked = True
                Case Else
                    optMapPos0.Checked = True
            End Select

            ' This explicit call covers the case where the checked option did not change and so no
            ' CheckedChanged event ran.
            EnabledLap()

            ' A value of 0 means horizontal numbering, and any other value means vertical.
            If Def.Optionen.KarteNummerierung = 0 Then
                optNumHorizontal.Checked = True
            Else
                optNumVertikal.Checked = True
            End If

            ' Defaults aus Tabelle
            If txtLayoutName.Text = "" Then
                txtLayoutName.Text = lblMap.Text
            End If
            If txtPViewName.Text = "" Then
                txtPViewName.Text = lblView.Text
            End If
            If txtLap.Text = "" Then
                txtLap.Text = "0"
            End If
            If txtNo.Text = "" Then
                txtNo.Text = "1"
            End If


        Catch exp As Exception
            MsgBox(exp.Message)
            result = True
        End Try

        Return result
    End Function

    Private Sub cmdMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMap.Click
        Try
            ' The naming dialog is modal. An empty MapName afterwards leaves both name fields
            ' unchanged.
            Dim frm As New frmKartenbezeichnung
            frm.ShowMaps = False
            frm.FillCurrentInfos(txtLayoutName.Text, False, True)
            frm.ShowDialog()

            If frm.MapName <> String.Empty Then
                txtLayoutName.Text = frm.MapName
                ' The "&" rule matches InitData, but without "&" the current view name is kept
                ' rather than reset to PlanBez.
                If txtLayoutName.Text.IndexOf("&") > -1 Then
                    txtPViewName.Text = Def.Optionen.PlanBez & txtLayoutName.Text.Substring(txtLayoutName.Text.IndexOf("&"))
                End If
            End If

        Catch exp As Exception
            MsgBox(exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' All three position options route to EnabledLap so the overlap field follows the selection.
    ''' </summary>
    Private Sub optMapPos0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMapPos0.CheckedChanged
        EnabledLap()
    End Sub

    Private Sub optMapPos2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMapPos2.CheckedChanged
        EnabledLap()
    End Sub

    Private Sub optMapPos1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMapPos1.CheckedChanged
        EnabledLap()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        basWizard.CadLayout.CopyLayout("HHHHH")
    End Sub

End Class
