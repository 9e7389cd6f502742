' Dialog that runs a data test through a caller-supplied attribute database object, hides its
' second tab at load and saves form settings on close.
Imports Belnotor.Applications.PMplus.Common

Public Class frmDataTest

    ''' <summary>
    ''' Must be assigned by the caller before Start is clicked; this form never sets it.
    ''' </summary>
    Public m_cfrmAttributeDatabase As CfrmAttributeDatabase
    Public PageOut As TabPage

    Private Sub frmDataTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sprachabhängige Resourcen übernehmen 
        GetFormResStrings(Me)

        ' Index 1 is the second tab; PageOut keeps the removed page object reachable for later
        ' use.
        PageOut = tabData.TabPages.Item(1)
        tabData.TabPages.Remove(PageOut)
    End Sub

    Private Sub frmDataTest_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormsettings(Me)
    End Sub

    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        m_cfrmAttributeDatabase.ExecuteDataTest()
    End Sub

    Private Sub cmdAbbruch_Click(sender As Object, e As EventArgs) Handles cmdAbbruch.Click
        Me.Close()
    End Sub

    Private Sub cmdHilfe_Click(sender As Object, e As EventArgs) Handles cmdHilfe.Click
        ShowHelp(frmPdfViewer.DocItem.datatest)
    End Sub

End Class
