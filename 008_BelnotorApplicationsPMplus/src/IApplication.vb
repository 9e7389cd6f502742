' Exposes the add-in's commands to the CAD host as public PM_ functions, each passing work to
' dialogs and to the shared AcadObj, Config, Def and license state. The constructor runs once at
' load: it resolves a license into ActiveLicense, initialises the data and CAD sides, checks for
' updates, then selects the active option set before starting the option worker. Most commands act
' only while ActiveLicense is zero or more; otherwise they repeat the license lookup instead.
' Legend editing keeps one pending CfrmLegenden in m_legItems, which PM_LegendItems creates or
' reshows and PM_LegendItemsAction and the figure and preview accessors read until an action of
' None drops it.
Imports System.Reflection
Imports System.Windows.Forms
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Data
Imports Belnotor.Applications.PMplus.License
Imports Belnotor.Applications.PMplus.Common


Public Class IApplication
    ''' <summary>
    ''' Legend editor kept between calls of PM_LegendItems and PM_LegendItemsAction; Nothing means
    ''' no edit is pending, and the next PM_LegendItems then builds a fresh editor.
    ''' </summary>
    Private m_legItems As CfrmLegenden = Nothing
    ''' <summary>
    ''' Created with the instance and shared by every license lookup below, and by PM_License and
    ''' PM_UpdateViewport for SetUserData.
    ''' </summary>
    Private m_lizObj As New License.License("00000000-0000-0000-0000-000000000000", "LICENSE_KEY")

#Region "Konstrukor"
    'Wird beim Start von Bricscad aufgerufen.
    'Lädt die Resourcen
    Public Sub New()
        ' Any error in the startup sequence jumps to Fehler, shows the message and leaves, so no
        ' step after the failing one runs.
        On Error GoTo Fehler
        ' -1 marks the unlicensed state and stays if the lookup below raises before assigning.
        ActiveLicense = -1
        ' The license file test.def is looked up in the folder of the executing assembly.
        ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", System.IO.Path.Combine(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location), "test.def"), True)
        ' A negative first result triggers a second lookup with an extra False argument; the
        ' commands treat any value of zero or more as licensed.
        If ActiveLicense < 0 Then
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", System.IO.Path.Combine(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location), "test.def"), True, False)
        End If

        'Config initialisieren
        InitDataApp()

        ' Both initialisations run before Config is read below.
        InitAcadApp()

        ' False at startup, True from PM_UpdateCheck; both paths share UpdateCheck.
        UpdateCheck(False)

        ' The tutorial opens modally only when the config value is exactly the string "1".
        If Config.AssistentStart = "1" Then
            Dim assForm As New frmStartTutorial
            assForm.ShowDialog()
        End If

        ' The option list opens only when ValidateCurrentOptionId returns True and
        ' DialogInCorrectOptionId(False) then also returns True; PM_System repeats this check
        ' after its settings dialog.
        If ValidateCurrentOptionId() Then
            If DialogInCorrectOptionId(False) Then
                PM_KonfigList()
            End If
        End If

        ' Runs after any option list dialog above, so it uses whatever Config.AktKonfigId holds at
        ' that point, and before the worker starts.
        Def.SelectOptionen(Config.AktKonfigId)
        StartOptionWorker()

        Exit Sub
' Reached only through On Error; the Exit Sub above keeps the normal path out.
Fehler:
        MsgBox(ErrorToString)  'Ausgabe Fehlertext
        Exit Sub

    End Sub
#End Region

#Region "Test"
    Public Function PM_Test1() As Boolean
        AcadObj.TestBlockRefs()
    End Function
#End Region
#Region "Config"

    ''' <summary>
    ''' Switches the active space away and back: from 0 it visits 1 and ends at 0; from any other
    ''' value it visits 0 and ends at 1.
    ''' </summary>
    Public Function PM_SwitchSpace() As Boolean
        If AcadObj.ActiveSpace = 0 Then   'Und Model Space aktiv
            AcadObj.ActiveSpace = 1
            AcadObj.ActiveSpace = 0
        Else
            AcadObj.ActiveSpace = 0
            AcadObj.ActiveSpace = 1
        End If
    End Function

    Public Function PM_GetEEDs() As Boolean
    End Function

