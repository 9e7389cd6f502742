' Offers two AutoCAD setup steps behind check boxes: adding the program folder to AutoCAD's
' support search path, and loading the PM+ customization file through the command line. Main calls
' InitConfigData to set the German captions, then VbInitAcadObjects to fill AcadApp and AcadDoc,
' which both setup steps use once the start button is pressed. The check box handlers enable the
' start button while at least one box is ticked. Each setup function returns True on failure, and
' the form stays open while any selected step failed.
Option Explicit On
Option Strict On

Imports System.Windows
Imports System.Windows.Forms
Imports System.Security
Imports System.Security.Permissions
Imports Microsoft.Win32


Imports Autodesk
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Public Class frmMain
    Private m_language As String = "DE"
    Private m_frmTitle As String = "AutoCAD-Konfiguration"
    Private m_btnStart As String = "Konfiguration ausführen"
    Private m_txtOptSupport As String = "Suchpfad für Support-Dateien um PM+-Ordner erweitern"
    Private m_txtOptMenu As String = "PM+-Menüdatei laden"
    Private m_btnCancel As String = "Beenden"
    Private m_txtInfo As String = "Folgende Konfigurationen werden ausgeführt"
    Private m_txtWait As String = "Bitte warten ..."
    ''' <summary>
    ''' LoadMenuFile matches m_appName against the names of loaded menu groups; m_subFolder and
    ''' m_cuiName locate the file to load beneath the executable's folder.
    ''' </summary>
    Private m_appName As String = "PM+"
    Private m_mnuName As String = "PMplus.mns"
    Private m_cuiName As String = "PMplus.cuix"
    Private m_subFolder As String = "Support"
    ''' <summary>
    ''' ProgID used to create a new AutoCAD instance when none is running.
    ''' </summary>
    Private m_sAcadProdID As String = "AutoCAD.Application.18"
    ''' <summary>
    ''' Public so Main can test for a missing AutoCAD; both fields stay Nothing until
    ''' VbInitAcadObjects succeeds.
    ''' </summary>
    Public AcadApp As Autodesk.AutoCAD.Interop.AcadApplication
    Public AcadDoc As Autodesk.AutoCAD.Interop.AcadDocument

    Public Function InitConfigData() As Boolean
        Dim err As Boolean = False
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
            err = True
        End Try
       
        Return err
    End Function

    ''' <summary>
    ''' GetObject attaches to a running AutoCAD and throws when none is registered; only then, and
    ''' only when startAcad is True, is a new instance created from the ProgID. Returns True when no
    ''' application or no active document could be obtained.
    ''' </summary>
    Public Function VbInitAcadObjects(ByVal startAcad As Boolean) As Boolean
        Dim err As Boolean = False
        Try
            If IsNothing(Me.AcadApp) Then
                Me.AcadApp = CType(GetObject(Nothing, "Autocad.Application.18"), Autodesk.AutoCAD.Interop.AcadApplication)
            End If
        Catch ex As Exception
            If startAcad Then
                Dim acadproducttype As Type = Type.GetTypeFromProgID(Me.m_sAcadProdID)
                Me.AcadApp = CType(System.Activator.CreateInstance(acadproducttype, True), Autodesk.AutoCAD.Interop.AcadApplication)
                Dim errMsg As String = ex.Message.ToString
            End If
        End Try
        If Not IsNothing(AcadApp) Then
            Try
                ' Making the application visible lets a newly created instance appear on screen.
                AcadApp.Visible = True
                AcadDoc = AcadApp.ActiveDocument
            Catch ex As Exception
                err = True
                Dim errMsg As String = ex.Message.ToString
            End Try
        Else
            err = True
        End If
        Return err
    End Function

    ''' <summary>
    ''' Loads the customization file only when no menu group named m_appName exists. If one exists
    ''' and the user chooses to remove it, it is unloaded but not reloaded in the same run, and the
    ''' user is told to start the configuration again. Returns True when the file is missing or any
    ''' exception occurs.
    ''' </summary>
    Private Function LoadMenuFile() As Boolean
        Dim err As Boolean = False
        Dim NotLoaded As Boolean = True
        Try
            Dim acm As Autodesk.AutoCAD.Interop.AcadMenuGroup
            Dim acmg As Autodesk.AutoCAD.Interop.AcadMenuGroups = AcadApp.MenuGroups

            For Each acm In acmg
                If acm.Name = Me.m_appName Then
                    NotLoaded = False
                    Dim answer As DialogResult
                    answer = MessageBox.Show("Menü '" + Me.m_appName + "' bereits vorhanden!" + vbNewLine + "Vorhandenes Menü entfernen?", _
                                             "Menüs prüfen", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If answer = DialogResult.Yes Then
                        acm.Unload()
                        MessageBox.Show("Um das aktuelle " + Me.m_appName + "-Menü zu laden, müssen Sie die Konfiguration erneut starten!", _
                                        "Menü laden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Next

            If NotLoaded Then
                ' aktuelle Menüdatei in aktuellem AutoCAD laden!
                Dim menuFile As String = System.IO.Path.Combine(Application.StartupPath, Me.m_subFolder, Me.m_cuiName)
                If Not System.IO.File.Exists(menuFile) Then
                    ' Menüdatei nicht vorhanden, Abbruch...!
                    MessageBox.Show("Menüdatei: " + menuFile + " nicht vorhanden! Automatisches Laden der Menüdatei nicht möglich!", _
                                      "Abbruch der Konfiguration!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    err = True
                Else
                    ' The path is quoted so that spaces in it do not end the command-line input
                    ' early.
                    Dim menuPath As String = """" + menuFile + """"
                    ' Setting FILEDIA to 0 makes _menuload read the file name from the command
                    ' line instead of opening a file dialog; the next command restores it to 1.
                    AcadDoc.SendCommand("filedia" & vbCr & "0" & vbCr)
                    AcadDoc.SendCommand("_menuload" & vbCr & menuPath & vbCr)
                    AcadDoc.SendCommand("filedia" & vbCr & "1" & vbCr)
                End If
            End If
        Catch ex As Exception
            err = True
        End Try
        ' FILEDIA is restored again in its own Try so the dialog setting is reset even when an
        ' exception skipped the restore above; a failure here is ignored.
        Try
            AcadDoc.SendCommand("filedia" & vbCr & "1" & vbCr)
        Catch ex As Exception
        End Try
        Return err
    End Function

    Private Function AddSupportFolder() As Boolean
        Dim err As Boolean = False
        Try
            Dim paths As AcadPreferences = AcadDoc.Application.Preferences
            Dim supportPathFiles As String = paths.Files.SupportPath
            Dim startupPath As String = Application.StartupPath
            ' Appends the program folder itself, not its Support subfolder, unless the list
            ' already holds it (compared case-insensitively).
            Dim alreadyListed As Boolean = False
            For Each p As String In supportPathFiles.Split(";"c)
                ' Each semicolon-separated entry is compared after upper-casing only, so "C:\App\"
                ' and "C:\App" count as different entries.
                If p.ToUpper() = startupPath.ToUpper() Then alreadyListed = True
            Next
            Dim allSupportPath As String = supportPathFiles.ToString + ";" + startupPath
            If Not alreadyListed Then paths.Files.SupportPath = allSupportPath
        Catch ex As Exception
            err = True
        End Try
        Return err
    End Function

    ''' <summary>
    ''' Enables the start button when at least one option is ticked; the return value is always
    ''' False and callers discard it.
    ''' </summary>
    Private Function EnabledStartButton() As Boolean
        If chkMenu.Checked = True Or chkSupport.Checked = True Then
            btnStart.Enabled = True
        Else
            btnStart.Enabled = False
        End If
        Return False
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub chkSupport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSupport.CheckedChanged
        EnabledStartButton()
    End Sub

    Private Sub chkMenu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMenu.CheckedChanged
        EnabledStartButton()
    End Sub

    ''' <summary>
    ''' Runs the support-path step before the menu step. A menu failure sets err, but a menu success
    ''' does not clear an earlier support failure. The form therefore closes only when every
    ''' selected step succeeded, and otherwise stays open for another attempt.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Dim err As Boolean = False
        If chkSupport.Checked = True Then
            err = AddSupportFolder()
        End If
        If chkMenu.Checked = True Then
            Dim resLoadMnu As Boolean = LoadMenuFile()
            If resLoadMnu = True Then
                err = True
            End If
        End If
        If err = False Then
            Close()
        End If
    End Sub

End Class
