' Dialog for choosing whether blocks come from the current drawing or from a folder. On load it
' fills the type combo box from the library form's type list. When there is no current drawing, it
' disables that option. SetControlState shows the type and designation inputs only for the
' current-drawing choice. GetOptionValue reports the choice to the caller.
Imports Belnotor.Applications

Public Class frmWizBlockImport

    Public CfrmBibliothek As CfrmBibliothek

    Private Sub frmWizBlockImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Ressourcen einlesen
        basRessourcen.GetFormResStrings(Me)

        'Combobox füllen
        basCommon.FillBlockComboBoxByItemList(cboType, Me.CfrmBibliothek.TypeItemList)

        ' An empty document full name forces the folder option and disables the current-drawing
        ' choice.
        If basMain.AcadObj.GetAcadDocFullname = String.Empty Then
            rbtFolder.Checked = True
            rbtCurrent.Enabled = False
            lblCurrent.Enabled = False
        Else
            rbtCurrent.Enabled = True
            lblCurrent.Enabled = True
        End If

        SetControlState()

    End Sub

    Private Sub frmWizBlockImport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        basRessourcen.SaveFormsettings(Me)
    End Sub

    ''' <summary>
    ''' Returns 1 for the current-drawing option and 0 otherwise.
    ''' </summary>
    Public Function GetOptionValue() As Integer
        GetOptionValue = 0
        If rbtCurrent.Checked Then
            GetOptionValue = 1
        End If
    End Function

    Private Function SetControlState() As Boolean
        'Typ
        lblType.Visible = rbtCurrent.Checked
        cboType.Visible = rbtCurrent.Checked

        'Bezeichnung
        lblDesignation.Visible = rbtCurrent.Checked
        txtDesignation.Visible = rbtCurrent.Checked

        ' Each switch to the current-drawing option replaces any typed designation with a new
        ' unique one.
        If rbtCurrent.Checked Then
            txtDesignation.Text = Me.CfrmBibliothek.GetNewUniqueDesignation
        End If

    End Function

    ''' <summary>
    ''' Fires on both checking and unchecking, so the inputs show and hide with the option.
    ''' </summary>
    Private Sub rbtCurrent_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbtCurrent.CheckedChanged
        SetControlState()
    End Sub
End Class