#Region "DataBase"

    Public Function PM_DataTest() As Boolean
        Dim dbForm As New CfrmAttributeDatabase
        ' The result is whatever OpenDataTest reports for the current drawing's full name.
        Return dbForm.OpenDataTest(AcadObj.GetAcadDocFullname)
    End Function

#End Region

    Public Function PM_Starten() As Boolean
        ' The splash dialog is shown only when Config.Startanzeige is 1; otherwise nothing
        ' happens.
        If Config.Startanzeige = 1 Then
            Dim sFileAppNameTmp As String = "AC"
            Dim sFileAppName As String = AcadObj.AppCode()
            ' AppCode is cut at its first dot and lower-cased, so "AutoCAD.Application" becomes
            ' "autocad"; a code without a dot gives -1 and Substring raises.
            Dim lPosition As Integer = sFileAppName.IndexOf(".")
            sFileAppName = sFileAppName.Substring(0, lPosition).ToLower

            ' Any other host name keeps the "AC" default.
            Select Case sFileAppName
                Case "autocad"
                    sFileAppNameTmp = "AC"
                Case "bricscadapp"
                    sFileAppNameTmp = "BC"
            End Select

            ' Prefix, host code, underscore, then the language if set: AutoCAD with language "de"
            ' gives "SplashScreenAC_de", and with no language "SplashScreenAC_".
            Dim fName As String = "SplashScreen" & sFileAppNameTmp & "_"
            If Not Config.Language = String.Empty Then
                fName &= Config.Language
            End If
            Dim splashScreen As New ExtendedSplashScreen(10000, 500 * 10000, "500", fName, String.Empty, "Beispiel Ingenieurbüro", Config.User & ", " & Config.Firm, "501")

            Dim asmVersion As Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
            Dim versionText As String = "Version " & asmVersion.Major.ToString & "." & asmVersion.Minor.ToString

            splashScreen.SetVersionInfo(versionText, 20, 200, System.Drawing.Color.White, 18)
            splashScreen.SetResValues(GetResManager)
            splashScreen.ShowDialog()
        End If
    End Function

#Region "Setup"
    Public Function PM_System() As Boolean
        ' -1 is passed as the tab page when none is given; PM_Bibliothek and PM_LayoutWizard use
        ' the same default.
        Return PM_System(-1)
    End Function

    Public Function PM_System(ByVal tabPageNr As Integer) As Boolean
        On Error GoTo Fehler
        ' The database path is captured before the dialog so that a change can be detected after
        ' it closes.
        Dim currDB As String = Config.DefDB

        'SystemForm initialisieren
        Dim setupForm As New CfrmEinstellung
        setupForm.OpenForm(tabPageNr)

        ' Definitions are reread and the current option reselected only when the dialog changed
        ' Config.DefDB.
        If Not currDB = Config.DefDB Then
            ReadDefData()
            SetCurrentOption()
        End If

        ' With a valid option id, the option list is not offered.
        If Not ValidateCurrentOptionId() Then
            Exit Function
        End If

        If DialogInCorrectOptionId(False) Then
            PM_KonfigList()
        End If

        Exit Function
Fehler:
        MsgBox(ErrorToString)  'Ausgabe Fehlertext
        Exit Function
    End Function

#End Region

#Region "Konfiguration"

    Public Function PM_Optionen() As Boolean
        SetCurrentOptionDetails()
    End Function

    Public Function PM_Optionen(ByVal tabPage As Integer) As Boolean
        SetCurrentOptionDetails(tabPage)
    End Function

    Public Function PM_KonfigList() As Boolean
        SetCurrentOption()
    End Function

    Public Function PM_UpdateCheck() As Boolean
        UpdateCheck(True)
    End Function
#End Region


#End Region

