' Wizard page for adding layouts: its display texts come from resources on load and its settings
' are saved on closing. The copy option switches the layout, designation and count inputs on or
' off, and the chosen layout text decides whether the wizard's Next button can be used.
Imports System.Windows.Forms
Public Class frmWizAddLayouts

    Public m_cfrmAddLayouts As CfrmAddLayouts

    Private Sub frmWizAddLayouts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '   Anzeigetexte einlesen und der Methode übergeben, die Textboxen direkt beschreibt.
        basRessourcen.GetFormResStrings(Me)
    End Sub

    Private Sub frmWizAddLayouts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        'UI
        basRessourcen.SaveFormsettings(Me)
    End Sub

    Private Sub cboLayout_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLayout.SelectedIndexChanged
        'Stellt sicher das immer ein Layout ausgewählt ist.
        If Me.cboLayout.Text <> String.Empty Then
            Me.WizardControl.EnabledNextButton = True
        Else
            Me.WizardControl.EnabledNextButton = False
        End If
    End Sub

    Private Sub optCopy_CheckedChanged(sender As Object, e As EventArgs) Handles optCopy.CheckedChanged
        ' Fires both on checking and unchecking, so the inputs follow the option either way.
        EnabledControls()
    End Sub

    Private Function EnabledControls() As Boolean

        Try
            ' One flag drives all six controls, so the labels and their inputs are always enabled
            ' or disabled together.
            Dim bEnabled As Boolean = Me.optCopy.Checked
            Me.cboLayout.Enabled = bEnabled
            Me.txtDesignation.Enabled = bEnabled
            Me.txtCount.Enabled = bEnabled
            Me.lblLayout.Enabled = bEnabled
            Me.lblDesignation.Enabled = bEnabled
            Me.lblCount.Enabled = bEnabled
        Catch ex As System.Exception
        End Try
    End Function

End Class
