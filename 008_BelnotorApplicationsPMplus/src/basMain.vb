' Holds the global state that the other modules share: the definition data, the configuration, the
' control settings, the license flag and the CAD application object. It also provides the
' start-up, save, update-check and option-selection routines. InitDataApp must run before the Read
' functions can find their files, and InitAcadApp hands Def and Config to AcadObj. The Boolean
' functions return True for failure, passing on what the data classes report.
Imports Belnotor.Applications.PMplus.Data
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Wizard
Imports System.IO

Friend Module basMain

    Public AppTitle As String = Application.ProductName
    Public Def As New DefData
    Public Config As New ConfigData
    Public CtlSetting As New ControlData
    Public ActiveLicense As Integer
    ''' <summary>
    ''' Stays Nothing until InitAcadApp runs. The combo box fills in basFunctions and UpdateCheck
    ''' depend on it.
    ''' </summary>
    Public AcadObj As CADApplication
    Public m_dataApp As New Data.IApplication
    Public DefDataFile As String

#Region "Init/Terminate PMplus"

    ''' <summary>
    ''' Resolves the data file paths first, then reads the files in dependency order. User config
    ''' needs Config, and definitions need both. The chain stops at the first step that reports
    ''' True, and that value becomes the result.
    ''' </summary>
    Public Function InitDataApp() As Boolean
        Dim boolErr As Boolean = False

        boolErr = m_dataApp.InitDataFiles(Def, Config)
        DefDataFile = m_dataApp.DefaultDefDataFile

        If boolErr = False Then boolErr = ReadConfigData()
        If boolErr = False Then boolErr = ReadConfigUserData() 'Need ConfigData
        If boolErr = False Then boolErr = ReadDefData() 'Need ConfigData/UserData
        If boolErr = False Then boolErr = ReadControlSettings()

        InitDataApp = boolErr

        ' Helper receives the control settings even when reading failed, and any exception from
        ' this assignment is ignored.
        Try
            Helper.CtlData = CtlSetting
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Def and Config are attached whatever InitAcadObjects returned, so AcadObj always holds the
    ''' current data objects.
    ''' </summary>
    Public Function InitAcadApp() As Boolean
        AcadObj = New CADApplication()
        Dim boolErr As Boolean = AcadObj.InitAcadObjects()

        AcadObj.DefData = Def
        AcadObj.ConfigData = Config

        Return boolErr
    End Function

    ''' <summary>
    ''' An automatic check runs only when CheckDays is above zero and at least that many whole days
    ''' have passed since CheckDate. For example, with CheckDays 7 and a gap of 3 days, nothing
    ''' happens. A manual check skips the date test. Returns the result of saving the user config
    ''' when a check runs, False when none is due, and True on any exception, including an
    ''' unparsable CheckDate.
    ''' </summary>
    Public Function UpdateCheck(ByVal manCheck As Boolean) As Boolean
        Dim strDir As String
        Dim strVersion As String
        Dim strApp As String
        Dim strArgs As String
        Dim intDiff As Integer

        Try
            If (Config.CheckDays > 0.0) Or manCheck Then
                intDiff = -1
                If Not manCheck Then
                    Dim checkDate As DateTime = Convert.ToDateTime(Config.CheckDate)
                    intDiff = DateDiff(DateInterval.Day, checkDate.Date, DateTime.Now.Date)
                End If
                If (intDiff >= Config.CheckDays) Or manCheck Then
                    ' The new check date is saved before the updater starts, so a failed launch
                    ' still postpones the next automatic check.
                    Config.CheckDate = DateTime.Now.ToString
                    UpdateCheck = WriteConfigUserData()

                    strDir = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
                    strVersion = AcadObj.GetCommonAcadVersion(String.Empty)
                    strApp = AcadObj.CadAppName()
                    strArgs = "l/" & Config.Language & " c/" & strVersion & " a/" & strApp & " v/" & Config.Version

                    ' Starts PMplus.Versions.exe from this assembly's folder, passing language,
                    ' CAD version, CAD application name and program version as l/, c/, a/ and v/
                    ' arguments.
                    System.Diagnostics.Process.Start(Path.Combine(strDir, "PMplus.Versions.exe"), strArgs)
                End If
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function

