' Implements a wizard page that chooses which layout objects are drawn on the current CAD layout
' (the Rahmen frame, the Blattrand sheet edge and the Faltmarken fold marks) and sets the frame's
' four margins and its size. On load the page either refills itself from the layout or, when it
' returns from a corner pick in the drawing, copies the picked rectangle into the text boxes after
' subtracting the plotter offset. The corner pick is a round trip: btnEckpunkte_Click saves the
' close mode, sets JigAction and closes the form, and the next Load reads JigAction, restores the
' saved mode and clears the pick. Each margin or size edit runs SetRectangleValues, which keeps
' top + height + bottom equal to the paper height and left + width + right equal to the paper
' width, and enables Next only when every box holds a valid value. Closing with Weiter offers to
' replace objects that already exist, then adds each checked object that is still absent.
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Wizard

Public Class frmWizLayoutObjPage
    ''' <summary>
    ''' Handle of the layout that the object checkboxes were last reset for; FillData re-checks all
    ''' three boxes only when the current layout's handle differs from this value.
    ''' </summary>
    Private m_currentLayoutHandle As String = String.Empty
    Private m_tempClose As Boolean = False
    ''' <summary>
    ''' Set by ValidateExistsObjects: True means an object of this kind is present and the user
    ''' chose to keep it, so FormClosing does not add another one.
    ''' </summary>
    Private m_existsRahmen As Boolean = False
    Private m_existsBlattrand As Boolean = False
    Private m_existsFaltmarken As Boolean = False
    ''' <summary>
    ''' Two-element array (upper bound 1): index 0 is the plotter X offset and index 1 the Y offset.
    ''' Load replaces it, and its values are subtracted from picked corners and passed to every Add
    ''' call.
    ''' </summary>
    Private m_plotOff(1) As Double
    ''' <summary>
    ''' Close mode saved by btnEckpunkte_Click before it switches to Action; Load writes it back
    ''' when it returns from a corner pick.
    ''' </summary>
    Private m_currentCloseMode As PMplus.Wizard.WizardBase.PageCloseMode = WizardBase.PageCloseMode.Message

    Private Sub frmWizLayoutObjPage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetFormResStrings(Me, 1)
        ' The offsets are read before the branch because the pick branch subtracts them here, and
        ' FormClosing uses them later.
        m_plotOff = basCommon.GetPlotterOffsetValues(basWizard.CadLayout.Plotter)
        'Eckpunkte aus dem Zeichenbereich holen bei Rückgabe
        If basWizard.CadLayout.JigAction <> CAD.CLayout.ObjectAction.None Then
            'wurde der Button "Eckpunkte im Zeichenbereich erfasst" geklickt muss das Fenster unsichtbar sein, ist es bereits sichtbar, 
            'muss vorher noch einmal gezeichnet werden
            WizardBase.CloseMode = m_currentCloseMode
            ' Reset to None so that a later Load of this page takes the normal FillData path
            ' instead of reading the pick again.
            basWizard.CadLayout.JigAction = CAD.CLayout.ObjectAction.None
            ' "##.##" rounds to at most two decimals and drops trailing zeros, so 210.50 is shown
            ' as "210.5".
            txtBreite.Text = basWizard.CadLayout.JigCorner.Width.ToString("##.##")
            txtHoehe.Text = basWizard.CadLayout.JigCorner.Height.ToString("##.##")
            ' The position is shifted by the plotter offset, and then X becomes the left margin
            ' and Y the bottom margin. Example: position (25, 30) with offset (5, 3) gives left 20
            ' and bottom 27.
            Dim TopLeft As CKoordinate = basWizard.CadLayout.GetViewportPositionByJigCorner()
            TopLeft.X = TopLeft.X - m_plotOff(0)
            TopLeft.Y = TopLeft.Y - m_plotOff(1)
            txtBottom.Text = TopLeft.Y.ToString("##.##")
            txtLeft.Text = TopLeft.X.ToString("##.##")
            ' Height and bottom are now set, so "H" derives the top margin from the paper height
            ' and "W" derives the right margin. Both calls also refresh the error marks and the
            ' Next button.
            SetRectangleValues("H")
            SetRectangleValues("W")
            ' Cleared after its values are copied, so the rectangle is not read again.
            basWizard.CadLayout.JigCorner = Nothing
        Else
            'Felder füllen
            FillData()
        End If
        ' Runs after either branch so that a locked width or height box stays disabled, whatever
        ' the other calls enabled.
        EnabledInputByLocking()
    End Sub

    Private Sub frmWizLayoutObjPage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The settings are saved on every close, before the button is checked.
        SaveFormsettings(Me)
        ' A close for a corner pick uses Action, so the cancel question is not asked
        ' for it.
        If WizardControl.ButtonValue = PageButtons.Abbrechen And Not (WizardBase.CloseMode = WizardBase.PageCloseMode.Action) Then
            'Drückt der Benutzer den Button X (schließen), so muss die Frage vor dem Schließen des Formulars gestellt werden
            WizardBase.CloseMode = WizardBase.PageCloseMode.Message
            WizardBase.CloseQuestionTextTag = "1501"
        End If
        ' Only the Next button (Weiter) creates objects; any other close leaves the drawing
        ' unchanged.
        If WizardControl.ButtonValue = PageButtons.Weiter Then
            'Gibt es bereits einen Rahmen, Faltmarken oder Blattrand, handelt es sich um eine Aktualisierung 
            ValidateExistsObjects()

            ' Built from the raw box texts in the order left, right, top, bottom, width, height.
            Dim ziel As New CPosition(txtLeft.Text, txtRight.Text, txtTop.Text, txtBottom.Text, txtBreite.Text, txtHoehe.Text)
            'Rahmen generieren
            If chkRahmen.Checked And Not m_existsRahmen Then basWizard.CadLayout.AddLayoutPolyline(CLayout.PolylineType.Rahmen, ziel, cboLayer.Text, GetDblValuebyTextBox(txtLBreite), m_plotOff(0), m_plotOff(1))
            'Faltmarken generieren
            If chkFaltmarken.Checked And Not m_existsFaltmarken Then basWizard.CadLayout.AddFoldPolylines(Def.Optionen.FMarke_Layer, Def.Optionen.FMarke_Linienbreite, m_plotOff(0), m_plotOff(1))
            'Blattrand generieren
            If chkBlattrand.Checked And Not m_existsBlattrand Then basWizard.CadLayout.AddLayoutPolyline(CLayout.PolylineType.Blattrand, Nothing, Def.Optionen.FMarke_Layer, Def.Optionen.FMarke_Linienbreite, m_plotOff(0), m_plotOff(1))
        End If
    End Sub

    ''' <summary>
    ''' Resets all three flags first, so values from an earlier close cannot suppress drawing. Only
    ''' objects whose checkbox is ticked are looked up. Any exception is swallowed, and the flags
    ''' keep whatever they held at that point.
    ''' </summary>
    Private Function ValidateExistsObjects() As Boolean
        Try
            m_existsRahmen = False
            m_existsBlattrand = False
            m_existsFaltmarken = False
            'Gibt es bereits Rahmen, Blattrand oder Faltmarken wird der Benutzer nach Erlaubnis gefragt, diese zu löschen
            If chkRahmen.Checked And basWizard.CadLayout.PolylineExists(CLayout.PolylineType.Rahmen) Then m_existsRahmen = True
            If chkBlattrand.Checked And basWizard.CadLayout.PolylineExists(CLayout.PolylineType.Blattrand) Then m_existsBlattrand = True
            If chkFaltmarken.Checked Then
                ' Fold marks count as present if either the left or the right horizontal mark
                ' exists.
                If basWizard.CadLayout.PolylineExists(CLayout.PolylineType.FMarkeHorzLinks) Then
                    m_existsFaltmarken = True
                ElseIf basWizard.CadLayout.PolylineExists(CLayout.PolylineType.FMarkeHorzRechts) Then
                    m_existsFaltmarken = True
                End If
            End If

            ' One question covers all kinds that were found. If the user answers anything but Yes,
            ' the flags stay True and FormClosing leaves those objects as they are.
            If m_existsBlattrand Or m_existsRahmen Or m_existsFaltmarken Then
                'Frage, ob existierende Elemente ersetzt werden sollen:
                Dim Anfrage As New ExtendedMessageBox(Wizard.WizardBase.Res.StrResManager) With {.ReplaceValue = basWizard.CadLayout.Bezeichnung}
                If Anfrage.MsgBox(ExtendedMessageBox.MessageType.Question, 1506) = DialogResult.Yes Then
                    If m_existsRahmen Then
                        basWizard.CadLayout.DeleteRahmenPolylines()
                        ' Cleared after deletion so that FormClosing draws a new frame.
                        m_existsRahmen = False
                    End If
                    If m_existsBlattrand Then
                        basWizard.CadLayout.DeleteBlattrandPolylines()
                        m_existsBlattrand = False
                    End If
                    If m_existsFaltmarken Then
                        basWizard.CadLayout.DeleteFaltmarkenPolylines()
                        m_existsFaltmarken = False
                    End If
                End If
            End If
        Catch Ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Loads the defaults from Def.Optionen: line width and layer, top and bottom from
    ''' FMarke_VertLaenge, and left and right from FMarke_HorzLaenge. It returns True after an
    ''' exception has been shown and False otherwise.
    ''' </summary>
    Public Function InitData() As Boolean
        Try
            'Linienbreite
            txtLBreite.Text = Def.Optionen.Linienbreite
            'Layer
            cboLayer.Text = Def.Optionen.Layer
            'Abstand Oben
            txtTop.Text = Def.Optionen.FMarke_VertLaenge.ToString("##.##")
            txtBottom.Text = Def.Optionen.FMarke_VertLaenge.ToString("##.##")
            txtLeft.Text = Def.Optionen.FMarke_HorzLaenge.ToString("##.##")
            txtRight.Text = Def.Optionen.FMarke_HorzLaenge.ToString("##.##")
        Catch Ex As Exception
            MsgBox(Ex.Message)
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Order matters here. The checkboxes are reset on a layout change, paper data and enabling are
    ''' applied, height and width are derived, and finally any object already in the drawing is
    ''' unchecked so that Next does not create it again unless the user re-checks it.
    ''' </summary>
    Private Function FillData() As Boolean
        'Wenn sich der aktuelle Handle vom übergebenen Handle des momentanen CLayouts unterscheidet, 
        'Dann soll die Standadeinstellung geladen werden
        Try
            'Bei einem Layou-Wechsel sollen als Startwert immer alle Layoutobjekte angezeigt werden
            If basWizard.CadLayout.Handle <> m_currentLayoutHandle Then
                m_currentLayoutHandle = basWizard.CadLayout.Handle
                'Layoutobjekte initialisieren
                chkRahmen.Checked = True
                chkBlattrand.Checked = True
                chkFaltmarken.Checked = True
            End If
            'Papierinformationen füllen
            SetBlattInformationen()
            'Aktivierung der Eingabeelemente Layoutobjekte in Abhängigkeit der Checkbox grundsätzlich 
            EnabledLayoutControls(chkRahmen.Checked)
            'Aktivierung der Eingabeelemente Layoutobjekte in Abhängigkeit der Einstellungen im Wizard
            EnabledWizardControls()
            'Parameter Rahmen 
            SetRectangleValues("T")
            SetRectangleValues("R")
            'Setzen der Objektflag, falls Layout veändert wurde.
            If basWizard.CadLayout.PolylineExists(CLayout.PolylineType.Rahmen) Then chkRahmen.Checked = False
            If basWizard.CadLayout.PolylineExists(CLayout.PolylineType.Blattrand) Then chkBlattrand.Checked = False

            If basWizard.CadLayout.PolylineExists(CLayout.PolylineType.FMarkeHorzLinks) Then
                chkFaltmarken.Checked = False
            ElseIf basWizard.CadLayout.PolylineExists(CLayout.PolylineType.FMarkeHorzRechts) Then
                chkFaltmarken.Checked = False
            End If
        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Shows the layout format and the paper size as "X x Y mm", for example "420,00 x 297,00 mm".
    ''' The size label is blank when both strings equal "0,00", and any exception blanks both
    ''' labels.
    ''' </summary>
    Private Function SetBlattInformationen() As Boolean
        Try
            Dim Papiergroesse, Druckbereich As CKoordinate
            Papiergroesse = basWizard.CadLayout.Papiergroesse
            Druckbereich = basWizard.CadLayout.Druckbereich
            lblFormat.Text = basWizard.CadLayout.Format
            If Papiergroesse.StrX = "0,00" And Papiergroesse.StrY = "0,00" Then
                lblGroesse.Text = " "
            Else
                lblGroesse.Text = Papiergroesse.StrX & " x " & Papiergroesse.StrY & " mm"
            End If
        Catch Ex As Exception
            lblFormat.Text = " "
            lblGroesse.Text = " "
        End Try
    End Function

    ''' <summary>
    ''' "T", "B" and "H" take the vertical branch and every other code takes the horizontal one.
    ''' Vertically the invariant is top + height + bottom = paper height, and horizontally left +
    ''' width + right = paper width. The method rewrites the one box that restores this, so an edit
    ''' never cascades further.
    ''' </summary>
    Private Function SetRectangleValues(inputValue As String) As Boolean
        Try
            Dim Zeichenflaeche As CKoordinate
            Dim Breite As Double
            Dim Hoehe As Double
            Dim Top As Double
            Dim Bottom As Double
            Dim Left As Double
            Dim Right As Double
            Dim Width As Double
            Dim Height As Double

            ' X is the paper width and Y the paper height; values that are not positive count as
            ' 0.
            Zeichenflaeche = basWizard.CadLayout.Papiergroesse() 'Zeichenflaeche mit den Breiten und Höhe der Fläche in einer Koordinate

            If Zeichenflaeche.X > 0 Then Breite = Zeichenflaeche.X Else Breite = 0
            If Zeichenflaeche.Y > 0 Then Hoehe = Zeichenflaeche.Y Else Hoehe = 0
            ' Without a paper size no box is rewritten and the Next button keeps its current
            ' state.
            If Breite = 0 Or Hoehe = 0 Then Return True


            Top = GetDblValuebyTextBox(txtTop)
            Bottom = GetDblValuebyTextBox(txtBottom)
            Left = GetDblValuebyTextBox(txtLeft)
            Right = GetDblValuebyTextBox(txtRight)
            Width = GetDblValuebyTextBox(txtBreite)
            Height = GetDblValuebyTextBox(txtHoehe)

            If inputValue = "T" Or inputValue = "B" Or inputValue = "H" Then
                If Hoehe > 0 Then
                    'Werte der Höhe des Rahmens, wenn Abmessungen vorhanden 
                    If chkLockingHeight.Checked Then
                        If inputValue = "T" Then
                            txtBottom.Text = (Hoehe - Top - Height).ToString("##.##")
                        Else
                            txtTop.Text = (Hoehe - Bottom - Height).ToString("##.##")
                        End If
                    Else
                        ' Unlocked, a margin edit changes the height instead. Example: 297 - 10 -
                        ' 17 = 270.
                        Select Case inputValue
                            Case "T" 'TOP = oben
                                txtHoehe.Text = (Hoehe - Top - Bottom).ToString("##.##")
                            Case "B" 'Bottom = unten
                                txtHoehe.Text = (Hoehe - Top - Bottom).ToString("##.##")
                            Case "H" 'Height = Höhe
                                ' Example with paper 297, top 10 and bottom 17: a height of 285
                                ' gives 297-17-285 = -5, but 297-10-285 = 2, so bottom becomes 2.
                                ' A height of 290 fails both tests, so top becomes -10 and the
                                ' check below flags it.
                                If (Hoehe - Bottom - Height) < 0 Then 'Rahmen würde negativ
                                    If (Hoehe - Top - Height) < 0 Then 'Rahmen würde im Bottom-Wert negativ
                                        txtTop.Text = (Hoehe - Bottom - Height).ToString("##.##")
                                    Else
                                        txtBottom.Text = (Hoehe - Top - Height).ToString("##.##")
                                    End If
                                Else
                                    txtTop.Text = (Hoehe - Bottom - Height).ToString("##.##")
                                End If
                        End Select
                    End If
                End If
            Else
                If Breite > 0 Then
                    'Werte der Breite des Rahmens, wenn Abmessungen vorhanden 
                    If chkLockingWidth.Checked Then
                        If inputValue = "R" Then
                            txtLeft.Text = (Breite - Right - Width).ToString("##.##")
                        Else
                            txtRight.Text = (Breite - Left - Width).ToString("##.##")
                        End If
                    Else
                        Select Case inputValue
                            Case "R" 'Right = Rechts
                                txtBreite.Text = (Breite - Right - Left).ToString("##.##")
                            Case "L" 'Left = Links
                                txtBreite.Text = (Breite - Right - Left).ToString("##.##")
                            Case "W" 'Width = Breite
                                ' Mirrors the height case. The right margin absorbs a new width
                                ' unless it would go negative; then the left margin absorbs it if
                                ' it can stay at zero or above.
                                If (Breite - Left - Width) < 0 Then 'Rahmen würde negativ
                                    If (Breite - Right - Width) < 0 Then 'Rahmen würde im Left-Wert negativ
                                        txtRight.Text = (Breite - Left - Width).ToString("##.##")
                                    Else
                                        txtLeft.Text = (Breite - Right - Width).ToString("##.##")
                                    End If
                                Else
                                    txtRight.Text = (Breite - Left - Width).ToString("##.##")
                                End If
                        End Select
                    End If
                End If
            End If

            'Prüfung ob Eingaben zulässig sind:
            If SetTextBoxError(txtTop, True) + SetTextBoxError(txtBottom, True) + SetTextBoxError(txtLeft, True) + SetTextBoxError(txtRight, True) + SetTextBoxError(txtBreite, False) + SetTextBoxError(txtHoehe, False) > 0 Then
                WizardControl.EnabledNextButton = False
            Else
                WizardControl.EnabledNextButton = True
            End If

        Catch Ex As Exception
            ' On an exception the method returns without touching the Next button.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' And binds tighter than Or, so the test reads (value &lt; 0 And nullValue) Or (value &lt;= 0
    ''' And Not nullValue). A 0 in a margin box passes, while a 0 in width or height is flagged. An
    ''' exception counts as valid.
    ''' </summary>
    Private Function SetTextBoxError(txtObj As ExtendedTextBox, nullValue As Boolean) As Short
        Try
            Dim txtData As Double = GetDblValuebyTextBox(txtObj)
            If txtData < 0 And nullValue Or txtData <= 0 And Not nullValue Then
                'Fehler: ist die Eingabe 0 wird die Positionierung im Papierraum nicht möglich sein, negative Werte sind generell unzulässig
                txtObj.SetError(True)
                Return 1
            Else
                txtObj.SetError(False)
                Return 0
            End If
        Catch Ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Picks image 0 when enabled and image 1 when disabled, but only when the image list has
    ''' images. It also enables the width and height boxes, so callers that need the locks must run
    ''' EnabledInputByLocking afterwards.
    ''' </summary>
    Private Function EnabledLayoutControls(mode As Boolean) As Boolean
        If imgListWizard.Images.Count > 0 Then
            If mode Then
                picBoxRaender.Image = imgListWizard.Images(0)
            Else
                picBoxRaender.Image = imgListWizard.Images(1)
            End If
        End If
        txtTop.Enabled = mode
        txtBottom.Enabled = mode
        txtLeft.Enabled = mode
        txtRight.Enabled = mode
        txtBreite.Enabled = mode
        txtHoehe.Enabled = mode
        txtLBreite.Enabled = mode
        cboLayer.Enabled = mode
        btnEckpunkte.Enabled = mode
        lblAbstand.Enabled = mode
        lblBreite.Enabled = mode
        lblHoehe.Enabled = mode
        lblLayout.Enabled = mode
        lblLBreite.Enabled = mode
        lblRahmen.Enabled = mode
        chkLockingHeight.Enabled = mode
        chkLockingWidth.Enabled = mode
    End Function

    Private Function EnabledWizardControls() As Boolean
    End Function

    ''' <summary>
    ''' Runs the locking check after the general enabling, so a locked box is disabled again.
    ''' </summary>
    Private Sub chkRahmen_CheckedChanged(sender As Object, e As EventArgs) Handles chkRahmen.CheckedChanged
        'Aktivierung der Eingabeelemente wenn Rahmen aktiviert wird
        EnabledLayoutControls(chkRahmen.Checked)
        EnabledInputByLocking()
        EnabledWizardControls()
    End Sub

    Private Sub chkFaltmarken_CheckedChanged(sender As Object, e As EventArgs) Handles chkFaltmarken.CheckedChanged
        EnabledWizardControls()
    End Sub

    Private Sub chkBlattrand_CheckedChanged(sender As Object, e As EventArgs) Handles chkBlattrand.CheckedChanged
        EnabledWizardControls()
    End Sub

    ''' <summary>
    ''' Action makes FormClosing skip the cancel question, and JigAction set to Rectangle makes the
    ''' next Load read the picked corners. The form closes even when an exception occurs, and the
    ''' catch still sets Action.
    ''' </summary>
    Private Sub btnEckpunkte_Click(sender As Object, e As EventArgs) Handles btnEckpunkte.Click
        'Formular in jedem Fall unsichtbar setzen
        Try
            'sichern des aktuellen Closemodus
            m_currentCloseMode = WizardBase.CloseMode
            WizardBase.CloseMode = WizardBase.PageCloseMode.Action
            basWizard.CadLayout.JigAction = CAD.CLayout.ObjectAction.Rectangle
        Catch Ex As Exception
            WizardBase.CloseMode = WizardBase.PageCloseMode.Action
        End Try
        Me.Close()

    End Sub
    Private Sub frmWizLayoutObjPage_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    ''' <summary>
    ''' Each Validated handler passes its own code: T top, B bottom, W width, L left, R right.
    ''' </summary>
    Private Sub txtTop_Validated(sender As Object, e As EventArgs) Handles txtTop.Validated
        SetRectangleValues("T")
    End Sub

    Private Sub txtBottom_Validated(sender As Object, e As EventArgs) Handles txtBottom.Validated
        SetRectangleValues("B")
    End Sub

    Private Sub txtBreite_Validated(sender As Object, e As EventArgs) Handles txtBreite.Validated
        SetRectangleValues("W")
    End Sub

    Private Sub txtLeft_Validated(sender As Object, e As EventArgs) Handles txtLeft.Validated
        SetRectangleValues("L")
    End Sub

    Private Sub txtRight_Validated(sender As Object, e As EventArgs) Handles txtRight.Validated
        SetRectangleValues("R")
    End Sub

    ''' <summary>
    ''' Height recomputes on Validated, only after focus leaves the box. Writes from code in the
    ''' "T" and "B" cases do not trigger it.
    ''' </summary>
    Private Sub txtHoehe_Validated(sender As Object, e As EventArgs) Handles txtHoehe.Validated
        SetRectangleValues("H")
    End Sub

    Private Sub WizardControl_Load(sender As Object, e As EventArgs) Handles WizardControl.Load
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        basWizard.CadLayout.CreateBackupLayout()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        basWizard.CadLayout.CompareBackupLayout()
        If basWizard.CadLayout.EditLayout Then
            MsgBox("Ja")
        Else
            MsgBox("Nein")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        basWizard.CadLayout.JigAction = CAD.CLayout.ObjectAction.Create
        basWizard.CadLayout.JigObjectHandle = "0815"
    End Sub

    ''' <summary>
    ''' Asks the CAD layout to regenerate, passing True.
    ''' </summary>
    Private Sub cmdLayoutUpdate_Click(sender As Object, e As EventArgs) Handles cmdLayoutUpdate.Click
        basWizard.CadLayout.RegenLayout(True)
    End Sub

    ''' <summary>
    ''' A locked dimension is always disabled, because SetRectangleValues then keeps it fixed and
    ''' shifts the margins. An unlocked one follows the frame checkbox.
    ''' </summary>
    Private Function EnabledInputByLocking() As Boolean
        If chkLockingWidth.Checked Then
            txtBreite.Enabled = False
        Else
            txtBreite.Enabled = chkRahmen.Checked
        End If

        If chkLockingHeight.Checked Then
            txtHoehe.Enabled = False
        Else
            txtHoehe.Enabled = chkRahmen.Checked
        End If
    End Function

    ''' <summary>
    ''' Both lock checkboxes only update which boxes are enabled; the values stay until the next
    ''' edit.
    ''' </summary>
    Private Sub chkLockingWidth_CheckedChanged(sender As Object, e As EventArgs) Handles chkLockingWidth.CheckedChanged
        EnabledInputByLocking()
    End Sub

    Private Sub chkLockingHeight_CheckedChanged(sender As Object, e As EventArgs) Handles chkLockingHeight.CheckedChanged
        EnabledInputByLocking()
    End Sub
End Class