#Region "Bibliothek"
    Public Function PM_Bibliothek() As String
        Dim rValue As String = String.Empty
        ' Without a license the lookup is repeated and an empty string returned; the library
        ' dialog opens only on a later call made while licensed.
        If ActiveLicense >= 0 Then
            rValue = PM_Bibliothek(-1)
        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
        End If

        Return rValue
    End Function

    Public Function PM_Bibliothek(ByVal tabPage As Integer) As String
        Dim rValue As String = String.Empty
        Dim newLib As New CfrmBibliothek
        newLib.OpenForm(tabPage)
        ' The result is whatever OpenFileName holds after OpenForm returns.
        rValue = newLib.OpenFileName

        Return rValue
    End Function
#End Region

#Region "AttributDatenbank"
    Public Function PM_OpenAcadDoc(ByVal fName As String) As Boolean
        ' Stays False in every case; an empty name only skips the open.
        Dim hasError As Boolean = False

        If Not fName = String.Empty Then
            AcadObj.OpenAcadDoc(fName)
        End If

        Return hasError
    End Function

    Public Function PM_MoveObjects(ByVal refValues As List(Of String), ByVal basePnt As Object, ByVal promptPnt As String) As Boolean
        Dim hasError As Boolean = False
        AcadObj.MoveObjects(refValues, basePnt, promptPnt)

        Return hasError
    End Function
    Public Function PM_DataConnection() As Boolean

        ' Without a license nothing happens here, and no license lookup is repeated.
        If ActiveLicense >= 0 Then
            Dim attDict = AcadObj.AttributeList()
            ' No attributes in the drawing gives warning 5127 with the drawing's full name as its
            ' argument, instead of opening the database dialog.
            If attDict.Count <= 0 Then
                Dim args As New List(Of String)
                args.Add(AcadObj.GetAcadDocFullname)
                PMplus.Common.Msg.MsgBox(Msg.MessageType.Warning, "5127", args)
                args = Nothing
            Else
                Dim dbForm As New CfrmAttributeDatabase
                dbForm.OpenForm(AcadObj.GetAcadDocFullname, attDict)
            End If
        End If

    End Function
#End Region

#Region "License"
    Public Function PM_License() As Boolean

        Try
            ' Returns True only when SetUserData throws; otherwise the function's default False.
            m_lizObj.SetUserData()
        Catch e As Exception
            PM_License = True
        End Try

    End Function
#End Region

#Region "Info"
    Public Function PM_Info() As Boolean
        On Error GoTo Fehler

        Dim frmInfo As New frmInfo
        frmInfo.ShowDialog()

        Exit Function
Fehler:
        ' On any error the result is True and the message is shown.
        PM_Info = True
        MsgBox(ErrorToString)  'Ausgabe Fehlertext
    End Function
#End Region


#Region "ModelText"
    Public Function PM_UpdateModelTexts() As Boolean
        If ActiveLicense >= 0 Then
            AcadObj.UpdateAllModelTexts()
        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
        End If
    End Function
#End Region

#Region "Viewport"
    Public Function PM_UpdateViewport() As Boolean

        ' Unlicensed calls go to SetUserData instead of repeating the license lookup.
        If ActiveLicense >= 0 Then
            AcadObj.UpdateViewportByPolyline()
        Else
            m_lizObj.SetUserData()
        End If
    End Function

#End Region

#Region "Hilfe"
    Public Function PM_Neu() As Boolean
        ShowHelp("PMplus_29")
    End Function

    Public Function PM_Workflow() As Boolean
        On Error GoTo Fehler

        ' The help page opens in the desktop's program for .htm files (018 Helper; xdg-open under Mono).
        Helper.StartDocument(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location), "Help", "PMplusWork.htm"))

        Exit Function
Fehler:
        PM_Workflow = True
        ' The message shows the folder the file was expected in; the result is True and Err.Clear
        ' resets the error state before leaving.
        MsgBox("Datei: " & System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\Help\PMplusWork.htm kann nicht geöffnet werden!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, AppTitle)
        Err.Clear()
        Exit Function
    End Function

    Public Function PM_Hilfe() As Boolean
        ShowHelp("PMplus_1")
    End Function

    Public Function PM_VideoHelp() As Boolean
        ShowVideoHelp()
    End Function

