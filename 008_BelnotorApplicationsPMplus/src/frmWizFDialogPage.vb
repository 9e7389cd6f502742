Public Class frmWizFDialogPage

    Private Sub frmWizFDialogPage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Initialisierung der angezeigten Daten
        GetFormResStrings(Me, 1)
    End Sub
    Private Sub frmWizFDialogPage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Letzte Fenstereinstellungen speichern
        SaveFormsettings(Me)

        'Falls alles OK, dann Feld überprüfen
        If WizardControl.ButtonValue = PageButtons.Weiter Then
            ' Runs while closing, so a converted XML path is set before the form disappears.
            ValidateFile()
        End If
    End Sub
    Private Function ValidateFile() As Boolean
        ' Upper-casing matches .mdb in any case; other extensions or empty text skip conversion.
        If IO.Path.GetExtension(TextBoxFData.Text).ToUpper = ".MDB" Then 'MDB-Datei gewählt
            Dim strProgPath As String

            'Pfad der MDB-Datei austauschen
            Dim objPMplusData As Data.IApplication = New Data.IApplication
            Dim FDialog As SaveFileDialog

            strProgPath = objPMplusData.GetAppUserPath
            ' Cancelling this dialog keeps the MDB path in the text box.
            FDialog = New SaveFileDialog
            FDialog.Filter = "Konfigurations-Datenbank-Datei (*.xml)|*.xml"
            FDialog.Title = "Konfigurations-Datenbank-Datei erzeugen"
            ' With an empty user path the dialog opens without a suggested name.
            If strProgPath <> String.Empty Then
                strProgPath = IO.Path.Combine(strProgPath, "PMplus_MDB.xml")
                FDialog.FileName = strProgPath
            End If

            'Datei einstellen
            If FDialog.ShowDialog = DialogResult.OK Then
                'Konvertierungsprogramm aufrufen
                Dim dtOldWrite As DateTime = IO.File.GetLastWriteTimeUtc(FDialog.FileName)
                Using objProc As Process = Process.Start(IO.Path.Combine(IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location), "PMplusDbToXML.exe"), " ""/s" & TextBoxFData.Text & """ ""/t" & FDialog.FileName & """ /a")
                    objProc.WaitForExit()
                End Using

                'Test, ob DB konvertiert wurde, ansonsten Formular schließen
                If IO.File.Exists(FDialog.FileName) AndAlso IO.File.GetLastWriteTimeUtc(FDialog.FileName) <> dtOldWrite Then 'XML-Datei vorhanden, DB scheint korrekt umgesetzt worden zu sein.
                    'MDB-Pfad mit XML-Pfad ersetzen
                    TextBoxFData.Text = FDialog.FileName
                Else 'Datenbank konnte nicht konvertiert werden
                    ' Success is judged only by the output file existing and having been
                    ' rewritten; the converter's exit code is not read.
                    WizardControl.CloseForm(True)
                End If
            End If
            FDialog.Dispose()
        End If
    End Function
    Private Sub txtFData_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFData.TextChanged
        'Falls Auswahl geändert, NextButton prüfen
        EnabledNextButton()

        'Falls Auswahl = MDB, Informationsmeldung anzeigen
        If IO.Path.GetExtension(TextBoxFData.Text).ToUpper = ".MDB" Then
            lblMdbInfo.Visible = True
        Else
            lblMdbInfo.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Any non-empty text enables Next, whether or not the path exists.
    ''' </summary>
    Private Function EnabledNextButton() As Boolean
        'Falls TXT-Feld gefüllt, Weiter-Button aktivieren
        If TextBoxFData.Text <> String.Empty Then
            WizardControl.EnabledNextButton = True
        Else
            WizardControl.EnabledNextButton = False
        End If

    End Function

    ''' <summary>
    ''' Needed for the initial state, since TextChanged fires only on a change.
    ''' </summary>
    Private Sub frmWizFDialogPage_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'NextButton testen
        EnabledNextButton()
    End Sub
End Class
