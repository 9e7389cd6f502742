''' <summary>
''' Starts the application's layout, map, layout-tools and import wizards and its layout dialogs.
''' Before opening most of them, each entry point calls basMain.AcadObj.ValidateLayoutObj and
''' refreshes the shared CadLayout, so the dialogs work on the current layout. Each wizard object is
''' created on demand, run modally and then dropped, so no state carries over between runs.
''' Exceptions are caught and shown as a message box with Err.Description, not passed on to the
''' caller.
''' </summary>
Friend Module basWizard
    Private m_layoutWizObj As CLayoutWizard
    Private m_layoutDetails As CfrmLayoutDetails
    Private m_mapWizObj As CMapWizard
    Private m_layoutToolsWiz As CLayoutToolsWizard
    ''' <summary>
    ''' This is first read when the module loads and reassigned before each wizard starts, so it
    ''' reflects the layout from the last validation.
    ''' </summary>
    Public CadLayout As Belnotor.Applications.PMplus.CAD.CLayout = basMain.AcadObj.Layout
    Public Enum WizardNumber
        start = 1
        layout = 2
        import = 3
        map = 4
        laytools = 5
    End Enum

    '*** Layout-Wizard ***
    Public Function LayoutWizard(ByVal wizPage As Integer) As Boolean
        Dim ret As Boolean
        '
        'Layout-Wizard starten
        '
        Try
            basMain.AcadObj.ValidateLayoutObj()
            CadLayout = basMain.AcadObj.Layout
            If m_layoutWizObj Is Nothing Then
                m_layoutWizObj = New CLayoutWizard
            End If
            m_layoutWizObj.LayoutWizard(wizPage)
            ' The reference is released after the run, so the next call builds a fresh wizard.
            m_layoutWizObj = Nothing
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

        Return ret
    End Function

    Public Function LayoutDetails() As Boolean
        Dim ret As Boolean
        '
        'Layout-Details starten
        '
        Try
            basMain.AcadObj.ValidateLayoutObj()
            CadLayout = basMain.AcadObj.Layout
            m_layoutDetails = New CfrmLayoutDetails
            m_layoutDetails.OpenForm(True)
            m_layoutDetails = Nothing
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

        Return ret
    End Function

    Public Function LayoutsPlotten() As Boolean
        Dim ret As Boolean
        Dim form As CfrmPlotten
        '
        'Layouts plotten
        '
        Try
            form = New CfrmPlotten
            ' The value is cleared before the first open. Previews repeat only while the form
            ' leaves a non-empty request behind when it closes, and the form is reopened after
            ' each PlotPreview.
            form.StartPlotPreview = String.Empty
            form.OpenForm()
            Do While form.StartPlotPreview <> String.Empty
                basMain.AcadObj.PlotPreview()
                form.OpenForm()
            Loop
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

        Return ret
    End Function

    '*** Import-Wizard ***
    Public Function ImportWizard() As Boolean
        Dim startForm As New frmWizStartpage
        Dim firstFileDialogForm As New frmWizFDialogPage
        Dim parameterForm As New frmWizParameterPage
        Dim resultForm As New frmWizResultPage
        Dim protocolForm As New frmWizProtocolPage

        Dim spRes As Belnotor.Applications.PMplus.Common.Resource = New Belnotor.Applications.PMplus.Common.Resource(Belnotor.Applications.PMplus.basMain.Config.Language)

        ' The five pages are added in navigator order: start, file dialog, parameters, result,
        ' protocol. Only the middle three are tied to the navigator list view.
        Dim spWizard As Belnotor.Applications.PMplus.Wizard.WizardBase = New Belnotor.Applications.PMplus.Wizard.WizardBase(3, spRes)

        'Add Buttons to the Navigator
        spWizard.AddWizardForm(startForm)
        spWizard.AddWizardForm(firstFileDialogForm, "lvNavigatorListView", 0, 50)
        spWizard.AddWizardForm(parameterForm, "lvNavigatorListView", 50, 50)
        spWizard.AddWizardForm(resultForm, "lvNavigatorListView", 10, 10)
        spWizard.AddWizardForm(protocolForm)

        'Start the wizard
        spWizard.WizardTitleTag = "4015"
        ' StartWizard runs modally here, so the form references are released only after the user
        ' finishes or cancels.
        spWizard.StartWizard(2, 2, "Import-Wizard")

        'dispose form
        startForm = Nothing
        firstFileDialogForm = Nothing
        parameterForm = Nothing
        resultForm = Nothing
        protocolForm = Nothing
    End Function

    '*** AddLayouts ***
    Public Function AddLayouts() As List(Of String)
        '
        'Layouts hinzufügen-Dialog starten
        '
        basMain.AcadObj.ValidateLayoutObj()
        CadLayout = basMain.AcadObj.Layout

        Dim ret As List(Of String) = Nothing

        Try
            Dim form As New CfrmAddLayouts
            form.OpenForm()
            ' The form's chosen layout names are returned. The result is Nothing if opening the
            ' form fails.
            ret = form.CommandLayoutNames
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

        Return ret
    End Function

    '*** Map-Wizard ***
    Public Function MapWizard() As Boolean
        Dim ret As Boolean
        '
        'Map-Wizard starten
        '
        Try
            basMain.AcadObj.ValidateLayoutObj()
            CadLayout = basMain.AcadObj.Layout
            If m_mapWizObj Is Nothing Then
                m_mapWizObj = New CMapWizard
            End If
            ' -1 is passed as the starting argument, as is done for the layout-tools wizard.
            m_mapWizObj.MapWizard(-1)
            m_mapWizObj = Nothing
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

        Return ret
    End Function

    '*** LayoutTools-Wizard ***
    Public Function LayoutToolsWizard() As Boolean
        Dim ret As Boolean
        '
        'LayoutTools-Wizard starten
        '
        Try
            basMain.AcadObj.ValidateLayoutObj()
            CadLayout = basMain.AcadObj.Layout
            If m_layoutToolsWiz Is Nothing Then
                m_layoutToolsWiz = New CLayoutToolsWizard
            End If
            m_layoutToolsWiz.LayoutToolsWizard(-1)
            m_layoutToolsWiz = Nothing
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

        Return ret
    End Function

End Module
