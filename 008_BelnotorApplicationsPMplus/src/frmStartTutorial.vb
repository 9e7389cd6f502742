''' <summary>
''' Shown at the start while Config.AssistentStart is "1": points to the manual and the video help,
''' and can switch itself off for later starts.
''' </summary>
Public Class frmStartTutorial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the fixed-size start dialog in code. The help button opens help topic PMplus_1. When
    ''' the form closes, the setting is written as "0" to the user config only if the checkbox is
    ''' ticked.
    ''' </summary>
    Friend WithEvents lblInfo As New Label
    Friend WithEvents chkNoStart As New CheckBox
    Friend WithEvents cmdHelp As New Button
    Friend WithEvents cmdOK As New Button

    Public Sub New()
        Name = "frmStartTutorial"
        lblInfo.Name = "lblInfo"
        chkNoStart.Name = "chkNoStart"
        cmdHelp.Name = "cmdHelp"
        cmdOK.Name = "cmdOK"
        lblInfo.SetBounds(12, 12, 400, 60)
        lblInfo.Text = "Willkommen bei PM+." & vbCrLf & "Die Handbücher und Lernvideos öffnen Sie über die Hilfe."
        chkNoStart.SetBounds(12, 80, 300, 20)
        chkNoStart.Text = "Beim Start nicht mehr anzeigen"
        cmdHelp.SetBounds(256, 110, 75, 25)
        cmdHelp.Text = "&Hilfe"
        cmdOK.SetBounds(337, 110, 75, 25)
        cmdOK.Text = "&OK"
        ' With this DialogResult, a click closes the dialog when it is shown modally, with no
        ' click handler; AcceptButton makes Enter do the same.
        cmdOK.DialogResult = DialogResult.OK
        AcceptButton = cmdOK
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(424, 147)
        Text = "PM+ - Start"
        Controls.AddRange(New Control() {lblInfo, chkNoStart, cmdHelp, cmdOK})
    End Sub

    Private Sub cmdHelp_Click(sender As Object, e As EventArgs) Handles cmdHelp.Click
        basHelp.ShowHelp("PMplus_1")
    End Sub

    ''' <summary>
    ''' FormClosed fires on every way of closing, including the title-bar X, so the choice is saved
    ''' however the dialog ends.
    ''' </summary>
    Private Sub frmStartTutorial_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If chkNoStart.Checked Then
            ' Set before WriteConfigUserData so the write includes the new value.
            basMain.Config.AssistentStart = "0"
            basMain.WriteConfigUserData()
        End If
    End Sub
End Class
