' Configures a running or newly started BricsCAD instance over COM from a small form: it can add
' the program's startup folder to the support search path and trusted paths, and load a menu file
' from that folder's Support subfolder. The caller sets the captions with InitConfigData and must
' fill AcadApp and AcadDoc through VbInitAcadObjects before the start button is used, because
' every configuration step reads them. A click on start first offers to export the active profile,
' runs only the checked steps, and closes the form only when none of them reported an error. Every
' Boolean function here returns True on error or cancel, not on success.
Imports System.IO
Imports System.Windows.Forms

Public Class frmMain

    Private m_language As String = "DE"
    '------------------------------------------------------------------------------
    '--- frmMain-Properties ---
    Private m_frmTitle As String = "BricsCAD-Konfiguration"
    ''' <summary>
    ''' The German captions are copied onto the controls by InitConfigData, and m_txtInfo labels
    ''' both the info label and the group box.
    ''' </summary>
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
    ''' LoadMenuFile compares menu group names with m_appName, and it builds the menu file path as
    ''' startup folder, m_subFolder, m_cuiName.
    ''' </summary>
    Private m_appName As String = "PM+"
    Private m_mnuName As String = "PMplus.mns"
    Private m_cuiName As String = "PMplus.cuix"
    Private m_subFolder As String = "Support"
    ''' <summary>
    ''' Because this is 25, the "&gt;= 20" test in btnStart_Click lets the trusted-path step run
    ''' whenever the support option is checked.
    ''' </summary>
    Private m_sAcadProdID As Integer = 25
    '------------------------------------------------------------------------------
    Public AcadApp As BricscadApp.AcadApplication
    Public AcadDoc As BricscadApp.AcadDocument
    '------------------------------------------------------------------------------
    Public Function InitConfigData() As Boolean
        Dim stdError As Boolean = False
        Try
            Me.Text = m_frmTitle
            Me.btnStart.Text = m_btnStart
            Me.btnCancel.Text = m_btnCancel
            Me.lblInfo.Text = m_txtInfo
            Me.lblWait.Text = m_txtWait
            Me.grpConfig.Text = m_txtInfo
            Me.chkSupport.Text = m_txtOptSupport
            Me.chkMenu.Text = m_txtOptMenu
        Catch ex As Exception
            stdError = True
        End Try
        Return stdError
    End Function

    ''' <summary>
    ''' Keeps an AcadApp that is already set. Otherwise it attaches to a running instance with
    ''' GetObject and, only if that throws and startAcad is True, creates a new one from the ProgID.
    ''' The result is True when no application was obtained or when making it visible or reading
    ''' ActiveDocument fails.
    ''' </summary>
    Public Function VbInitAcadObjects(ByVal startAcad As Boolean) As Boolean
        Dim stdError As Boolean = False
        Dim acadTyp As Type
        Try
            If IsNothing(AcadApp) Then
                AcadApp = CType(GetObject(, "BricscadApp.AcadApplication"), BricscadApp.AcadApplication)
            End If
        Catch ex As Exception
            ' With startAcad False, AcadApp stays Nothing here and the check below reports the
            ' error.
            If startAcad = True Then
                acadTyp = Type.GetTypeFromProgID("BricscadApp.AcadApplication")
                AcadApp = CType(Activator.CreateInstance(acadTyp, True), BricscadApp.AcadApplication)
                Dim sError As String = ex.Message.ToString()
            End If
        End Try

        If Not IsNothing(AcadApp) Then
            Try
                AcadApp.Visible = True
                AcadDoc = AcadApp.ActiveDocument
            Catch ex As Exception
                stdError = True
                Dim sError As String = ex.Message.ToString()
            End Try
        Else
            stdError = True
        End If

        Return stdError
    End Function

    ''' <summary>
    ''' A loaded group named m_appName from the same file is left alone (the path comparison ignores
    ''' case). A group with that name from a different file is unloaded, so that the file from the
    ''' Support folder replaces it.
    ''' </summary>
    Private Function LoadMenuFile() As Boolean
        Dim stdError As Boolean = False
        Dim loadCua As Boolean = True
        Try
            Dim acMnuGrps As BricscadApp.AcadMenuGroups = AcadApp.MenuGroups
            Dim acMnuGrp As BricscadApp.AcadMenuGroup
            Dim sCuaFile As String = Path.Combine(Application.StartupPath, m_subFolder, m_cuiName)

            For Each acMnuGrp In acMnuGrps
                If acMnuGrp.Name = m_appName Then
                    If acMnuGrp.MenuFileName.ToUpper() = sCuaFile.ToUpper() Then
                        loadCua = False
                    Else
                        Call acMnuGrp.Unload()
                    End If
                End If
            Next

            If loadCua = True Then
                ' A missing file is reported only when nothing matching is already loaded.
                If Not File.Exists(sCuaFile) Then
                    ' A missing file is reported and counts as an error.
                    MessageBox.Show("Menüdatei: " & sCuaFile & " nicht vorhanden! " &
                    "Automatisches Laden der Menüdatei nicht möglich!",
                    "Abbruch der Konfiguration!",
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    stdError = True
                Else
                    CType(AcadApp.MenuGroups, BricscadApp.IAcadMenuGroups).Load(sCuaFile)
                End If
            End If
        Catch ex As Exception
            stdError = True
        End Try

        ' FILEDIA is set back to 1 whether or not loading succeeded. It has its own Try, so a
        ' failure here leaves the result unchanged.
        Try
            AcadDoc.SendCommand("filedia" & vbCr & "1" & vbCr)
        Catch ex As Exception

        End Try

        Return stdError
    End Function

    ''' <summary>
    ''' Rebuilds SupportPath from its ';'-separated entries. An entry equal to the startup folder
    ''' (ignoring case) is kept and stops the append. Any other entry is dropped only when it holds
    ''' both PMplus.dll and PMplus.Data.dll. The startup folder is appended if it was absent.
    ''' Example: entries "C:\A" with both DLLs and "C:\B" become "C:\B;&lt;startup&gt;".
    ''' </summary>
    Private Function AddSupportFolder() As Boolean
        Dim stdError As Boolean = False

        Try
            Dim addPMFolder As Boolean = True
            Dim sSupportPath As String
            Dim sUpdateLine As String = String.Empty
            Dim sNewSupportPath As String
            Dim acadPreference As BricscadApp.AcadPreferences


            acadPreference = AcadDoc.Application.Preferences
            sSupportPath = acadPreference.Files.SupportPath
            sNewSupportPath = Application.StartupPath

            Dim sSuppPath() As String = sSupportPath.Split(";"c)
            Dim sSuppItem As String
            For Each sSuppItem In sSuppPath
                If sSuppItem.ToUpper() = sNewSupportPath.ToUpper() Then
                    addPMFolder = False
                    sUpdateLine = sUpdateLine & ";" & sSuppItem
                Else
                    Dim dll1 As String = Path.Combine(sSuppItem, "PMplus.dll")
                    Dim dll2 As String = Path.Combine(sSuppItem, "PMplus.Data.dll")
                    ' Or keeps the entry when either DLL is missing, so a folder with only one of
                    ' them stays.
                    If Not File.Exists(dll1) Or Not File.Exists(dll2) Then
                        sUpdateLine = sUpdateLine & ";" & sSuppItem
                    End If
                End If
            Next

            If addPMFolder Then sUpdateLine = sUpdateLine.ToString() & ";" & sNewSupportPath
            ' Every entry, the appended startup folder too, was prefixed with ';', so this drops
            ' the first one: entries A and B give ";A;B", then "A;B".
            sUpdateLine = sUpdateLine.Substring(1)

            acadPreference.Files.SupportPath = sUpdateLine

        Catch ex As Exception
            stdError = True
        End Try

        Return stdError
    End Function

    ''' <summary>
    ''' Unlike AddSupportFolder, existing TRUSTEDPATHS entries are never removed. The startup folder
    ''' is appended and written back only when no entry matches it (ignoring case), so repeated runs
    ''' add nothing.
    ''' </summary>
    Private Function AddTrustFolder() As Boolean
        Dim stdError As Boolean = False
        Try
            Dim sNewTrustFolder As String = Application.StartupPath
            Dim addPMFolder As Boolean = True
            Dim sTrustPaths As String = CType(AcadDoc.GetVariable("TRUSTEDPATHS"), String)
            Dim sSuppPath() As String = sTrustPaths.Split(";"c)
            For Each sSuppItem As String In sSuppPath
                If sSuppItem.ToUpper() = sNewTrustFolder.ToUpper() Then
                    addPMFolder = False
                End If
            Next

            If addPMFolder Then
                sTrustPaths = sTrustPaths & ";" & sNewTrustFolder
                AcadDoc.SetVariable("TRUSTEDPATHS", sTrustPaths)
            End If

        Catch ex As Exception
            stdError = True
        End Try

        Return stdError

    End Function

    ''' <summary>
    ''' Keeps start enabled only while at least one option is checked, and returns False in every
    ''' case.
    ''' </summary>
    Private Function EnabledStartButton() As Boolean
        If chkMenu.Checked Or chkSupport.Checked Then
            btnStart.Enabled = True
        Else
            btnStart.Enabled = False
        End If
        Return False
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub chkSupport_CheckedChanged(sender As Object, e As EventArgs) Handles chkSupport.CheckedChanged
        Me.EnabledStartButton()
    End Sub

    Private Sub chkMenu_CheckedChanged(sender As Object, e As EventArgs) Handles chkMenu.CheckedChanged
        Me.EnabledStartButton()
    End Sub

    ''' <summary>
    ''' Returns True to stop the configuration. Answering No goes on without a backup. Answering Yes
    ''' proposes the active profile name without angle brackets, so "&lt;Default&gt;" becomes
    ''' "Default.arg".
    ''' </summary>
    Private Function SaveCurrentConfig() As Boolean
        Dim cancelProcedure As Boolean = False
        Try
            Dim dResult As DialogResult = MessageBox.Show(m_txtSaveMessage, m_txtSaveMsgTitle,
                                                          MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dResult = DialogResult.Yes Then
                Dim acadPreference As BricscadApp.AcadPreferences = AcadDoc.Application.Preferences
                Dim sProfile As String = acadPreference.Profiles.ActiveProfile
                Dim saveDlg As New SaveFileDialog With {.Title = m_txtSaveTitle}
                saveDlg.Filter = m_txtSaveFilter
                Dim profName As String = sProfile
                profName = profName.Replace("<", "")
                profName = profName.Replace(">", "")
                profName = profName.Trim()
                saveDlg.FileName = profName & ".arg"
                Dim dResultSave As DialogResult = saveDlg.ShowDialog()

                ' A cancelled dialog, an empty file name, or a file that still does not exist
                ' after the export all cancel.
                If dResultSave = DialogResult.OK Then
                    If saveDlg.FileName = "" Then
                        cancelProcedure = True
                    Else
                        acadPreference.Profiles.ExportProfile(sProfile, saveDlg.FileName)
                    End If
                    If Not File.Exists(saveDlg.FileName) Then
                        cancelProcedure = True
                    End If
                Else
                    cancelProcedure = True
                End If
            End If
        Catch ex As Exception
            ' Any COM or dialog exception is shown to the user and also cancels.
            MsgBox(ex.Message)
            cancelProcedure = True
        End Try
        Return cancelProcedure
    End Function

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        Dim cancelProcedure As Boolean = False

        ' Nothing is changed unless the profile question was declined or the export succeeded.
        If Not Me.SaveCurrentConfig() Then
            If chkSupport.Checked Then
                cancelProcedure = Me.AddSupportFolder()
                ' AddTrustFolder is written first and Or does not short-circuit, so it runs even
                ' after a failed support step, and an error from either step is kept.
                If m_sAcadProdID >= 20 Then cancelProcedure = Me.AddTrustFolder() Or cancelProcedure
            End If
            If chkMenu.Checked Then
                Dim stdError As Boolean = Me.LoadMenuFile()
                If stdError Then cancelProcedure = True
            End If
            ' On any error the form stays open so the user can retry; each step is written to be
            ' safe to repeat.
            If Not cancelProcedure Then Me.Close()
        End If
    End Sub

End Class
