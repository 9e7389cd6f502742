''' <summary>
''' Dialog for choosing a plotter, paper format, plot style, drawing orientation and a plan label.
''' FillData loads the plotter and plot style lists and preselects the passed values, and a new
''' plotter selection reloads the format list for that plotter. Every input change calls
''' EnableButtons, which keeps OK and Save enabled while any field holds a value. Form resources are
''' loaded when the form opens, and its settings are saved when it closes.
''' </summary>
Public Class frmLayoutProperties

    Private Sub frmLayoutProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Lädt sämtliche Ressourcen auf dem Formular
        basRessourcen.GetFormResStrings(Me)

    End Sub

    Private Sub frmLayoutProperties_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        basRessourcen.SaveFormsettings(Me)
    End Sub

    ''' <summary>
    ''' Returns True only when an exception was caught and shown; otherwise it ends without Return
    ''' and yields False.
    ''' </summary>
    Public Function FillData(ByVal plotter As String, ByVal pformat As String, ByVal plotstil As String, ByVal ausrichtung As Integer) As Boolean
        Try
            ' Comboboxen mit Daten füllen
            If Not FillPlotterListeToComboBox(Me.cboPlotter) Then ' welchen Plotter es zunächst gibt
                ' The plot style list is filled only when the plotter fill call returns False.
                FillPlotstilListeToComboBox(Me.cboPlotstil)         ' und welche Plot-Stile es gibt
            End If

            ' Übergebene Werte in den Comboboxen vorwählen
            Me.cboPlotter.Text = plotter
            ' The plotter is set first because a text matching a list entry can change the
            ' selected index and refill the format list before the format is preselected.
            Me.cboFormat.Text = pformat
            Me.cboPlotstil.Text = plotstil

            ' Zeichnungsausrichtung laut übergebenem Wert einstellen
            Select Case ausrichtung
                ' Values other than -1, 0 and 1 leave all three option buttons unchanged.
                Case -1 ' Keine Änderung
                    _optAusrichtung.Checked = True
                Case 0 ' Hochformat
                    _optAusrichtung_0.Checked = True
                Case 1 ' Querformat
                    _optAusrichtung_1.Checked = True
            End Select

            EnableButtons()

        Catch Exp As Exception
            MsgBox(Exp.Message)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Any single non-empty field is enough: with only txtPlanBez filled, OK and Save are enabled.
    ''' The "no change" option alone never enables them. The result is always False.
    ''' </summary>
    Private Function EnableButtons()
        ' ermittelt, ob die Buttons OK und Übernehmen aktiviert werden sollen

        Dim enable As Boolean = False

        If cboPlotter.Text <> String.Empty Then
            enable = True
        End If

        If cboFormat.Text <> String.Empty Then
            enable = True
        End If

        If cboPlotstil.Text <> String.Empty Then
            enable = True
        End If

        If _optAusrichtung_0.Checked Or _optAusrichtung_1.Checked Then
            enable = True
        End If

        If txtPlanBez.Text <> String.Empty Then
            enable = True
        End If

        Me.cmdOK.Enabled = enable
        Me.cmdSave.Enabled = enable

        Return False
    End Function

    Public Function FillFormatListe() As Boolean
        ' Same call the plotter selection handler makes, callable from outside the form.
        Return FillFormatListeToComboBox(Me.cboFormat, Me.cboPlotter.Text, Me.lblFormat)
    End Function

    Private Sub cboPlotter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlotter.SelectedIndexChanged
        FillFormatListeToComboBox(Me.cboFormat, Me.cboPlotter.Text, Me.lblFormat)
        ' With no plotter, the format list is emptied and locked.
        If cboPlotter.Text = String.Empty Then
            cboFormat.Items.Clear()
            cboFormat.Enabled = False
        End If

        EnableButtons()

    End Sub

    Private Sub cmdAbbruch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbbruch.Click
        ' Formular ohne Aktion verlassen
        Me.Close()

    End Sub

    Private Sub cboPlotter_TextChanged(sender As Object, e As EventArgs) Handles cboPlotter.TextChanged

    End Sub

    Private Sub cboPlotter_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboPlotter.SelectedValueChanged

    End Sub

    Private Sub cboFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFormat.SelectedIndexChanged
        EnableButtons()
    End Sub

    Private Sub cboPlotstil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPlotstil.SelectedIndexChanged
        EnableButtons()
    End Sub

    Private Sub _optAusrichtung_0_CheckedChanged(sender As Object, e As EventArgs) Handles _optAusrichtung_0.CheckedChanged
        EnableButtons()
    End Sub

    Private Sub _optAusrichtung_1_CheckedChanged(sender As Object, e As EventArgs) Handles _optAusrichtung_1.CheckedChanged
        EnableButtons()
    End Sub

    ''' <summary>
    ''' Choosing "no change" can disable the buttons when no other field is filled.
    ''' </summary>
    Private Sub _optAusrichtung_CheckedChanged(sender As Object, e As EventArgs) Handles _optAusrichtung.CheckedChanged
        EnableButtons()
    End Sub

    Private Sub txtPlanBez_TextChanged(sender As Object, e As EventArgs) Handles txtPlanBez.TextChanged
        EnableButtons()
    End Sub
End Class
