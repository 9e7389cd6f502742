''' <summary>
''' Modal dialog offering a choice between two options, copy or standard; the caller passes a
''' property type that selects the tags set on the form and its option buttons, then reads
''' ReturnValue once the blocking ShowDialog returns.
''' </summary>
Public Class frmLegendenAddOption
    Public Enum PropertyType
        None = 0
        Context = 1
        Options = 2
    End Enum
    Public Property ReturnValue As Integer = -1    ' 0=Copy, 1=Standard, -1=Abbruch
    Public Function ShowAddOptionDialog(ByVal prpType As PropertyType) As Boolean

        ' PropertyType.None matches no case, so every tag keeps its designer value.
        Select Case prpType
            Case PropertyType.Context
                Me.Tag = "9105"
                optCopy.Tag = "9106"
                optStandard.Tag = "9107"
            Case PropertyType.Options
                Me.Tag = "9100"
                optCopy.Tag = "9103"
                optStandard.Tag = "9104"
        End Select

        GetFormResStrings(Me)

        Me.ShowDialog()

        ' The result is always False, whatever was chosen, so callers must read ReturnValue.
        Return False
    End Function
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' If optCopy is unchecked, the choice counts as standard.
        If optCopy.Checked Then
            ReturnValue = 0
        Else
            ReturnValue = 1
        End If
        Me.Close()
    End Sub

    Private Sub cmdAbbruch_Click(sender As Object, e As EventArgs) Handles cmdAbbruch.Click
        ReturnValue = -1
        Me.Close()
    End Sub

    Private Sub frmLegendenAddOption_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path: OK, Abbruch or the window's close box.
        SaveFormsettings(Me)
    End Sub

    Private Sub frmLegendenAddOption_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
