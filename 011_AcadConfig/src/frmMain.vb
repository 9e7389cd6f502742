' Shows a small configuration form that attaches to a running BricsCAD instance over COM and
' applies the options ticked by the user. InitConfigData and VbInitAcadObjects fill the form texts
' and set AcadApp and AcadDoc; the later steps use those two objects, so VbInitAcadObjects must
' have run first. On Start, the form asks for a profile backup. It then optionally extends the
' support and trusted paths with the program's startup folder and loads the menu file. All
' functions return False on success and True on error.
Imports System.IO
Imports BricscadApp

Public Class frmMain
    Private m_language As String = "DE"
    ''' <summary>
    ''' German user-interface texts. InitConfigData copies them onto the form's controls.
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
    ''' m_appName is the menu group name searched for in LoadMenuFile. The file loaded is built from
    ''' the startup folder, then m_subFolder, then m_cuiName.
    ''' </summary>
    Private m_appName As String = "PM+"
    Private m_mnuName As String = "PMplus.mns"
    Private m_cuiName As String = "PMplus.cuix"
    Private m_subFolder As String = "Support"
    ''' <summary>
    ''' btnStart_Click compares this with 20. With 24, the trusted-path step runs whenever the
    ''' support option is ticked.
    ''' </summary>
    Private m_sAcadProdID As Integer = 24   '22=A2022 ... 23=A2023 ... 24=A2024 ...

    ' -------------------------------------------------------
    ' BricsCAD-Objekte
    Public AcadApp As BricscadApp.AcadApplication
    ''' <summary>
    ''' Set by VbInitAcadObjects. SendCommand, the preferences and the system variables are all
    ''' reached through it, so it must not be Nothing when Start is clicked.
    ''' </summary>
    Public AcadDoc As BricscadApp.AcadDocument

    ''' <summary>
    ''' Returns True only if setting one of the control texts throws an exception.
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
    ''' Initialisiert die BricsCAD-Objekte
    ''' </summary>
    Public Function VbInitAcadObjects(startAcad As Boolean) As Boolean
        ' Wird die aktuelle BricsCAD-Instanz nicht gefunden, wird nur bei 'startAcad' eine neue Instanz gestartet
        VbInitAcadObjects = False
        ' BricsCAD-Objekt ermitteln/erzeugen
        Try
            ' An instance that is already attached is reused, so repeated calls do not search for
            ' BricsCAD again.
            If IsNothing(AcadApp) Then
                AcadApp = CType(GetObject(, "BricscadApp.AcadApplication"), BricscadApp.AcadApplication)
            End If

        Catch ex As Exception
            ' BricsCAD-Objekt erzeugen ... (langsam)
            If startAcad Then
                ' Reached only when GetObject fails to find a running instance. A new instance is
                ' created only if startAcad is True; otherwise AcadApp stays Nothing.
                Dim nType As Type = System.Type.GetTypeFromProgID("BricscadApp.AcadApplication")
                AcadApp = Activator.CreateInstance(nType, True)
                Dim strMsg As String = ex.Message.ToString
            End If
        End Try
        ' OK?
        If Not IsNothing(AcadApp) Then
            Try
                ' Sichtbar machen
                AcadApp.Visible = True
                ' Even when AcadApp is set, failing to make it visible or to read the active
                ' document still returns True.
                AcadDoc = AcadApp.ActiveDocument
            Catch ex As Exception
                VbInitAcadObjects = True
                Dim strMsg As String = ex.Message.ToString
            End Try
        Else
            ' No instance was found and none was started, for example because startAcad was False.
            VbInitAcadObjects = True
        End If
    End Function

    ''' <summary>
    ''' Menügruppe laden
    ''' -> einfach aufrufen, wenn Menü nicht vorhanden ist, Menü laden,
    '''    ansonsten nur wenn Menü entladen und aktuelle Datei neu laden
    ''' </summary>
    Private Function LoadMenuFile() As Boolean
        LoadMenuFile = False
        ' Stays True unless a group named m_appName already points at exactly the expected file.
        Dim bLoadFile As Boolean = True
        Try
            ' intern
            Dim acMenuGroups As AcadMenuGroups = AcadApp.MenuGroups
            ' aktuell geladene PM+-CUI-Datei (etwaige alte Datei aus Installations-Verzeichnis entfernen)
            Dim strCUIFile As String = Path.Combine(Application.StartupPath, m_subFolder, m_cuiName)
            ' prüfen, ob aktuelle Datei geladen wurde
            For Each grp As AcadMenuGroup In acMenuGroups
                If grp.Name = m_appName Then
                    ' Full paths are compared case-insensitively. A group with the same name but a
                    ' different file is unloaded, so the current file can replace it.
                    If grp.MenuFileName.ToUpper = strCUIFile.ToUpper Then
                        bLoadFile = False
                    Else
                        grp.Unload()
                    End If
                End If
            Next

            ' Datei laden
            If bLoadFile Then
                ' A missing file is reported in a message box and counts as an error. No load is
                ' attempted.
                If Not File.Exists(strCUIFile) Then
                    MessageBox.Show("Menüdatei: " & strCUIFile & " nicht vorhanden! Automatisches Laden der Menüdatei nicht möglich!",
                                    "Abbruch der Konfiguration!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    LoadMenuFile = True
                Else
                    AcadApp.MenuGroups.Load(strCUIFile)
                End If
            End If
        Catch ex As Exception
            LoadMenuFile = True
        End Try

        ' filedia auf 1 setzen (es können notwendige Daten nicht gefunden werden!)
        ' (Bug in BricsCAD 21.1 -> Absturz, wenn Script aufgerufen wird und filedia=0 ist)
        Try
            ' FILEDIA is set to 1 after every load attempt, whatever its result. Failures here are
            ' swallowed and do not change the return value.
            AcadDoc.SendCommand("filedia" & vbCr & "1" & vbCr)
        Catch ex As Exception

        End Try


    End Function

    ''' <summary>
    ''' Rebuilds the semicolon-separated support path. It drops folders that hold both program DLLs,
    ''' keeps every other folder in order, and appends the startup folder if it is not already
    ''' listed.
    ''' </summary>
    Private Function AddSupportFolder() As Boolean
        AddSupportFolder = False

        Try
            Dim bPathExist As Boolean = True
            Dim newPath As String = String.Empty
            Dim Str As String
            ' CSV -> Alle einsammeln
            Dim acPref As AcadPreferences = AcadDoc.Application.Preferences
            Dim oldPaths As String = acPref.Files.SupportPath
            Str = Application.StartupPath
            For Each acFolder As String In oldPaths.Split(";"c)
                ' A case-insensitive match with the startup folder is kept. It also marks the
                ' folder as present, so it is not appended a second time.
                If acFolder.ToUpper = Str.ToUpper Then
                    bPathExist = False
                    newPath = newPath & ";" & acFolder
                Else
                    ' wenn der alte Support-Ordner gelöscht wurde
                    Dim bFileExist As String = Path.Combine(acFolder, "PMplus.dll")
                    Dim bDataExist As String = Path.Combine(acFolder, "PMplus.Data.dll")
                    ' A folder is kept if either DLL is missing. For example, a folder holding
                    ' both PMplus.dll and PMplus.Data.dll is removed, while one holding only
                    ' PMplus.dll stays.
                    If File.Exists(bFileExist) = False Or File.Exists(bDataExist) = False Then
                        newPath = newPath & ";" & acFolder
                    End If
                End If
            Next
            ' fehlenden Programmpfad hinzufügen
            If bPathExist = True Then
                newPath = newPath.ToString & ";" & Str
            End If

            ' newPath is built with a separator in front of every folder, the appended program
            ' folder too, so the first character is dropped. For example, "C:\A;C:\B" becomes
            ' ";C:\A;C:\B" and then "C:\A;C:\B".
            newPath = newPath.Substring(1)
            ' Writing the path back replaces the whole setting in one assignment.
            acPref.Files.SupportPath = newPath
        Catch ex As Exception
            AddSupportFolder = True
        End Try
    End Function

    Private Function AddTrustFolder() As Boolean
        AddTrustFolder = False

        Try
            Dim addFolder As String = Application.StartupPath
            Dim bPathExist As Boolean = True
            ' TRUSTEDPATHS is read as one semicolon-separated string and compared entry by entry,
            ' ignoring case.
            Dim trustVar As String = CStr(AcadDoc.GetVariable("TRUSTEDPATHS"))
            For Each strFolder As String In trustVar.Split(";"c)
                If strFolder.ToUpper = addFolder.ToUpper Then
                    bPathExist = False
                End If
            Next
            If bPathExist Then    'Pfad noch nicht vorhanden
                ' The startup folder is appended only when no entry matched. Existing entries are
                ' left untouched.
                trustVar = trustVar & ";" & addFolder
                AcadDoc.SetVariable("TRUSTEDPATHS", trustVar)
            End If
        Catch ex As Exception
            AddTrustFolder = True
        End Try
    End Function

    ''' <summary>
    ''' The Start button is enabled only while at least one option is ticked. The return value is
    ''' always False.
    ''' </summary>
    Private Function EnabledStartButton() As Boolean
        If chkMenu.Checked Or chkSupport.Checked Then
            btnStart.Enabled = True
        Else
            btnStart.Enabled = False
        End If
        EnabledStartButton = False
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub chkSupport_CheckedChanged(sender As Object, e As EventArgs) Handles chkSupport.CheckedChanged
        EnabledStartButton()
    End Sub

    Private Sub chkMenu_CheckedChanged(sender As Object, e As EventArgs) Handles chkMenu.CheckedChanged
        EnabledStartButton()
    End Sub

    ''' <summary>
    ''' Answering No returns False, so Start continues without a backup. A cancelled dialog, an
    ''' export that leaves no file, or an exception returns True, and that stops btnStart_Click.
    ''' </summary>
    Private Function SaveCurrentConfig() As Boolean
        SaveCurrentConfig = False
        ' Aktuelle Konfiguration als Backup speichern
        Try
            If MessageBox.Show(m_txtSaveMessage, m_txtSaveMsgTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Aktuelle Konfiguration als Backup speichern
                Dim acPref As AcadPreferences = AcadDoc.Application.Preferences
                ' Aktuelles Profil
                Dim activePrf As String = acPref.Profiles.ActiveProfile
                Dim SFD As New SaveFileDialog
                SFD.Title = m_txtSaveTitle
                SFD.Filter = m_txtSaveFilter
                ' Angle brackets are removed and the name trimmed to suggest a file name. For
                ' example, "<<Default>>" becomes "Default.arg".
                Dim strFileName As String = activePrf
                strFileName = strFileName.Replace("<", "")
                strFileName = strFileName.Replace(">", "")
                strFileName = strFileName.Trim
                SFD.FileName = strFileName & ".arg"
                If SFD.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    If SFD.FileName = "" Then
                        SaveCurrentConfig = True       ' -> Fehler
                    Else
                        acPref.Profiles.ExportProfile(activePrf, SFD.FileName)
                    End If
                    ' The export counts as successful only if the chosen file exists afterwards.
                    If Not File.Exists(SFD.FileName) Then
                        SaveCurrentConfig = True
                    End If
                Else
                    SaveCurrentConfig = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            SaveCurrentConfig = True
        End Try
    End Function

    ''' <summary>
    ''' If the backup step fails, nothing is configured. Otherwise the ticked steps run, and any
    ''' error keeps the form open so the user can retry.
    ''' </summary>
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        Dim bError As Boolean = False

        ' Aktuelle Konfiguration als Backup speichern
        If SaveCurrentConfig() Then
            ' nicht fortsetzen
        Else
            ' Ausgewählte Konfigurationen durchführen
            If chkSupport.Checked Then
                ' This plain assignment sets bError first. The following steps can only switch it
                ' to True, never back to False.
                bError = AddSupportFolder()
                ' ab BricsCAD 2020 raus -> TRUSTEDPATHS
                If m_sAcadProdID >= 20 Then
                    If AddTrustFolder() Then
                        bError = True
                    End If
                End If
            End If

            If chkMenu.Checked Then
                If LoadMenuFile() Then
                    bError = True
                End If
            End If
            ' Beenden, wenn kein Fehler auftrat
            If Not bError Then
                ' The form closes only when every selected step reported success.
                Me.Close()
            End If
        End If

    End Sub

End Class
