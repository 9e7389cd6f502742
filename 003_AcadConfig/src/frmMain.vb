' Configures a running or newly started AutoCAD instance through its COM interop objects for PM+.
' It extends the support search path and TRUSTEDPATHS with the program's startup folder and loads
' the PM+ customization file. VbInitAcadObjects must set AcadApp and AcadDoc before the Start
' button is pressed, because every configuration step reads them. The Start button first offers to
' export the active profile, and the checked steps run only when that step reports no error. Each
' function returns True on failure, and the form closes only if no step failed.
#Region "Imports"
Imports System
Imports System.IO
#End Region

Public Class frmMain

#Region "Class-variables"

    '''<summary>Sprache des Anwendungsprogrammes</summary>
    Private m_language As String = "DE"

    Private m_frmTitle As String = "AutoCAD-Konfiguration"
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

    Private m_appName As String = "PM+"
    Private m_mnuName As String = "PMplus.mns"
    Private m_cuiName As String = "PMplus.cuix"
    Private m_subFolder As String = "Support"
    ''' <summary>
    ''' Product number appended to the ProgID, giving "AutoCAD.Application.22". btnStart_Click also
    ''' compares it with 20 to decide whether TRUSTEDPATHS is updated.
    ''' </summary>
    Private m_sAcadProdID As Integer = 22

    ''' <summary>
    ''' Set by VbInitAcadObjects and read by the menu, path and profile functions. AcadDoc is the
    ''' document that was active when the objects were initialized.
    ''' </summary>
    Public AcadApp As Autodesk.AutoCAD.Interop.AcadApplication
    Public AcadDoc As Autodesk.AutoCAD.Interop.AcadDocument

#End Region

#Region "Public functions"

    ''' <summary>
    ''' Initialisiert die Konfigurationsdaten
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function InitConfigData() As Boolean

        Dim bError As Boolean = False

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

            bError = True

        End Try

        ' Returns True if any caption assignment threw, following the same error-flag convention
        ' as the other functions.
        Return bError

    End Function

    ''' <summary>
    ''' Funktion zur Initialisierung der Objekte der AutoCAD-Applikation
    ''' </summary>
    ''' <param name="startAcad"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function VbInitAcadObjects(ByVal startAcad As Boolean) As Boolean

        Dim bError As Boolean = False

        Try

            ' An existing AcadApp is kept, so repeated calls do not attach again. GetObject
            ' without a path attaches to an instance that is already running and throws when none
            ' is running.
            If IsNothing(AcadApp) Then

                AcadApp = GetObject(, "Autocad.Application." & CStr(m_sAcadProdID))

            End If

        Catch ex As Exception

            ' Without startAcad, the failed attach leaves AcadApp as Nothing, which makes the
            ' function return True below.
            If startAcad Then

                Dim jobType As Type = Type.GetTypeFromProgID("AutoCAD.Application." + m_sAcadProdID.ToString())
                AcadApp = Activator.CreateInstance(jobType, True)
                Dim sErr As String = ex.Message.ToString

            End If

        End Try

        If Not IsNothing(AcadApp) Then

            Try

                ' The instance is made visible and its active document is captured. If this
                ' throws, the function reports an error.
                AcadApp.Visible = True
                AcadDoc = AcadApp.ActiveDocument

            Catch ex As Exception

                bError = True
                Dim nRdcError As String = ex.Message.ToString

            End Try

        Else

            bError = True

        End If

        Return bError

    End Function

    ''' <summary>
    ''' Lädt die Menüdatei
    ''' </summary>
    Private Function LoadMenuFile() As Boolean

        Dim bError As Boolean = False
        Dim bLoadGroup As Boolean = True

        Try

            Dim oMenuGroups As Autodesk.AutoCAD.Interop.AcadMenuGroups
            oMenuGroups = AcadApp.MenuGroups

            Dim sCustomMenuFile As String
            ' The expected file is Support\PMplus.cuix beneath the folder the program was started
            ' from.
            sCustomMenuFile = Path.Combine(Application.StartupPath, m_subFolder, m_cuiName)

            Dim tmpMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
            For Each tmpMenuGroup In oMenuGroups

                ' A PM+ group loaded from the same file, compared case-insensitively, is left in
                ' place and not reloaded. A PM+ group loaded from any other file is unloaded so
                ' that the expected file can replace it.
                If tmpMenuGroup.Name = m_appName Then

                    If tmpMenuGroup.MenuFileName.ToUpper() = sCustomMenuFile.ToUpper() Then

                        bLoadGroup = False

                    Else

                        tmpMenuGroup.Unload()

                    End If

                End If

            Next

            If bLoadGroup Then

                ' A missing menu file is reported by a message box, and the function returns True.
                If Not File.Exists(sCustomMenuFile) Then

                    MessageBox.Show("Menüdatei: " & sCustomMenuFile & " nicht vorhanden! Automatisches Laden der Menüdatei nicht möglich!", "Abbruch der Konfiguration!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bError = True

                Else

                    AcadApp.MenuGroups.Load(sCustomMenuFile)

                End If

            End If

        Catch ex As Exception

            bError = True

        End Try

        Try
            ' Runs even when loading failed, setting FILEDIA to 1 so AutoCAD shows file dialogs.
            ' Any failure here is ignored and does not change the result.
            AcadDoc.SendCommand("filedia" & vbCr & "1" & vbCr)
        Catch ex As Exception

        End Try

        Return bError

    End Function

    ''' <summary>
    ''' Hängt den Suchpfad hinzu
    ''' </summary>
    Private Function AddSupportFolder() As Boolean

        Dim bError As Boolean = False

        Try

            Dim bAddPath As Boolean = True
            Dim sPath As String = String.Empty
            Dim oPrefs As Autodesk.AutoCAD.Interop.AcadPreferences = AcadDoc.Application.Preferences

            Dim sSupportPath As String
            sSupportPath = oPrefs.Files.SupportPath

            Dim sAddPath As String
            sAddPath = Application.StartupPath

            ' Rebuilds the path list entry by entry. The startup folder is kept where it stands.
            ' Any other entry that holds both PMplus.dll and PMplus.Data.dll is dropped, so
            ' another folder containing the PM+ assemblies is removed while the remaining entries
            ' keep their order.
            For Each Item As String In sSupportPath.Split(";")

                If Item.ToUpper() = sAddPath.ToUpper() Then

                    bAddPath = False
                    sPath += ";" + Item

                Else

                    Dim sFileName As String
                    sFileName = Path.Combine(Item, "PMplus.dll")
                    Dim sFileNameData As String
                    sFileNameData = Path.Combine(Item, "PMplus.Data.dll")

                    If Not File.Exists(sFileName) Or Not File.Exists(sFileNameData) Then

                        sPath += ";" + Item

                    End If

                End If

            Next

            ' The startup folder is appended at the end only when it was not already listed.
            If bAddPath Then
                sPath = sPath.ToString() + ";" + sAddPath
            End If

            ' Every entry, the appended startup folder too, was prefixed with ";", so this drops
            ' the leading separator.
            sPath = sPath.Substring(1)

            oPrefs.Files.SupportPath = sPath

        Catch ex As Exception

            bError = True

        End Try

        Return bError

    End Function

    Private Function AddTrustFolder() As Boolean
        Dim bError As Boolean = False

        Try
            Dim sAddPath As String = Application.StartupPath

            Dim bAddPath As Boolean = True
            ' TRUSTEDPATHS is a semicolon-separated list, checked case-insensitively. The variable
            ' is written only when the startup folder is missing, so repeated runs add it once.
            Dim sPath As String = AcadDoc.GetVariable("TRUSTEDPATHS")

            For Each item As String In sPath.Split(";")
                If item.ToUpper() = sAddPath.ToUpper() Then
                    bAddPath = False
                End If
            Next

            If bAddPath Then
                sPath = sPath + ";" + sAddPath
                AcadDoc.SetVariable("TRUSTEDPATHS", sPath)
            End If
        Catch ex As Exception
            bError = True

        End Try

        Return bError

    End Function

#End Region

#Region "Private functions"

    ''' <summary>
    ''' Checktet ob mind. 1 Konfig-Modul aktiv ist, so ja wird der Start-Button aktiviert
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function EnabledStartButton() As Boolean

        ' The Start button stays disabled unless at least one configuration option is checked.
        If chkMenu.Checked Or chkSupport.Checked Then
            btnStart.Enabled = True
        Else
            btnStart.Enabled = False
        End If

        Return False

    End Function

    ''' <summary>
    ''' Cancel-Button Launcher
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Close()

    End Sub

    ''' <summary>
    ''' Support-Path geändert
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkSupport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSupport.CheckedChanged
        EnabledStartButton()

    End Sub

    ''' <summary>
    ''' Menü-Checkbox geändert
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkMenu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMenu.CheckedChanged
        EnabledStartButton()
    End Sub

    ''' <summary>
    ''' Sichern des aktuellen AutoCAD-Profils
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SaveCurrentConfig() As Boolean

        Dim bError As Boolean = False

        Try

            Dim dlgRc As DialogResult
            ' Answering No returns False, so btnStart_Click goes on with the configuration without
            ' exporting the profile.
            dlgRc = MessageBox.Show(m_txtSaveMessage, m_txtSaveMsgTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If dlgRc = DialogResult.Yes Then

                Dim oPrefs As Autodesk.AutoCAD.Interop.AcadPreferences = AcadDoc.Application.Preferences

                Dim sActiveProfile As String
                sActiveProfile = oPrefs.Profiles.ActiveProfile

                Dim dlgSaveCfg As New SaveFileDialog
                dlgSaveCfg.Title = m_txtSaveTitle
                dlgSaveCfg.Filter = m_txtSaveFilter

                Dim sFileName As String
                ' The suggested file name is the active profile name without angle brackets and
                ' surrounding spaces. A profile named "<Default>" is offered as "Default.arg".
                sFileName = sActiveProfile
                sFileName = sFileName.Replace("<", "")
                sFileName = sFileName.Replace(">", "")
                sFileName = sFileName.Trim()
                dlgSaveCfg.FileName = sFileName & ".arg"

                Dim dlgRcSave As DialogResult = dlgSaveCfg.ShowDialog

                If dlgRcSave = DialogResult.OK Then

                    If dlgSaveCfg.FileName = "" Then

                        bError = True

                    Else

                        oPrefs.Profiles.ExportProfile(sActiveProfile, dlgSaveCfg.FileName)

                    End If

                    ' The export is confirmed by checking that the file now exists. A missing file
                    ' counts as an error.
                    If Not File.Exists(dlgSaveCfg.FileName) Then bError = True

                Else

                    ' Cancelling the save dialog reports an error, which makes btnStart_Click skip
                    ' every configuration step.
                    bError = True

                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

            bError = True

        End Try

        Return bError

    End Function

    ''' <summary>
    ''' Launched die Konfiguration (Suchpfad, Menüdatei)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        Dim bError As Boolean = False

        ' A True result from SaveCurrentConfig stops the whole run and leaves the form open. This
        ' happens when the save dialog is cancelled, the exported file is missing, or an exception
        ' occurs.
        If Not SaveCurrentConfig() Then

            If chkSupport.Checked Then

                ' The support-path result sets bError, and the trust-folder result can only add an
                ' error, never clear one. With the product number 22, the trust step always runs
                ' when this option is checked.
                bError = AddSupportFolder()

                If m_sAcadProdID >= 20 Then
                    If AddTrustFolder() Then bError = True
                End If

            End If

            If chkMenu.Checked Then

                ' Any failure while loading the menu also marks the run as failed, even if the
                ' path steps succeeded.
                Dim bLoadMnu As Boolean = LoadMenuFile()

                If bLoadMnu Then bError = True

            End If

            ' The form closes only when every checked step succeeded. It stays open after any
            ' failure.
            If Not bError Then

                Me.Close()

            End If


        End If

    End Sub

#End Region

End Class
