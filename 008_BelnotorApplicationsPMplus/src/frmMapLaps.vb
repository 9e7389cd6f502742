''' <summary>
''' A dialog that asks whether laps are used and, if so, collects an X and a Y lap value. Loading
''' applies resource strings and sets the pictures and text boxes from optNoLap, and each change of
''' that option redoes this. ReturnValue is True only after OK passes validation. LapValueX and
''' LapValueY convert the current text on each read. Closing saves the form settings.
''' </summary>
Public Class frmMapLaps

    Public ReturnValue As Boolean = False

    ''' <summary>
    ''' Returns the Laps in X direction
    ''' </summary>
    Public ReadOnly Property LapValueX As Double
        Get
            ' The text is converted implicitly to Double, and cmdOK_Click only checks it with
            ' IsNumeric when optNoLap is unchecked.
            LapValueX = txtLapX.Text
        End Get
    End Property

    ''' <summary>
    ''' Returns the Laps in Y direction
    ''' </summary>
    Public ReadOnly Property LapValueY As Double
        Get
            LapValueY = txtLapY.Text
        End Get
    End Property

    ''' <summary>
    ''' Setz den Dialog
    ''' </summary>
    Private Sub frmMapLaps_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        basRessourcen.GetFormResStrings(Me)
        ' This is called on load so the initial visibility matches the option's starting state,
        ' without waiting for a CheckedChanged event.
        Call SetControlsByOption()
    End Sub

    ''' <summary>
    ''' Stellt die Steuerelemente abhängig vom Optionsknopf optNoLap
    ''' </summary>
    Private Function SetControlsByOption() As Boolean

        If optNoLap.Checked = True Then
            picNoLap.Visible = True
            picLap.Visible = False
            txtLapX.Visible = False
            txtLapY.Visible = False
        Else
            picNoLap.Visible = False
            picLap.Visible = True
            txtLapX.Visible = True
            txtLapY.Visible = True

        End If

    End Function

    ''' <summary>
    ''' Speichern der Position
    ''' </summary>
    Private Sub frmMapLaps_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) _
            Handles Me.FormClosing

        basRessourcen.SaveFormsettings(Me)

    End Sub

    ''' <summary>
    ''' Aktualisiert die Steuerelemente, falls sich der Optionsbutton ändert
    ''' </summary>
    Private Sub optNoLap_CheckedChanged(sender As System.Object, e As System.EventArgs) _
            Handles optNoLap.CheckedChanged

        Call SetControlsByOption()

    End Sub

    Private Sub cmdAbbruch_Click(sender As System.Object, e As System.EventArgs) Handles cmdAbbruch.Click
        ' Closing through the window's close box also leaves ReturnValue False, since only
        ' cmdOK_Click sets it True.
        ReturnValue = False
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        ' If either box holds non-numeric text, such as "abc" in X, focus moves to that box and
        ' the dialog stays open.
        If Not optNoLap.Checked Then
            If Not IsNumeric(txtLapX.Text) Then
                txtLapX.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtLapY.Text) Then
                txtLapY.Focus()
                Exit Sub
            End If
        End If
        ReturnValue = True
        Me.Close()
    End Sub

    Private Sub cmdHilfe_Click(sender As System.Object, e As System.EventArgs) Handles cmdHilfe.Click
        ShowHelp(Common.frmPdfViewer.DocItem.maplaps)
    End Sub
End Class
