' Dialog that hands its button and tree events to the controller in m_cfrmDataConnection, which
' does the closing, searching and double-click selection. Only nodes whose name begins with "T"
' can be confirmed with OK.
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data

Public Class frmDataConnection

    ''' <summary>
    ''' Must be set before any button or double-click handler runs, because those handlers call it
    ''' directly.
    ''' </summary>
    Public m_cfrmDataConnection As CfrmDataConnection

    Private Sub frmDataConnection_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every way of closing, whether OK, cancel or the window's close box.
        SaveFormsettings(Me)
    End Sub

    Private Sub frmDataConnection_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub trvConnection_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles trvConnection.AfterSelect
        ' Node names must not be empty, because Substring(0, 1) throws on an empty name.
        If e.Node.Name.Substring(0, 1) = "T" Then
            cmdOK.Enabled = True
        Else
            cmdOK.Enabled = False
        End If
    End Sub

    Private Sub cmdAbbruch_Click(sender As Object, e As System.EventArgs) Handles cmdAbbruch.Click
        ' False marks a cancel; cmdOK passes True instead.
        Me.m_cfrmDataConnection.CloseForm(False)
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As System.EventArgs) Handles cmdOK.Click
        Me.m_cfrmDataConnection.CloseForm(True)
    End Sub

    Private Sub cmdFind_Click(sender As System.Object, e As System.EventArgs) Handles cmdFind.Click
        Me.m_cfrmDataConnection.UpdateViewConnectionData()
    End Sub

    Private Sub trvConnection_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvConnection.NodeMouseDoubleClick
        Me.m_cfrmDataConnection.SelectByDblClick(e.Node)
    End Sub

    Private Sub cmdHilfe_Click(sender As System.Object, e As System.EventArgs) Handles cmdHilfe.Click
        ShowHelp(PMplus.Common.frmPdfViewer.DocItem.dataconnection)
    End Sub
End Class