#End Region

#Region "Wizards"
    'es wurde hier übernommen
    Public Function PM_WizTest() As Boolean
        ImportWizard()
    End Function

    Public Function PM_LayoutWizard() As Boolean
        Return PM_LayoutWizard(-1)
    End Function

    Public Function PM_LayoutWizard(ByVal wizPage As Integer) As Boolean
        ' The result is LayoutWizard's when licensed, False otherwise.
        PM_LayoutWizard = False
        If ActiveLicense >= 0 Then
            PM_LayoutWizard = LayoutWizard(wizPage)
        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
        End If
    End Function

    Public Function PM_LayerVieports() As Boolean
    End Function

    Public Function PM_LayoutObject() As CLayout
        ' Built lazily: the first call asks AcadObj for the layout and caches it in CadLayout;
        ' later calls return the cached object without asking AcadObj again.
        If CadLayout Is Nothing Then
            AcadObj.GetLayoutObj()
            CadLayout = AcadObj.GetLayout
        End If
        Return CadLayout
    End Function

    Public Function PM_LayoutDetails() As Boolean


        If ActiveLicense >= 0 Then
            PM_LayoutDetails = LayoutDetails()
        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
        End If
    End Function

    Public Function PM_LayoutsPlotten() As Boolean
        If ActiveLicense >= 0 Then
            PM_LayoutsPlotten = LayoutsPlotten()
        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
        End If
    End Function

    Public Function PM_AddAttributes() As Boolean
        Dim hasError As Boolean = False

        If ActiveLicense >= 0 Then
            Try
                Dim addAttributeForm As New CfrmAddAttribute
                addAttributeForm.OpenForm()

                ' When AttValues is Nothing no attribute is added; otherwise it must hold at least
                ' seven entries, passed as indexes 0 to 6 in order.
                If Not addAttributeForm.AttValues Is Nothing Then
                    AcadObj.AddBlockattribute(addAttributeForm.AttValues(0), addAttributeForm.AttValues(1), addAttributeForm.AttValues(2), addAttributeForm.AttValues(3), addAttributeForm.AttValues(4), addAttributeForm.AttValues(5), addAttributeForm.AttValues(6))
                End If

                addAttributeForm = Nothing

            Catch e As Exception
                MsgBox(Err.Description)
            End Try
        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
        End If
    End Function

    Public Function StartLayoutAutoDetails() As Boolean
        Dim hasError As Boolean = False

        ' Returns AutoEditDetails's result, or False when CadLayout is Nothing.
        If Not CadLayout Is Nothing Then
            'Executiontask erzeugen
            hasError = CadLayout.AutoEditDetails()
        End If

        Return hasError
    End Function

