''' <summary>
''' Windows Forms dialog that hands its user actions to a controller object held in
''' m_cfrmAddAttribute, while the form itself keeps only layout and persistence. Loading applies
''' resource strings and closing saves form settings. Editing either text box re-evaluates control
''' options, Find fills the list view, selecting a list item triggers ItemSelect, OK inserts the
''' attribute and Cancel calls ClosedForm.
''' </summary>
Public Class frmAddAttribute

    ''' <summary>
    ''' Must be assigned before the user interacts, because the handlers below call it without any
    ''' null check.
    ''' </summary>
    Public m_cfrmAddAttribute As CfrmAddAttribute

    Private Sub frmAddAttribute_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        basRessourcen.GetFormResStrings(Me)
    End Sub

    Private Sub frmAddAttribute_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing fires however the form is closed, so settings are saved on every closing
        ' path.
        basRessourcen.SaveFormsettings(Me)
    End Sub

    Private Sub cboAttributes_SelectedIndexChanged(sender As Object, e As EventArgs)
        m_cfrmAddAttribute.ItemSelect()
    End Sub

    Private Sub cmdAbbruch_Click(sender As Object, e As EventArgs) Handles cmdAbbruch.Click
        m_cfrmAddAttribute.ClosedForm()
    End Sub

    ''' <summary>
    ''' This single handler serves both the attribute and key text boxes, so a change in either one
    ''' refreshes the control options.
    ''' </summary>
    Private Sub txtAttribute_TextChanged(sender As Object, e As EventArgs) Handles txtAttribute.TextChanged, txtAttKey.TextChanged
        m_cfrmAddAttribute.SetControlOptions()
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        m_cfrmAddAttribute.InsertAttribute()
    End Sub

    Private Sub lblAttribute_Click(sender As Object, e As EventArgs) Handles lblAttribute.Click, Label1.Click

    End Sub

    Private Sub cboAttributes_TextChanged(sender As Object, e As EventArgs)
        m_cfrmAddAttribute.SetControlOptions()
    End Sub

    Private Sub lstAttributes_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles lstAttributes.ItemSelectionChanged

    End Sub

    Private Sub lstAttributes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstAttributes.SelectedIndexChanged
        m_cfrmAddAttribute.ItemSelect()
    End Sub

    Private Sub cmdFind_Click(sender As Object, e As EventArgs) Handles cmdFind.Click
        m_cfrmAddAttribute.FillListViewData()
    End Sub
End Class
