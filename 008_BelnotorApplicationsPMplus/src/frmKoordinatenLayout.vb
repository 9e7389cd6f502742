''' <summary>
''' Form that localizes its own texts when loaded, saves its settings when it closes, and generates
''' tag resource values when the tagres control is clicked. Each step hands the form itself to a
''' shared helper routine, and the checkbox handlers further down have empty bodies.
''' </summary>
Public Class frmKoordinatenLayout
    ''' <summary>
    ''' Public, so code outside the form can set and read it.
    ''' </summary>
    Public m_cfrmKoordinatenLayout As CfrmKoordinatenLayout


    Private Sub frmKoordinatenLayout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Die Ressourcen der Forms und Menüs anpassen
        Call GetFormResStrings(Me)
    End Sub

    Private Sub frmKoordinatenLayout_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing fires before the form is disposed, so the helper can still read the
        ' controls' current state.
        Call SaveFormsettings(Me)
    End Sub

    Private Sub tagres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tagres.Click
        ' Passes the form itself along with the fixed value 6700.
        Call GenerateTagResvalues(Me, 6700)
    End Sub
    Private Sub chkRwAngle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkRWLO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkRWRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkHWRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub chkHWRU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkRWRU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkRWLU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkHWLU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkHWLO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
