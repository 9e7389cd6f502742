' Configures a running BricsCAD instance from a Windows Forms dialog: it can add the program's
' startup folder to the support search path and load the PM+ CUI menu group. VbInitAcadObjects
' must run first, because every configuration step uses the shared AcadApp and AcadDoc references
' it sets. The two check boxes enable the start button. Clicking it first offers to export the
' active profile and then runs only the checked steps. The Boolean helpers return True on failure,
' and the form closes only when every step it ran reports no failure.
Imports BricscadApp
Imports System.Windows.Forms

Public Class frmMain

#Region "Class Variables"
    Private m_language As String = "DE"
    ''' <summary>
    ''' Display texts. InitConfigData copies the first group onto the controls, and
    ''' SaveCurrentConfig uses the save texts.
    ''' </summary>
    Private m_frmTitle As String = "BricsCAD-Konfiguration"
    Private m_btnStart As String = "Konfiguration ausführen"
    Private m_txtOptSupport As String = "Suchpfad für Support-Dateien um PM+-Ordner erweitern"
    Private m_txtOptMenu As String = "PM+-Menüdatei laden"
    Private m_btnCancel As String = "Beenden"
    Private m_txtInfo As String = "Folgende Konfigurationen werden ausgeführt"
    Private m_txtWait As String = "Bitte warten ..."
    Private m_txtSaveTitle As String = "Aktuelles Profil sichern"
    Private m_txtSaveFilter As String = "Profil (*.arg)|*.arg"
    Private m_txtSaveMessage As String = "Möchten Sie das aktuelle Profil sichern?"
    Private m_txtSaveMsgTitle As String = "Konfiguration sichern"

    ''' <summary>
    ''' m_appName is matched against loaded menu group names, and m_subFolder and m_cuiName build
    ''' the menu file path below the startup folder.
    ''' </summary>
    Private m_appName As String = "PM+"
    Private m_mnuName As String = "PMplus.mns"
    Private m_cuiName As String = "PMplus.cui"
    Private m_subFolder As String = "Support"
    Private m_sAcadProdID As Integer = 16

    ''' <summary>
    ''' Set by VbInitAcadObjects and read by the configuration steps; if they are Nothing, those
    ''' steps fail inside their Try blocks and report an error.
    ''' </summary>
    Public AcadApp As AcadApplication
    Public AcadDoc As AcadDocument
