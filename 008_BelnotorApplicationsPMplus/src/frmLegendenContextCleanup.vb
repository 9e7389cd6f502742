Imports Belnotor.Applications.PMplus.Data

''' <summary>
''' Cleans up the legend contexts in the legend settings (PropertyData) whose drawing no longer
''' exists: FillData lists them, all checked; "Bereinigen" deletes the checked ones and writes the
''' settings file.
''' </summary>
Public Class frmLegendenContextCleanup
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblInfo As New Label
    Friend WithEvents lstContexts As New CheckedListBox
    Friend WithEvents cmdCleanup As New Button
    Friend WithEvents cmdAbbruch As New Button
    Private m_prpData As PropertyData
    Private m_contextIds As New List(Of Integer)

    Public Sub New()
        Name = "frmLegendenContextCleanup"
        lblInfo.Name = "lblInfo"
        lstContexts.Name = "lstContexts"
        cmdCleanup.Name = "cmdCleanup"
        cmdAbbruch.Name = "cmdAbbruch"
        lblInfo.SetBounds(12, 9, 460, 20)
        lblInfo.Text = "Legendenkontexte ohne vorhandene Zeichnung:"
        lstContexts.SetBounds(12, 32, 460, 200)
        lstContexts.CheckOnClick = True
        cmdCleanup.SetBounds(316, 240, 75, 25)
        cmdCleanup.Text = "&Bereinigen"
        cmdAbbruch.SetBounds(397, 240, 75, 25)
        cmdAbbruch.Text = "&Abbrechen"
        cmdAbbruch.DialogResult = DialogResult.Cancel
        CancelButton = cmdAbbruch
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(484, 277)
        Text = "Legendenkontexte bereinigen"
        Controls.AddRange(New Control() {lblInfo, lstContexts, cmdCleanup, cmdAbbruch})
    End Sub

    ''' <summary>
    ''' Reads the legend settings and lists every context with a drawing name whose file is gone.
    ''' Returns True when the settings cannot be read or nothing is to be cleaned up.
    ''' </summary>
    Public Function FillData() As Boolean
        Try
            m_prpData = New PropertyData
            If m_prpData.ReadDefXml(basMain.Config.LegendSettingsFile) Then Return True
            lstContexts.Items.Clear()
            m_contextIds.Clear()
            For Each ctxRow As PMplusPropertiesDs.PropertyContextsRow In m_prpData.PropertyDs.PropertyContexts.Rows
                If ctxRow.IsDocumentNull OrElse ctxRow.Document.Trim = String.Empty Then Continue For
                If Not IO.File.Exists(ctxRow.Document) Then
                    m_contextIds.Add(ctxRow.ContextId)
                    lstContexts.Items.Add(ctxRow.Context & " (" & ctxRow.Document & ")", True)
                End If
            Next
            Return m_contextIds.Count = 0
        Catch ex As Exception
            Return True
        End Try
    End Function

    Private Sub cmdCleanup_Click(sender As Object, e As EventArgs) Handles cmdCleanup.Click
        For Each i As Integer In lstContexts.CheckedIndices
            m_prpData.DeletePropertyContext(m_contextIds(i))
        Next
        m_prpData.WriteDefXml(basMain.Config.LegendSettingsFile)
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
