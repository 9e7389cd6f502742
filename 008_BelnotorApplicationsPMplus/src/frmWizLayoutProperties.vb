' Wizard dialog page for choosing a plotter, paper format, plot style and orientation, plus the
' txtPlanBez text. FillData must be called before ShowDialogByLocation, because ShowDialog blocks
' until the dialog closes. FillData loads the plotter and plot style lists, preselects the given
' values and runs EnableButtons once. After that, each input change handler runs EnableButtons
' again, so the wizard control's Next button follows the current entries. Selecting a plotter
' reloads the paper formats for that plotter.
Option Strict Off
Option Explicit On

Partial Public Class frmWizLayoutProperties

    Public Function ShowDialogByLocation(ByVal location As System.Drawing.Point) As Boolean
        ' A Point is a structure, so this test passes for (0,0) as well.
        If Not IsNothing(location) Then
            Me.Location = location
        End If


        Me.ShowDialog()

        ' The result is always False, whatever the dialog outcome; the return value lives in the
        ' wizard control and is reached through FormReturnValue.
        Return False
    End Function

	''' <summary>
	''' Passes straight through to the wizard page control, so this form keeps no copy of its own.
	''' </summary>
	Public Property FormReturnValue() As Integer
		Get
			Return Me.wizPageCtl.FormReturnValue
		End Get
		Set(ByVal Value As Integer)
			Me.wizPageCtl.FormReturnValue = Value
		End Set
	End Property

	Private Sub frmWizLayoutProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'Einstellungen für Form und Anzeigeelemente aus Ressourcen lesen
		basRessourcen.GetFormResStrings(Me)
	End Sub

	Private Sub frmWizLayoutProperties_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		'Einstellungen der Form sichern
		basRessourcen.SaveFormsettings(Me)
	End Sub

	''' <summary>
	''' Returns True when an exception occurred after showing its message, and False on success.
	''' </summary>
	Public Function FillData(ByVal plotter As String, ByVal pformat As String, ByVal plotstil As String, ByVal ausrichtung As Integer) As Boolean
		Dim errState As Boolean

		Try

			'Plotter- und Plotstilliste füllen
            If basFunctions.FillPlotterListeToComboBox(cboPlotter) = False Then
                ' The plot style list is filled only when the plotter fill returns False.
                basFunctions.FillPlotstilListeToComboBox(cboPlotstil)
            End If

			'Vorhandene Werte vorbelegen
			Me.cboPlotter.Text = plotter
			Me.cboFormat.Text = pformat
			Me.cboPlotstil.Text = plotstil

			'Ausrichtung bestimmen
			Select Case ausrichtung
				' -1, 0 and 1 each check one orientation option; any other value leaves all three
				' as they were.
				Case -1
					Me._optAusrichtung.Checked = True
				Case 0
					Me._optAusrichtung_0.Checked = True
				Case 1
					Me._optAusrichtung_1.Checked = True
			End Select

			'Weiter-Schaltfläche freigeben
			EnableButtons()
		Catch ex As Exception
			errState = True
			MsgBox(ex.Message)
		End Try

		FillData = errState
	End Function

	''' <summary>
	''' Works as an OR: one non-empty field or one checked 0/1 orientation option is enough to
	''' enable Next. The -1 option does not count. The function always returns False, and callers
	''' ignore it.
	''' </summary>
	Private Function EnableButtons()
		'Weiter-Schaltfläche freigeben
		Dim enabled As Boolean

		enabled = False

		'Plotter eingegeben
		If cboPlotter.Text <> String.Empty Then
			enabled = True
		End If

		'Papierformat eingegeben
		If cboFormat.Text <> String.Empty Then
			enabled = True
		End If

		'Plotstil eingegeben
		If cboPlotstil.Text <> String.Empty Then
			enabled = True
		End If

		'Ausrichtung ausgewählt
		If _optAusrichtung_0.Checked Or _optAusrichtung_1.Checked Then
			enabled = True
		End If

		If Me.txtPlanBez.Text <> String.Empty Then
			enabled = True
		End If

		Me.wizPageCtl.EnabledNextButton = enabled

		EnableButtons = False

	End Function

	Public Function FillFormatListe() As Boolean
		FillFormatListe = basFunctions.FillFormatListeToComboBox(Me.cboFormat, Me.cboPlotter.Text, Me.lblFormat)
	End Function

	Private Sub cboPlotter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlotter.SelectedIndexChanged
		' The format list is rebuilt for the current plotter text. An empty plotter then also
		' empties and disables the format box.
		basFunctions.FillFormatListeToComboBox(Me.cboFormat, Me.cboPlotter.Text, Me.lblFormat)
		If Me.cboPlotter.Text = String.Empty Then
			Me.cboFormat.Items.Clear()
			Me.cboFormat.Enabled = False
		End If
		EnableButtons()
	End Sub

	Private Sub cboPlotter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPlotter.TextChanged
	End Sub

	Private Sub cboPlotter_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPlotter.SelectedValueChanged
	End Sub

	''' <summary>
	''' Like the handlers below, this re-evaluates Next whenever an input changes.
	''' </summary>
	Private Sub cboFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFormat.SelectedIndexChanged
		EnableButtons()
	End Sub
	Private Sub cboPlotstil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlotstil.SelectedIndexChanged
		EnableButtons()
	End Sub

	Private Sub _optAusrichtung_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optAusrichtung_0.CheckedChanged
		EnableButtons()
	End Sub

	Private Sub _optAusrichtung_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optAusrichtung_1.CheckedChanged
		EnableButtons()
	End Sub

	Private Sub _optAusrichtung_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optAusrichtung.CheckedChanged
		EnableButtons()
	End Sub

	Private Sub txtPlanBez_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlanBez.TextChanged
		EnableButtons()
	End Sub
End Class
