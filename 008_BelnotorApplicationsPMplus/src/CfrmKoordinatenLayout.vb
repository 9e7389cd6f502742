''' <summary>
''' Wraps the frmKoordinatenLayout dialog: the constructor creates it and gives it a reference back
''' to this object, OpenForm shows it modally, CloseForm closes it, and ShowHLP opens its help page.
''' </summary>
Public Class CfrmKoordinatenLayout

    Dim mfrmKoordinatenLayout As frmKoordinatenLayout
    Public Sub New()

        ' A failure while creating the form only shows a message, and OpenForm may then fail as
        ' well and report its own error.
        On Error GoTo Init_Error
        mfrmKoordinatenLayout = New frmKoordinatenLayout
        mfrmKoordinatenLayout.m_cfrmKoordinatenLayout = Me

        Exit Sub
Init_Error:
        MsgBox("Formular konnte nicht initialisiert werden!", MsgBoxStyle.Critical, AppTitle)
    End Sub
    ''' <summary>
    ''' Formular Anzeigen
    ''' </summary>
    Public Function OpenForm() As Boolean
        On Error GoTo OpenForm_Error

        ' Blocks until the dialog closes, for example through CloseForm.
        mfrmKoordinatenLayout.ShowDialog()
        Exit Function
OpenForm_Error:
        MsgBox("Fehler beim Öffnen des Formulars!", MsgBoxStyle.Critical, AppTitle)
        Exit Function
    End Function
    ''' <summary>
    ''' Formular Schließen
    ''' </summary>
    Public Function CloseForm() As Boolean
        On Error GoTo CloseForm_Error
        mfrmKoordinatenLayout.Close()
        Exit Function
CloseForm_Error:
        MsgBox("Fehler beim Schießen des Formulars!", MsgBoxStyle.Critical, AppTitle)
        Exit Function
    End Function
    ''' <summary>
    ''' Anzeige Help
    ''' </summary>
    Public Function ShowHLP() As Boolean
        ' Unlike the configuration list, which passes a document item, help here is opened by a
        ' topic string.
        ShowHelp("PMplus_6")
    End Function
End Class
