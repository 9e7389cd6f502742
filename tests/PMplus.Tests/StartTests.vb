Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Xunit

' Each test starts the add-in as a new CAD session does, whatever test ran before it in this process.
<Assembly: StartTests.NewSession>

''' <summary>
''' The add-in as the CAD program runs it: the CAD stand-in holds the drawing, IApplication.New runs the start
''' sequence on a fresh home folder (HOME, XDG_CONFIG_HOME = %AppData% under Mono), and the commands are called
''' on the IApplication. Dialogs are driven from a timer that ticks inside their modal loop.
''' </summary>
''' <summary>A new user's home folder for one test (HOME, XDG_CONFIG_HOME = %AppData% under Mono), removed after it.</summary>
Friend Class FreshHome
    Implements IDisposable

    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "pmplus" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_oldHome As String = Environment.GetEnvironmentVariable("HOME")

    Public Sub New()
        Directory.CreateDirectory(Dir)
        Environment.SetEnvironmentVariable("HOME", Dir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Dir, ".config"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("HOME", m_oldHome)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
        Directory.Delete(Dir, True)
    End Sub
End Class

Public Class StartTests
    Implements IDisposable

    Private ReadOnly m_fresh As New FreshHome
    Private ReadOnly m_home As String = m_fresh.Dir
    ' One CAD program for the test run, as the add-in's CAD link (013) attaches once per process.
    Friend Shared ReadOnly m_cad As New AcadApplicationClass()
    Private ReadOnly m_shown As New List(Of String)
    Private m_answer As Func(Of Form, Boolean)
    Private WithEvents m_timer As New Timer With {.Interval = 50}

    Public Sub New()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication = m_cad
        m_timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        m_fresh.Dispose()
    End Sub

    ''' <summary>
    ''' Records each dialog that opens; m_answer acts on it (True when done), else it is cancelled.
    ''' </summary>
    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        Dim dlg As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dlg Is Nothing Then Return
        If m_shown.Count = 0 OrElse m_shown.Last() <> dlg.Name Then m_shown.Add(dlg.Name)
        If m_answer Is Nothing OrElse Not m_answer(dlg) Then dlg.DialogResult = DialogResult.Cancel : dlg.Close()
    End Sub

    ''' <summary>The add-in's module state as a new process has it, after each test (the CAD link stays: it attaches once).</summary>
    <AttributeUsage(AttributeTargets.Assembly)>
    Public Class NewSessionAttribute
        Inherits Xunit.Sdk.BeforeAfterTestAttribute

        Public Overrides Sub After(methodUnderTest As Reflection.MethodInfo)
            basMain.Def = New Data.DefData
            basMain.Config = New Data.ConfigData
            basMain.CtlSetting = New Data.ControlData
            basMain.m_dataApp = New Data.IApplication
        End Sub
    End Class

    Private Function StartAddin() As IApplication
        Return New IApplication()
    End Function

    <Fact>
    Public Sub Start_FreshHome_RunsSequenceToTheEnd_AndWritesDataFiles()
        Dim addin As IApplication = StartAddin()

        ' The licence stand-ins refuse; the start tutorial (AssistentStart "1" on a first start) was shown.
        Assert.True(basMain.ActiveLicense < 0)
        Assert.Contains("frmStartTutorial", m_shown)
        Assert.True(File.Exists(basMain.m_dataApp.ConfigUserDataFile))
        Assert.StartsWith(m_home, basMain.m_dataApp.ConfigUserDataFile)
        Assert.True(File.Exists(basMain.m_dataApp.DefDataFile))
        Assert.True(File.Exists(basMain.m_dataApp.ControlSettingsFile))
        Assert.NotNull(basMain.AcadObj)

        ' An ungated command runs: the system settings dialog opens.
        m_shown.Clear()
        addin.PM_System()
        Assert.Contains("frmEinstellung", m_shown)
    End Sub

    <Fact>
    Public Sub RefusedLicence_GatedCommandsOnlyRepeatTheLookup()
        Dim addin As IApplication = StartAddin()
        Dim layouts As Integer = m_cad.ActiveDocument.Layouts.Count
        Dim objects As Integer = m_cad.ActiveDocument.ModelSpace.Count
        m_shown.Clear()

        addin.PM_LayoutWizard()
        addin.PM_LayoutDetails()
        addin.PM_LayoutsPlotten()
        addin.PM_AddAttributes()
        Assert.Null(addin.PM_AddLayouts())
        addin.PM_LayoutTools()
        addin.PM_MapWizard()
        addin.PM_MapNumbers()
        addin.PM_Coordinates()
        addin.PM_CoordinatesModel()
        addin.PM_DataConnection()
        addin.PM_Bibliothek()
        addin.PM_UpdateModelTexts()
        Assert.Equal(CfrmLegenden.LegItemsAction.None, addin.PM_LegendItems())
        addin.PM_LegendPosition()
        addin.PM_LegendOptionen()

        ' The licence lookup may report its refusal in a message box; no dialog of the add-in opens.
        Assert.True(basMain.ActiveLicense < 0)
        Assert.DoesNotContain(m_shown, Function(n) n.StartsWith("frm"))
        Assert.Equal(layouts, m_cad.ActiveDocument.Layouts.Count)
        Assert.Equal(objects, m_cad.ActiveDocument.ModelSpace.Count)
    End Sub

    <Fact>
    Public Sub LicensedStart_AddAttributes_PutsTheAttributeIntoTheDrawing()
        Dim addin As IApplication = StartAddin()
        ' What GetPMplusLicenses answers for a granted licence.
        basMain.ActiveLicense = 1
        m_answer = Function(dlg)
                       Dim f As frmAddAttribute = TryCast(dlg, frmAddAttribute)
                       If f Is Nothing Then Return False
                       f.txtAttribute.Text = "Projekt"
                       f.txtAttKey.Text = "PROJEKT"
                       f.txtHoehe.Text = "2.5"
                       f.cmdOK.PerformClick()
                       Return True
                   End Function
        Dim oldIn As TextReader = Console.In
        Console.SetIn(New StringReader("10,20" & vbLf))
        Try
            addin.PM_AddAttributes()
        Finally
            Console.SetIn(oldIn)
        End Try

        Dim att As Object = m_cad.ActiveDocument.ModelSpace.Cast(Of AcadEntity)().Last()
        Assert.Equal("AcDbAttributeDefinition", att.ObjectName)
        Assert.Equal("PROJEKT", att.TagString)
        Assert.Equal("Projekt", att.PromptString)
    End Sub
    <Fact>
    Public Sub StoredFormBelowTwoMonitorsSideBySide_IsCentred()
        Dim exists As Boolean
        basMain.CtlSetting.SettingsDs = New Data.PMplusControlSettingsDs
        basMain.CtlSetting.MonitorWidth = 1280 : basMain.CtlSetting.MonitorHeight = 1024 : basMain.CtlSetting.MonitorCount = 2
        Assert.False(basMain.CtlSetting.AddFormulare("frmStored", exists))
        basMain.CtlSetting.Formular.Links = 100 : basMain.CtlSetting.Formular.Oben = 1100
        basMain.CtlSetting.Formular.Breite = 400 : basMain.CtlSetting.Formular.Hoehe = 300
        Using frm As New Windows.Forms.Form With {.Name = "frmStored"}
            basRessourcen.GetFormResStrings(frm, 0)
            Assert.Equal(New Drawing.Point(440, 362), frm.Location)
        End Using
    End Sub
End Class