#Region "Parameter File data"

    Public Function ReadControlSettings() As Boolean
        Return CtlSetting.ReadSettingsXml(m_dataApp.ControlSettingsFile)
    End Function

    Public Function ReadConfigData() As Boolean
        Return Config.ReadConfigXml(m_dataApp.ConfigDataFile)
    End Function

    Public Function ReadConfigUserData() As Boolean
        Return Config.ReadUserConfigXml(m_dataApp.ConfigUserDataFile)
    End Function

    ''' <summary>
    ''' The DefDB path from the config replaces the default definition file only if that file
    ''' exists. Otherwise the previous DefDataFile is kept.
    ''' </summary>
    Public Function ReadDefData() As Boolean
        If File.Exists(Config.DefDB) Then
            m_dataApp.DefDataFile = Config.DefDB
        End If

        Return Def.ReadDefXml(m_dataApp.DefDataFile)
    End Function

    Public Function ValidateCurrentOptionId() As Boolean
        Return Def.ValidateCurrentOptionId(Config.AktKonfig)
    End Function

#End Region

#Region "Save Parameter File data"

    Public Function WriteControlSettings() As Boolean
        Return CtlSetting.WriteSettingsXml(m_dataApp.ControlSettingsFile)
    End Function

    Public Function WriteConfigData() As Boolean
        Return Config.WriteConfigXml(m_dataApp.ConfigDataFile)
    End Function

    Public Function WriteConfigUserData() As Boolean
        Return Config.WriteUserConfigXml(m_dataApp.ConfigUserDataFile)
    End Function

    Public Function WriteDefData() As Boolean
        Return Def.WriteDefXml(m_dataApp.DefDataFile)
    End Function

#End Region

    ''' <summary>
    ''' Discards the result of the overload and never sets its own, so it always returns False, and
    ''' it never opens the selection form.
    ''' </summary>
    Public Function GetCurrentOption() As Boolean
        GetCurrentOption(False)
    End Function

    ''' <summary>
    ''' Reloads the options only when none are loaded or the loaded set's id differs from
    ''' AktKonfigId. If no options can be found and autoSelect is set, the user is asked to choose
    ''' one.
    ''' </summary>
    Public Function GetCurrentOption(ByVal autoSelect As Boolean) As Boolean
        On Error GoTo ErrorHandler

        If Def.Optionen Is Nothing Then
            Def.SelectOptionen(Config.AktKonfigId)
        Else
            If Not (Config.AktKonfigId = Def.Optionen.OptionsId) Then
                Def.SelectOptionen(Config.AktKonfigId)
            End If
        End If

        If (Def.Optionen Is Nothing And autoSelect) Then
            SetCurrentOption()
        End If
        Exit Function

ErrorHandler:
        MsgBox("Fehler beim Lesen der aktuellen Konfiguration!", MsgBoxStyle.Critical, AppTitle)
    End Function

    ''' <summary>
    ''' The configuration list opens only when ActiveLicense is 1. Otherwise the call does nothing.
    ''' </summary>
    Public Function SetCurrentOption() As Boolean
        On Error GoTo ErrorHandler

        Dim cfrmKonfiglist As New CfrmKonfigList
        If ActiveLicense = 1 Then cfrmKonfiglist.OpenForm()
        cfrmKonfiglist = Nothing
        Exit Function

ErrorHandler:
        MsgBox("Fehler beim Setzen der aktuellen Konfiguration!", MsgBoxStyle.Critical, AppTitle)
    End Function

    Public Function SetCurrentOptionDetails() As Boolean
        Return SetCurrentOptionDetails(-1)
    End Function

    ''' <summary>
    ''' Shows the options form, and if the user asks for the configuration list there, shows that
    ''' list and then the options form again. This repeats until the options form closes without
    ''' OpenKonfig set. The tab page is passed through unchanged, and the parameterless overload
    ''' passes -1.
    ''' </summary>
    Public Function SetCurrentOptionDetails(ByVal tabPage As Integer) As Boolean
        On Error GoTo ErrorHandler

        Dim cfrmOptionen As New CfrmOptionen
        Dim cfrmKonfiglist As New CfrmKonfigList
        Dim openForm As Boolean = True

        If ActiveLicense = 1 Then
            While openForm
                If openForm Then
                    cfrmOptionen.OpenKonfig = False
                    cfrmOptionen.OpenForm(tabPage)
                    openForm = cfrmOptionen.OpenKonfig
                End If
                If openForm Then cfrmKonfiglist.OpenForm()
            End While
        End If
        cfrmOptionen = Nothing
        cfrmKonfiglist = Nothing
        Exit Function

ErrorHandler:
        MsgBox("Fehler beim Setzen der aktuellen Konfiguration!", MsgBoxStyle.Critical, AppTitle)
    End Function

#End Region

End Module
