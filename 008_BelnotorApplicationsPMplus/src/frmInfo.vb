''' <summary>
''' About box of the add-in (PM_Info): product, version, copyright and the licence state of this start.
''' </summary>
Public Class frmInfo
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblInfo As New Label
    Friend WithEvents cmdOK As New Button

    Public Sub New()
        Name = "frmInfo"
        lblInfo.Name = "lblInfo"
        cmdOK.Name = "cmdOK"
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim ver As Version = asm.GetName.Version
        lblInfo.SetBounds(12, 12, 360, 90)
        lblInfo.Text = "PM+" & vbCrLf & "Version " & ver.Major & "." & ver.Minor & "." & ver.Build & vbCrLf &
                       My.Application.Info.Copyright & vbCrLf &
                       If(basMain.ActiveLicense >= 0, "Lizenz: aktiv", "Lizenz: keine gültige Lizenz gefunden")
        cmdOK.SetBounds(297, 110, 75, 25)
        cmdOK.Text = "&OK"
        ' With DialogResult set, a click closes the form when it was opened by ShowDialog, and
        ' AcceptButton lets Enter do the same.
        cmdOK.DialogResult = DialogResult.OK
        AcceptButton = cmdOK
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(384, 147)
        Text = "Info - PM+"
        Controls.AddRange(New Control() {lblInfo, cmdOK})
    End Sub
End Class