#End Region

    ''' <summary>
    ''' Returns True only when assigning a text to a control throws. The group box and lblInfo both
    ''' receive m_txtInfo.
    ''' </summary>
    Public Function InitConfigData() As Boolean

        InitConfigData = False

        Try
            Me.Text = m_frmTitle

            btnStart.Text = m_btnStart
            btnCancel.Text = m_btnCancel
            lblInfo.Text = m_txtInfo
            lblWait.Text = m_txtWait
            grpConfig.Text = m_txtInfo
            chkSupport.Text = m_txtOptSupport
            chkMenu.Text = m_txtOptMenu
        Catch ex As Exception
            InitConfigData = True
        End Try

    End Function

    ''' <summary>
    ''' Returns True when no instance or no active document could be obtained. With startAcad False
    ''' it only attaches to an instance that is already running.
    ''' </summary>
    Public Function VbInitAcadObjects(ByVal startAcad As Boolean) As Boolean

        'AutoCAD-Anwendung setzen
        Dim result As Boolean = False

        Try
            If IsNothing(AcadApp) Then
                ' GetObject with an empty path attaches to a running instance and raises when none
                ' exists, which moves control into the Catch.
                AcadApp = GetObject(, "BricscadApp.AcadApplication")
            End If
        Catch ex As Exception
            If startAcad Then
                Dim acStart As Type = Type.GetTypeFromProgID("BricscadApp.AcadApplication")
                ' A new instance is created through the ProgID only when the caller allows it;
                ' otherwise AcadApp stays Nothing and the check below reports failure.
                AcadApp = CType(Activator.CreateInstance(acStart, True), AcadApplication)
                Dim sTmp As String = ex.Message.ToString
            End If
        End Try

        If Not IsNothing(AcadApp) Then
            'Globale Dokument-Klasse setzen
            Try
                ' Making the application visible and reading ActiveDocument can still fail, for
                ' example with no open document, and that also counts as failure.
                AcadApp.Visible = True
                AcadDoc = AcadApp.ActiveDocument
            Catch ex As Exception
                result = True
                Dim sTmp As String = ex.Message.ToString
            End Try
        Else
            result = True 'kein Start möglich
        End If

        Return result

    End Function

    ''' <summary>
    ''' Ensures that exactly one PM+ menu group points at StartupPath\Support\PMplus.cui. Returns
    ''' True if the file is missing or any COM call throws.
    ''' </summary>
    Private Function LoadMenuFile() As Boolean

        Dim bError As Boolean = False
        Dim bLoadMenu As Boolean = True

        Try
            Dim appMnuGroups As AcadMenuGroups = AcadApp.MenuGroups
            Dim appMnuGroup As AcadMenuGroup
            Dim appMenuName As String = System.IO.Path.Combine(Application.StartupPath, m_subFolder, m_cuiName)

            'Bereits geladene PM+-Menügruppe entladen
            For Each appMnuGroup In appMnuGroups
                If appMnuGroup.Name = m_appName Then
                    ' The file name is compared case-insensitively. A PM+ group loaded from any
                    ' other file is unloaded so the new load does not clash with it.
                    If appMnuGroup.MenuFileName.ToUpper = appMenuName.ToUpper Then
                        'Menüdatei bereits geladen
                        bLoadMenu = False
                    Else
                        appMnuGroup.Unload()
                    End If
                End If
            Next

            ' When the matching file is already loaded, no load is attempted, and the result stays
            ' False.
            If bLoadMenu Then
                'Menüdatei im Anwendungsordner der PM+-Installation suchen
                If Not System.IO.File.Exists(appMenuName) Then
                    MessageBox.Show("Menüdatei: " & appMenuName & " nicht vorhanden! " &
                                    "Automatisches Laden der Menüdatei nicht möglich!",
                                    "Abbruch der Konfiguration!",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bError = True
                Else
                    AcadApp.MenuGroups.Load(appMenuName)
                End If
            End If

        Catch ex As Exception
            bError = True
        End Try

        Try
            ' Sets FILEDIA to 1 by typing the command into the drawing. This runs even after a
            ' load error, and its own failure is ignored and never changes the result.
            AcadDoc.SendCommand("filedia" & vbCr & "1" & vbCr)
        Catch ex As Exception
        End Try

        Return bError

    End Function

    ''' <summary>
    ''' Rebuilds the whole support path. Each entry is kept unless it is a folder holding both
    ''' PMplus.dll and PMplus.Data.dll, and the startup folder itself is always kept. Returns True
    ''' when anything throws.
    ''' </summary>
    Private Function AddSupportFolder() As Boolean

        Dim bError As Boolean = False

        Try
            Dim bAddFolder As Boolean = True
            Dim sPath As String = String.Empty
            Dim appPreferences As AcadPreferences = AcadDoc.Application.Preferences
            Dim supportPath As String = appPreferences.Files.SupportPath
            Dim snPPath As String = Application.StartupPath
            Dim paths() As String = supportPath.Split(";")

            For Each path As String In paths
                ' Matching ignores case, so "c:\app" and "C:\App" count as the same folder and no
                ' duplicate is added.
                If path.ToUpper = snPPath.ToUpper Then
                    'already in search path
                    'no need to add the folder
                    bAddFolder = False
                    sPath += ";" & path
                Else
                    'PM+-Dateien im bestehenden Suchpfad vorhanden?
                    Dim fileDll As String = System.IO.Path.Combine(path, "PMplus.dll")
                    Dim fileData As String = System.IO.Path.Combine(path, "PMplus.Data.dll")

                    ' An entry is dropped only when both files exist in it. A folder with just one
                    ' of them stays in the path.
                    If Not System.IO.File.Exists(fileDll) Or
                       Not System.IO.File.Exists(fileData) Then
                        'PM+-Dateien nicht vorhanden, Pfad beibehalten
                        sPath += ";" & path
                    End If
                End If
            Next

            'Wenn der Suchpfad weitergeführt werden soll
            ' The startup folder is appended at the end only when no entry already matched it.
            ' Example: "C:\A;D:\Old" becomes "C:\A;C:\App".
            If bAddFolder Then
                'wenn der Suchpfad noch nicht vorhanden ist, diesen ergänzen
                sPath = sPath.ToString + ";" + snPPath
            End If
            ' At this point sPath always starts with a semicolon and is never empty, because every
            ' kept entry and the appended folder carry a leading ";".
            sPath = sPath.Substring(1) 'das erste führende Semikolon entfernen

            'komplettes Suchpfad-Objekt an CAD übermitteln
            appPreferences.Files.SupportPath = sPath
        Catch ex As Exception
            bError = True
        End Try

        Return bError

    End Function

    Private Function AddTrustFolder() As Boolean

        Dim bError As Boolean = False

        Try
            Dim sTrusted As String
            Dim sTrustPath As String = Application.StartupPath
            Dim bAddFolder As Boolean = True
            sTrusted = AcadDoc.GetVariable("TRUSTEDPATHS")

            Dim paths() As String = sTrusted.Split(";")

            For Each path As String In paths
                If path.ToUpper = sTrustPath.ToUpper Then
                    'already in trusted paths
                    'no need to add the folder
                    bAddFolder = False
                End If
            Next

            If bAddFolder Then
                sTrusted = sTrusted + ";" + sTrustPath
                AcadDoc.SetVariable("TRUSTEDPATHS", sTrusted)
            End If
        Catch ex As Exception
            bError = True
        End Try

        Return bError

    End Function

    ''' <summary>
    ''' Enables Start while at least one option is checked. The return value carries no information.
    ''' </summary>
    Private Function EnabledStartButton() As Boolean

        If chkMenu.Checked = True Or
            chkSupport.Checked = True Then

            btnStart.Enabled = True
        Else
            btnStart.Enabled = False
        End If

        Return False 'immer auf "Nein" setzen

    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    Private Sub chkSupport_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSupport.CheckedChanged
        EnabledStartButton()
    End Sub

    Private Sub chkMenu_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkMenu.CheckedChanged
        EnabledStartButton()
    End Sub

    ''' <summary>
    ''' Returns False when the user declines the backup or the export file exists afterwards. It
    ''' returns True when the save dialog is cancelled, the name is empty, the file is missing or an
    ''' exception occurs, and in that last case the message is shown.
    ''' </summary>
    Private Function SaveCurrentConfig() As Boolean

        'Fehlermeldung (Ja/Nein) bei Abbruch
        Dim bError As Boolean = False

        Try
            'Backup: Dialog anzeigen, ob die aktuelle Konfiguration als Backup gesichert soll
            Dim res As DialogResult = MessageBox.Show(m_txtSaveMessage, m_txtSaveMsgTitle,
                                                      System.Windows.Forms.MessageBoxButtons.YesNo,
                                                      System.Windows.Forms.MessageBoxIcon.Question)

            If res = System.Windows.Forms.DialogResult.Yes Then
                'aktives Profil sichern
                Dim proMan As AcadPreferences = AcadDoc.Application.Preferences
                Dim sProfile As String = proMan.Profiles.ActiveProfile
                Dim fSave As New SaveFileDialog
                fSave.Title = m_txtSaveTitle
                fSave.Filter = m_txtSaveFilter
                Dim sName As String = sProfile
                ' Angle brackets are stripped for the proposed file name. For example, "<<Unnamed
                ' Profile>>" becomes "Unnamed Profile.arg".
                sName = sName.Replace("<", "")
                sName = sName.Replace(">", "")
                sName = sName.Trim
                fSave.FileName = sName & ".arg"

                Dim fDlgResult As DialogResult = fSave.ShowDialog()

                If fDlgResult <> DialogResult.OK Then
                    bError = True
                Else
                    If fSave.FileName = "" Then
                        bError = True
                    Else
                        proMan.Profiles.ExportProfile(sProfile, fSave.FileName)
                    End If

                    ' Success is judged by the file's existence, so a failed export that raises no
                    ' exception still counts as an error.
                    If Not System.IO.File.Exists(fSave.FileName) Then
                        bError = True 'Abbruch
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            bError = True
        End Try

        Return bError

    End Function

    ''' <summary>
    ''' A failed or cancelled backup stops the whole run. After that, the support step runs before
    ''' the menu step, and an error in either one keeps the form open.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        Dim bError As Boolean = False

        'Supportpfad erweitern
        If SaveCurrentConfig() = False Then

            If chkSupport.Checked = True Then
                bError = AddSupportFolder()
                If m_sAcadProdID >= 20 Then
                End If
            End If

            '(Cui-)Menüdatei laden und Dateidialog (FileDia) einschalten
            If chkMenu.Checked = True Then
                Dim mnErr As Boolean = LoadMenuFile()
                If mnErr = True Then _
                    bError = True
            End If

            ' The form closes only when every checked step returned False. Otherwise it stays open
            ' so the user can retry or cancel.
            If bError = False Then Me.Close()

        End If

    End Sub

End Class
