Imports BricsCADConfig16

''' <summary>The jobs of BricsCADConfig16.exe through frmMain's own buttons, on the BricsCAD stand-in with a settings file per test.</summary>
Public Class ConfigTests
    ''' <summary>frmMain as Sub Main makes it when the user answers Yes: captions, then the started CAD; shown.</summary>
    Private Function Started() As frmMain
        Dim frm As New frmMain
        frm.InitConfigData()
        ' True starts the CAD; False from VbInitAcadObjects means it succeeded.
        Assert.False(frm.VbInitAcadObjects(True))
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub CadNotRunning_AttachFails_StartingItGivesItsDocument()
        UseSettings()
        Using frm As New frmMain
            ' True: there is no CAD running to attach to, and AcadApp stays Nothing.
            Assert.True(frm.VbInitAcadObjects(False))
            Assert.Null(frm.AcadApp)
            Assert.False(frm.VbInitAcadObjects(True))
            ' AcadDoc is the very document object the started application reports as active.
            Assert.Same(frm.AcadApp.ActiveDocument, frm.AcadDoc)
        End Using
    End Sub

    <Fact>
    Public Sub SupportPath_HoldsProgramFolderOnce_TrustedPathsLeft()
        ' PMalt holds both PMplus.dll and PMplus.Data.dll, which marks it as another program
        ' folder to remove.
        Dim old As String = Path.Combine(Folder, "PMalt")
        Directory.CreateDirectory(old)
        File.WriteAllText(Path.Combine(old, "PMplus.dll"), "")
        File.WriteAllText(Path.Combine(old, "PMplus.Data.dll"), "")
        ' Startup is already in the path: "/a;Startup;PMalt" becomes "/a;Startup", so Startup
        ' keeps its place and gets no second copy.
        UseSettings("SupportPath=/a;" & Startup & ";" & old, "Var.TRUSTEDPATHS=/vertraut")
        Using frm As frmMain = Started()
            Ctl(Of CheckBox)(frm, "chkMenu").Checked = False
            ' Only the support path is configured, and the backup question is answered No.
            Click(frm, "btnStart", Press("No"))
            Assert.Equal("/a;" & Startup, frm.AcadApp.Preferences.Files.SupportPath)
            ' V16 knows no trusted paths.
            Assert.Equal("/vertraut", frm.AcadDoc.GetVariable("TRUSTEDPATHS"))
        End Using
    End Sub

    <Fact>
    Public Sub SupportPath_OnlyOtherPMplusFolder_ReplacedByProgramFolder()
        Dim old As String = Path.Combine(Folder, "PMnur")
        Directory.CreateDirectory(old)
        File.WriteAllText(Path.Combine(old, "PMplus.dll"), "")
        File.WriteAllText(Path.Combine(old, "PMplus.Data.dll"), "")
        UseSettings("SupportPath=" & old)
        Using frm As frmMain = Started()
            Ctl(Of CheckBox)(frm, "chkMenu").Checked = False
            Click(frm, "btnStart", Press("No"))
            Assert.True(frm.IsDisposed)
            ' The old folder is replaced by Startup alone.
            Assert.Equal(Startup, frm.AcadApp.Preferences.Files.SupportPath)
        End Using
    End Sub

    <Fact>
    Public Sub LoadMenu_GroupFromOtherFileUnloaded_ShippedCuiLoaded()
        ' Version 16 loads a .cui menu file where AcadConfig loads .cuix.
        UseSettings("MenuGroup.PM+=/alt/PMplus.cui")
        WithMenuFile("PMplus.cui", True, Sub()
                                             Using frm As frmMain = Started()
                                                 Ctl(Of CheckBox)(frm, "chkSupport").Checked = False
                                                 ' Only the menu is configured; afterwards the dialog
                                                 ' closes itself.
                                                 Click(frm, "btnStart", Press("No"))
                                                 Assert.True(frm.IsDisposed)
                                                 ' The PM+ group now points at the shipped file under
                                                 ' Support beside the test host.
                                                 Assert.Equal(Path.Combine(Startup, "Support", "PMplus.cui"), frm.AcadApp.MenuGroups.Item("PM+").MenuFileName)
                                             End Using
                                         End Sub)
    End Sub

    <Fact>
    Public Sub LoadMenu_MissingFile_IsReportedAndDialogStaysOpen()
        ' No menu group is set at all, and the missing file is still reported.
        UseSettings()
        WithMenuFile("PMplus.cui", False, Sub()
                                              Using frm As frmMain = Started()
                                                  Ctl(Of CheckBox)(frm, "chkSupport").Checked = False
                                                  ' After the backup question, the abort message is
                                                  ' answered with OK.
                                                  Assert.Equal({"Konfiguration sichern", "Abbruch der Konfiguration!"}, Click(frm, "btnStart", Press("No"), Press("OK")))
                                                  ' The dialog stays open after the abort.
                                                  Assert.False(frm.IsDisposed)
                                              End Using
                                          End Sub)
    End Sub

    <Fact>
    Public Sub Backup_Yes_ExportsActiveProfileToArgFile()
        ' With the profile "Standard" the exported file gets the header "[Profile Standard]".
        UseSettings("ActiveProfile=Standard")
        Dim arg As String = Path.Combine(Folder, "Standard.arg")
        Using frm As frmMain = Started()
            Ctl(Of CheckBox)(frm, "chkMenu").Checked = False
            ' Yes asks for the backup, then the save dialog gets the arg path.
            Click(frm, "btnStart", Press("Yes"), SaveAs(arg))
            Assert.Equal("[Profile Standard]", File.ReadLines(arg).First())
        End Using
    End Sub
End Class
