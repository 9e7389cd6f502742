Imports AcadConfig

''' <summary>The jobs of AcadConfig.exe through frmMain's own buttons, on the CAD stand-in with a settings file per test.</summary>
Public Class ConfigTests
    ''' <summary>frmMain as Sub Main makes it when the user answers Yes: captions, then the started CAD; shown.</summary>
    Private Function Started() As frmMain
        Dim frm As New frmMain
        frm.InitConfigData()
        ' VbInitAcadObjects reports failure with True, so False here means the CAD was started
        ' (argument True) and AcadApp and AcadDoc are set.
        Assert.False(frm.VbInitAcadObjects(True))
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub CadNotRunning_AttachFails_StartingItGivesItsDocument()
        UseSettings()
        Using frm As New frmMain
            ' Sub Main's first step: nothing to attach to, so it asks whether to start the CAD ("No" ends the program here).
            Assert.True(frm.VbInitAcadObjects(False))
            ' The failed attach leaves AcadApp at Nothing; only the call with True sets it.
            Assert.Null(frm.AcadApp)
            ' "Yes": the CAD is started and shown.
            Assert.False(frm.VbInitAcadObjects(True))
            Assert.True(frm.AcadApp.Visible)
            ' Same, not Equal: AcadDoc is the very document object the started application reports
            ' as active.
            Assert.Same(frm.AcadApp.ActiveDocument, frm.AcadDoc)
        End Using
    End Sub

    <Fact>
    Public Sub SupportPath_HoldsProgramFolderOnce_OtherPMplusFolderRemoved()
        ' "halb" holds only PMplus.dll while "PMalt" holds PMplus.dll and PMplus.Data.dll; the
        ' expected path shows that only the folder with both files counts as another program
        ' folder and is removed, so "halb;PMalt" becomes "halb;" plus Startup.
        Dim old As String = Path.Combine(Folder, "PMalt"), half As String = Path.Combine(Folder, "halb")
        Directory.CreateDirectory(old)
        Directory.CreateDirectory(half)
        File.WriteAllText(Path.Combine(old, "PMplus.dll"), "")
        File.WriteAllText(Path.Combine(old, "PMplus.Data.dll"), "")
        File.WriteAllText(Path.Combine(half, "PMplus.dll"), "")
        UseSettings("SupportPath=" & half & ";" & old, "Var.TRUSTEDPATHS=/vertraut")

        ' The configuration runs twice on the same settings and must give the same paths each
        ' time.
        For run As Integer = 1 To 2
            Using frm As frmMain = Started()
                ' With the menu box off only the support path is configured, so the one modal form
                ' is the backup question, answered No.
                Ctl(Of CheckBox)(frm, "chkMenu").Checked = False
                Assert.Equal({"Konfiguration sichern"}, Click(frm, "btnStart", Press("No")))
                ' After a successful run the dialog closes itself and is disposed.
                Assert.True(frm.IsDisposed)
                Assert.Equal(half & ";" & Startup, frm.AcadApp.Preferences.Files.SupportPath)
                Assert.Equal("/vertraut;" & Startup, frm.AcadDoc.GetVariable("TRUSTEDPATHS"))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub SupportPath_OnlyOtherPMplusFolder_ReplacedByProgramFolder()
        Dim old As String = Path.Combine(Folder, "PMnur")
        Directory.CreateDirectory(old)
        File.WriteAllText(Path.Combine(old, "PMplus.dll"), "")
        File.WriteAllText(Path.Combine(old, "PMplus.Data.dll"), "")
        UseSettings("SupportPath=" & old, "Var.TRUSTEDPATHS=/vertraut")
        Using frm As frmMain = Started()
            Ctl(Of CheckBox)(frm, "chkMenu").Checked = False
            Click(frm, "btnStart", Press("No"))
            Assert.True(frm.IsDisposed)
            ' The lone other program folder is dropped and Startup takes its place, so nothing
            ' else is left in the path.
            Assert.Equal(Startup, frm.AcadApp.Preferences.Files.SupportPath)
        End Using
    End Sub

    <Fact>
    Public Sub LoadMenu_GroupFromOtherFileUnloaded_ShippedMenuLoaded()
        ' The group PM+ starts loaded from another file, and FILEDIA starts at 0.
        UseSettings("MenuGroup.PM+=/alt/PMplus.cuix", "Var.FILEDIA=0")
        ' WithMenuFile copies the shipped file into Support beside the test host, where the
        ' program looks for it.
        WithMenuFile("PMplus.cuix", True, Sub()
                               Using frm As frmMain = Started()
                                   ' With the support box off only the menu is loaded.
                                   Ctl(Of CheckBox)(frm, "chkSupport").Checked = False
                                   Click(frm, "btnStart", Press("No"))
                                   Assert.True(frm.IsDisposed)
                                   ' The group keeps its name PM+ but now comes from the shipped
                                   ' file under Support.
                                   Assert.Equal(Path.Combine(Startup, "Support", "PMplus.cuix"), frm.AcadApp.MenuGroups.Item("PM+").MenuFileName)
                                   ' GetVariable gives a Short: FILEDIA ends at 1 although it
                                   ' started at 0.
                                   Assert.Equal(1S, frm.AcadDoc.GetVariable("FILEDIA"))
                               End Using
                           End Sub)
    End Sub

    <Fact>
    Public Sub LoadMenu_MissingFile_IsReported()
        UseSettings("MenuGroup.PM+=/alt/PMplus.cuix")
        WithMenuFile("PMplus.cuix", False, Sub()
                                Using frm As frmMain = Started()
                                    Ctl(Of CheckBox)(frm, "chkSupport").Checked = False
                                    ' Without the file, the backup question is followed by a
                                    ' second box reporting the abort.
                                    Assert.Equal({"Konfiguration sichern", "Abbruch der Konfiguration!"}, Click(frm, "btnStart", Press("No"), Press("OK")))
                                    ' No group is left: the PM+ group from the other file is gone
                                    ' even though the shipped file could not be loaded.
                                    Assert.Empty(frm.AcadApp.MenuGroups.Cast(Of Object)())
                                    ' On the abort the dialog stays open.
                                    Assert.False(frm.IsDisposed)
                                End Using
                            End Sub)
    End Sub

    <Fact>
    Public Sub Backup_Yes_ExportsActiveProfileToArgFile()
        ' The profile name, angle brackets included, goes unchanged into the section header of the
        ' exported file.
        UseSettings("ActiveProfile=<<Vermessung>>")
        Dim arg As String = Path.Combine(Folder, "Sicherung.arg")
        Using frm As frmMain = Started()
            Ctl(Of CheckBox)(frm, "chkMenu").Checked = False
            ' Yes asks for the backup; the save dialog's answer types the arg file's path and
            ' saves.
            Click(frm, "btnStart", Press("Yes"), SaveAs(arg))
            Assert.Equal("[Profile <<Vermessung>>]", File.ReadLines(arg).First())
            ' After the backup the configuration goes on, and Startup ends the support path.
            Assert.Equal(Startup, frm.AcadApp.Preferences.Files.SupportPath.Split(";"c).Last())
        End Using
    End Sub

    <Fact>
    Public Sub Backup_SaveDialogCancelled_NothingConfigured()
        UseSettings("SupportPath=/alt")
        Using frm As frmMain = Started()
            ' Cancelling the save dialog ends the job before anything is changed.
            Click(frm, "btnStart", Press("Yes"), Press("Cancel"))
            Assert.False(frm.IsDisposed)
            ' The dialog stays open and the support path keeps "/alt".
            Assert.Equal("/alt", frm.AcadApp.Preferences.Files.SupportPath)
        End Using
    End Sub

    <Fact>
    Public Sub StartButton_EnabledOnlyWhileABoxIsChecked()
        UseSettings()
        Using frm As frmMain = Started()
            Dim start As Button = Ctl(Of Button)(frm, "btnStart")
            ' Both boxes start checked; while one of them is still on, the button stays enabled.
            Ctl(Of CheckBox)(frm, "chkSupport").Checked = False
            Assert.True(start.Enabled)
            Ctl(Of CheckBox)(frm, "chkMenu").Checked = False
            ' With neither box checked there is nothing to do.
            Assert.False(start.Enabled)
            Ctl(Of CheckBox)(frm, "chkSupport").Checked = True
            Assert.True(start.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Cancel_ClosesWithoutChanges()
        UseSettings("SupportPath=/alt")
        Using frm As frmMain = Started()
            ' Click with no answers fails if any modal form opens, so Cancel asks nothing before
            ' it closes.
            Click(frm, "btnCancel")
            Assert.True(frm.IsDisposed)
            Assert.Equal("/alt", frm.AcadApp.Preferences.Files.SupportPath)
        End Using
    End Sub
End Class
