''' <summary>
''' Form for adding or editing one configuration entry, its name and its description. The caller
''' sets PresetName if needed and calls InitDefData(addMode) before showing the form. cmdOK_Click
''' checks the name for uniqueness and both fields for length, then writes them into Def.Optionen
''' with a timestamp. It saves through basMain.WriteDefData and sets EditValues, which the caller
''' can read after the form closes.
''' </summary>
Public Class frmKonfigProperties

#Region "Membervariables"

    ''' <summary>
    ''' Becomes True only after a successful save, so the caller can tell whether anything changed.
    ''' </summary>
    Public EditValues As Boolean

    ''' <summary>
    ''' In edit mode, a non-empty value is shown instead of the stored option name.
    ''' </summary>
    Public PresetName As String

    Private m_addMode As Boolean
    Private m_oldKonfig As String

#End Region

#Region "Events"
    Private Sub cmdAbbruch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAbbruch.Click
        Me.Close()
    End Sub

    Private Sub frmKonfigProperties_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Ressourcen darstellen
        basRessourcen.GetFormResStrings(Me)
    End Sub
#End Region

#Region "Methoden"
    Public Function InitDefData(ByVal addMode As Boolean) As Boolean

        m_addMode = addMode

        ' In add mode, both text boxes keep their current contents.
        If Not addMode Then
            If PresetName <> String.Empty Then
                Me.txtKonfig.Text = PresetName
            Else
                Me.txtKonfig.Text = Def.Optionen.Option
            End If
            m_oldKonfig = txtKonfig.Text
            Me.txtBeschreibung.Text = Def.Optionen.Beschreibung
        End If
    End Function

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Dim bError As Boolean = False
        Dim bNotUnique As Boolean

        ' A new entry is checked with id 0, while an edit passes the current entry's OptionsId
        ' along with the name.
        If m_addMode Then
            Def.IsUniqueOptionenValue(txtKonfig.Text, 0, bNotUnique)
        Else
            Def.IsUniqueOptionenValue(txtKonfig.Text, Def.Optionen.OptionsId, bNotUnique)
        End If
        ' A False flag from IsUniqueOptionenValue is treated as a name clash, and the length check
        ' (up to 125) runs only when there is no clash.
        If Not bNotUnique Then
            errProvider.SetError(txtKonfig, "Bezeichnung bereits vorhanden!")
            bError = True
        Else
            bError = SetErrorByString(txtKonfig, errProvider, ValidateStringValues(txtKonfig.Text, 0, 125, False))
        End If
        ' The description is validated separately, so errors on both fields can show at once.
        If SetErrorByString(txtBeschreibung, errProvider, ValidateStringValues(txtBeschreibung.Text, 0, 1000, True)) Then bError = True

        If Not bError Then
            Dim bAdded As Boolean
            If m_addMode Then
                Def.AddOptionen(txtKonfig.Text, bAdded)
            Else
                Def.Optionen.Option = txtKonfig.Text
            End If
            ' Description and timestamp are written to Def.Optionen in both modes.
            Def.Optionen.Beschreibung = txtBeschreibung.Text
            Def.Optionen.Aktualisierung = System.DateTime.Now()

            basMain.WriteDefData()
            EditValues = True
            Me.Close()
        End If
    End Sub

    Private Sub txtBeschreibung_Validating(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs) Handles txtBeschreibung.Validating

    End Sub

    Private Sub txtKonfig_Validating(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs) Handles txtKonfig.Validating

    End Sub
#End Region

    Private Sub txtKonfig_TextChanged(sender As Object, e As EventArgs) Handles txtKonfig.TextChanged
        ' Typing removes the error mark left by cmdOK_Click.
        errProvider.SetError(txtKonfig, "")
    End Sub

    Private Sub txtBeschreibung_TextChanged(sender As Object, e As EventArgs) Handles txtBeschreibung.TextChanged
        errProvider.SetError(txtBeschreibung, "")
    End Sub
End Class