#End Region

    ''' <summary>
    ''' Add Layouts den Menüs
    ''' </summary>
    Public Function PM_AddLayouts() As List(Of String)
        ' Unlicensed calls leave the result Nothing, since the list is never assigned.
        If ActiveLicense >= 0 Then
            PM_AddLayouts = AddLayouts()
        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
        End If

    End Function

#Region "LayoutTools"

    Public Function PM_LayoutTools() As Boolean
        If ActiveLicense >= 0 Then
            Return LayoutToolsWizard()
        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
            Return False
        End If
    End Function
#End Region

#Region "MapBezeichnung"
    Public Function PM_MapWizard() As Boolean

        If ActiveLicense >= 0 Then
            Return MapWizard()
        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
            Return False
        End If

    End Function
    Public Function PM_MapNumbers() As Boolean
        PM_MapNumbers = False
        Try
            ' The dialog reopens after every accepted entry, each adding one block attribute, and
            ' the loop ends on the first close that leaves AttValues Nothing; clearing AttValues
            ' before each show stops an earlier entry from being added again. Any exception makes
            ' the result True.
            If ActiveLicense >= 0 Then
                Dim noMapEntry As Boolean = False
                Dim mapNumbersForm As New frmKartenbezeichnung
                mapNumbersForm.ShowMaps = True
                mapNumbersForm.FillCurrentInfos(Def.Optionen.KarteLayoutname, True, True)

                Do While Not noMapEntry
                    noMapEntry = True
                    mapNumbersForm.AttValues = Nothing
                    mapNumbersForm.ShowDialog()

                    If Not mapNumbersForm.AttValues Is Nothing Then
                        AcadObj.AddBlockattribute(mapNumbersForm.AttValues(0), mapNumbersForm.AttValues(1), mapNumbersForm.AttValues(2), mapNumbersForm.AttValues(3), mapNumbersForm.AttValues(4), mapNumbersForm.AttValues(5), mapNumbersForm.AttValues(6))
                        noMapEntry = False
                    End If
                Loop

                mapNumbersForm = Nothing
            Else
                ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
                Return False
            End If
        Catch e As Exception
            PM_MapNumbers = True
        End Try
    End Function

#End Region

#Region "Coordinates"
    Public Function PM_Coordinates() As Boolean
        Try
            If ActiveLicense >= 0 Then
                ' ActiveSpace is set to 1 when model space is not active, and the check is made
                ' again: a model result runs the model dialog, and any other runs the layout
                ' command, which only shows a notice.
                If Not AcadObj.IsActiveSpaceModel Then
                    AcadObj.ActiveSpace = 1
                End If
                If AcadObj.IsActiveSpaceModel Then
                    PM_CoordinatesModel()
                Else
                    PM_CoordinatesLayout()
                End If
            Else
                ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
                Return False
            End If

        Catch e As Exception
            MsgBox(e.Message)
        End Try
    End Function

    Public Function PM_CoordinatesModel() As Boolean
        Try
            If ActiveLicense >= 0 Then
                Dim coordinatesForm As New CfrmKoordinatenModel

                AcadObj.SetActiveSpace(True)
                coordinatesForm.SetPointsByViewInformation()
                coordinatesForm.OpenForm()
                ' The form closes with a requested action; the loop performs it in the drawing,
                ' resets CloseAction and reopens, ending only when the form closes with none.
                While coordinatesForm.CloseAction <> CfrmKoordinatenModel.ObjectAction.none
                    Select Case coordinatesForm.CloseAction
                        Case CfrmKoordinatenModel.ObjectAction.corner
                            AcadObj.SetActiveSpace(True)
                            ' The two corner points picked with the form's prompts are passed back
                            ' to it as strings.
                            Dim strCornerPoints As List(Of String) = AcadObj.GetStrCornerPoints(coordinatesForm.PromptFirst, coordinatesForm.PromptSecond, True)
                            coordinatesForm.SetPointsByCorner(strCornerPoints)

                        Case CfrmKoordinatenModel.ObjectAction.symbols
                            AcadObj.SetActiveSpace(True)
                            coordinatesForm.SelectedObjs = AcadObj.SelectCoordinatesModelObjs
                    End Select

                    coordinatesForm.CloseAction = CfrmKoordinatenModel.ObjectAction.none
                    coordinatesForm.OpenForm()

                End While
                coordinatesForm = Nothing

            Else
                ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
                Return False
            End If
        Catch e As Exception
            MsgBox(e.Message)
        End Try
    End Function

    Public Function PM_CoordinatesLayout() As Boolean
        MessageBox.Show("Not available!", "PM+")
    End Function
#End Region

#Region "CAD-Varables"

    Public Function PM_SetVariables(ByVal OnOff As Boolean) As Boolean
        ' True applies the add-in's CAD variables and False restores them.
        If OnOff Then
            AcadObj.SetCadVariables()
        Else
            AcadObj.ResetCadVariables()
        End If
    End Function

#End Region


#Region "common"

    ReadOnly Property PM_Layout() As CLayout
        Get
            ' Gives a new CLayout when AcadObj.Layout is Nothing, AcadObj's layout otherwise, and
            ' Nothing if reading it throws.
            PM_Layout = New CLayout
            Try
                If Not AcadObj.Layout Is Nothing Then
                    PM_Layout = AcadObj.Layout
                End If
            Catch e As Exception
                PM_Layout = Nothing
            End Try
        End Get
    End Property

#End Region
#Region "BlockDrehen"

    Public Function PM_Jig() As Boolean

        ' The command text ends with a carriage return so that the host runs it.
        AcadObj.SendCommand("_rotate" & vbCr, False)

    End Function
#End Region
#Region "Export"

    Public Function PM_Export(ByVal fileName As String, ByVal [extension] As String) As Boolean
        AcadObj.Export(fileName, [extension], Nothing)

    End Function
#End Region
#Region "LegendDefinitions"
    Public Function PM_LegendItems(ByRef prpdata As Data.PropertyData) As Boolean
        If ActiveLicense >= 0 Then
            ' The caller's PropertyData goes into the editor, and the ByRef argument is replaced
            ' by the editor's PrpData after the loop ends.
            Dim legItemsForm As New CfrmLegenden(prpdata, Nothing, Nothing)

            ' The editor shows again after each selection (its activation makes the selected entities items), until it
            ' closes without an action.
            Do
                Dim showNewPrpSecDef As Boolean = True

                ' True is passed only while SelectedItemAction is None, which holds before the
                ' first chosen action; later shows pass False.
                If Not legItemsForm.SelectedItemAction = CfrmLegenden.LegItemsAction.None Then
                    showNewPrpSecDef = False
                End If

                legItemsForm.ShowLegItemsForm(showNewPrpSecDef)
                Select Case legItemsForm.SelectedItemAction
                    Case CfrmLegenden.LegItemsAction.None
                        Exit Do
                    Case CfrmLegenden.LegItemsAction.AutoSelection
                        ' AutoSelection passes True as the last filter argument and SelectEntities
                        ' passes False; GroupSelection passes False and gives Nothing in place of
                        ' the invalid xrefs.
                        legItemsForm.SelectedEntRefs = AcadObj.SelectDrawingEntitiesByFilter(legItemsForm.ValidObjectTypeEntityProperties, legItemsForm.InValidLayer, legItemsForm.InValidXRefs, True)
                    Case CfrmLegenden.LegItemsAction.SelectEntities
                        legItemsForm.SelectedEntRefs = AcadObj.SelectDrawingEntitiesByFilter(legItemsForm.ValidObjectTypeEntityProperties, legItemsForm.InValidLayer, legItemsForm.InValidXRefs, False)
                    Case CfrmLegenden.LegItemsAction.GroupSelection
                        legItemsForm.SelectedEntRefs = AcadObj.SelectDrawingEntitiesByFilter(legItemsForm.ValidObjectTypeEntityProperties, legItemsForm.InValidLayer, Nothing, False)
                End Select
            Loop
            prpdata = legItemsForm.PrpData
            legItemsForm = Nothing

        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
        End If

    End Function
#End Region

#Region "LegendTable"
    Public Function PM_LegendTable() As Boolean
        Dim legTableForm As New CfrmLegendenTable
        ' A True result from FillData skips the dialog entirely.
        If Not legTableForm.FillData() Then
            legTableForm.OpenForm()

            ' ReturnValue 1 picks location points and reopens the form; 2 creates the table and
            ' reopens only when InsertPoints is Nothing, so a table made with insert points ends
            ' the loop unless CreateTable sets ReturnValue again. Zero or below ends it.
            While legTableForm.ReturnValue > 0
                If legTableForm.ReturnValue = 1 Then
                    legTableForm.GetLocationPoints()
                    legTableForm.ReturnValue = 0
                    legTableForm.OpenForm()
                ElseIf legTableForm.ReturnValue = 2 Then
                    legTableForm.ReturnValue = 0
                    legTableForm.CreateTable()
                    If IsNothing(legTableForm.InsertPoints) Then
                        legTableForm.OpenForm()
                    End If
                End If
            End While

        End If

    End Function
#End Region

#Region "LegendPosition"
    Public Function PM_LegendPosition() As Boolean
        PM_LegendPosition = False
        If ActiveLicense >= 0 Then
            Dim legendPosForm As New CfrmLegendenPosition

            If Not legendPosForm.FillData Then
                legendPosForm.ShowLegPosForm()
            End If

            ' This check runs even when FillData returned True and the form was not shown.
            If legendPosForm.ReturnValue = 1 Then
                legendPosForm.InsertLegPositionItem()
            End If
        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
            ' Unlicensed calls return True after repeating the lookup.
            PM_LegendPosition = True
        End If
    End Function
#End Region

#Region "LegendOptionen"
    Public Function PM_LegendUpdateDocNamen() As Boolean
        PM_LegendUpdateDocNamen = False
        Dim sID As String = String.Empty

        ' CustomDocumentId fills sID; an empty id or empty drawing path leaves the result False.
        AcadObj.CustomDocumentId(sID)
        If Not sID = String.Empty Then
            Dim fName As String = AcadObj.GetAcadDocFullname()
            If Not fName.Trim = String.Empty Then
                Dim prpData As New PropertyData
                PM_LegendUpdateDocNamen = prpData.ReadDefXml(Config.LegendSettingsFile)
                ' A True result from ReadDefXml counts as failure: the update runs only on False,
                ' and that value is also the function's result.
                If Not PM_LegendUpdateDocNamen Then
                    Dim contextChanged As Boolean = False
                    prpData.UpdatePropertyContextDocument(sID, fName, contextChanged)
                    ' The settings file is written back only when the context for this document id
                    ' and path actually changed.
                    If contextChanged Then
                        Call prpData.WriteDefXml(Config.LegendSettingsFile)
                    End If
                End If
                prpData = Nothing
            End If
        End If
    End Function

    Public Function PM_LegendItems() As CfrmLegenden.LegItemsAction
        PM_LegendItems = CfrmLegenden.LegItemsAction.None


        If ActiveLicense >= 0 Then
            Dim showNewPrps As Boolean = True

            ' A new editor is shown with True; a pending one is reshown with False.
            If IsNothing(m_legItems) Then
                m_legItems = New CfrmLegenden(Nothing, Nothing, Nothing)
            Else
                showNewPrps = False
            End If

            m_legItems.ShowLegItemsForm(showNewPrps)

            PM_LegendItems = m_legItems.SelectedItemAction
            ' An action of None drops the editor; any other action keeps it so that
            ' PM_LegendItemsAction can perform the selection and the next call reshows the same
            ' editor.
            If m_legItems.SelectedItemAction = CfrmLegenden.LegItemsAction.None Then
                m_legItems = Nothing
            End If

        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
            PM_LegendItems = CfrmLegenden.LegItemsAction.None
        End If
    End Function

    Public Function PM_LegendItemsAction() As List(Of String)
        ' Returns Nothing when no editor is pending, otherwise an empty list; the selected
        ' references are stored in SelectedEntRefs, not in the returned list.
        PM_LegendItemsAction = New List(Of String)

        If Not IsNothing(m_legItems) Then
            Select Case m_legItems.SelectedItemAction
                Case CfrmLegenden.LegItemsAction.AutoSelection
                    m_legItems.SelectedEntRefs = AcadObj.SelectDrawingEntitiesByFilter(m_legItems.ValidObjectTypeEntityProperties, m_legItems.InValidLayer, m_legItems.InValidXRefs, True)
                Case CfrmLegenden.LegItemsAction.SelectEntities
                    m_legItems.SelectedEntRefs = AcadObj.SelectDrawingEntitiesByFilter(m_legItems.ValidObjectTypeEntityProperties, m_legItems.InValidLayer, m_legItems.InValidXRefs, False)
                Case CfrmLegenden.LegItemsAction.GroupSelection
                    m_legItems.SelectedEntRefs = AcadObj.SelectDrawingEntitiesByFilter(m_legItems.ValidObjectTypeEntityProperties, m_legItems.InValidLayer, Nothing, False)
            End Select
        Else
            PM_LegendItemsAction = Nothing
        End If
    End Function

    Public Function PM_LegendContextCleanup() As Boolean
        PM_LegendContextCleanup = False
        Dim cleanUpForm As New frmLegendenContextCleanup

        ' A True result from FillData skips the dialog.
        If Not cleanUpForm.FillData Then
            cleanUpForm.ShowDialog()
        End If

    End Function

    Public Function PM_LegendItemsFigures() As List(Of String)
        ' The figure blocks the pending editor drew, for their previews.
        If Not IsNothing(m_legItems) AndAlso Not IsNothing(m_legItems.FigureRefs) Then Return m_legItems.FigureRefs
        ' An empty list, never Nothing, when there is no editor or no figures.
        Return New List(Of String)
    End Function

    Public Function PM_ClearLegendFigureRefs() As Boolean
        ' Lets the next PM_LegendItemsFigures return an empty list; without a pending editor
        ' nothing changes.
        If Not IsNothing(m_legItems) Then
            m_legItems.FigureRefs = Nothing
        End If
    End Function

    Public Function PM_LegendPreviewPath() As String
        PM_LegendPreviewPath = String.Empty
        If Not IsNothing(m_legItems) Then
            ' Empty when no editor is pending.
            PM_LegendPreviewPath = m_legItems.LegItemsPreviewPath
        End If
    End Function

    Public Function IsConfigValueValid(ByVal showMsg As Boolean) As Data.PMplusPropertiesDs.PropertySectionsRow
        IsConfigValueValid = Nothing

        Try
            Dim lblId As String = String.Empty
            ' The section id is stored in the drawing under the key "PMplusMapSectionId"; an empty
            ' id leaves the result Nothing.
            AcadObj.CustomConfigId("PMplusMapSectionId", lblId)
            If Not lblId = String.Empty Then
                Dim prpData As New PropertyData

                ' A True result from ReadDefXml leaves the result Nothing, matching its use as a
                ' failure flag in PM_LegendUpdateDocNamen.
                If prpData.ReadDefXml(Config.LegendSettingsFile) Then
                ElseIf prpData.PropertyDs.PropertySections.Rows.Count > 0 Then
                    ' A non-numeric id makes CInt throw, which is shown as a critical message; ids
                    ' of 0 or below give Nothing.
                    Dim prSectionsRowId As Integer = CInt(lblId)
                    If prSectionsRowId > 0 Then
                        IsConfigValueValid = prpData.GetPropertySectionRowById(prSectionsRowId)
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppTitle)
        End Try

        ' The warning appears whenever the result is Nothing and showMsg is True, including after
        ' an exception above.
        If IsNothing(IsConfigValueValid) And showMsg Then
            Msg.MsgBox(Msg.MessageType.Warning, "6091")
        End If
    End Function

#End Region

#Region "LegendOptionen"

    Public Function PM_LegendOptionen() As Boolean
        Dim prpdata As PropertyData = Nothing
        ' The overload neither reads nor writes its ByRef argument, so Nothing is enough here.
        Return PM_LegendOptionen(prpdata)
    End Function

    Public Function PM_LegendOptionen(ByRef prpdata As Data.PropertyData) As Boolean
        PM_LegendOptionen = False
        If ActiveLicense >= 0 Then
            Dim legendOptionsForm As New CfrmLegendenOptionen(Nothing)

            ' The options dialog is shown only when FillData returns False; the result stays False
            ' when licensed and is True when unlicensed.
            If Not legendOptionsForm.FillData Then
                legendOptionsForm.ShowLegOptionForm()
            End If
        Else
            ActiveLicense = m_lizObj.GetPMplusLicenses("PM+", My.Application.Info.DirectoryPath & "\\test.def", True)
            PM_LegendOptionen = True
        End If
    End Function

#End Region

End Class
