' Sets up and runs a six-page wizard on a WizardBase. The pages are a start page, layout
' selection, actions, layout, move-objects and result, with navigator labels held in a shared
' extra-controls form. The constructor builds everything through InitWizardObjects and keeps its
' error flag. LayoutToolsWizard must only be called afterwards, since it drives the WizardBase
' created there.
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Data
Imports Belnotor.Applications.PMplus.Wizard

Public Class CLayoutToolsWizard
    ' Wizard Resourcen
    Private m_res As Resource = New Resource(basMain.Config.Language)
    Private m_errTag As Integer = 1002
    ''' <summary>
    ''' Set once in the constructor from InitWizardObjects, True meaning that setup threw.
    ''' </summary>
    Private m_isError As Boolean = False

    ' Wizard-Controls
    Private m_wizBase As WizardBase
    Private m_wizTitle As String = "Layout-Tools"
    Private m_fStart As New frmWizToolsStartpage
    Private m_fLaySelection As New frmWizToolsLayoutSelectionPage
    Private m_fActions As New frmWizToolsActionsPage
    Private m_fLayout As New frmWizToolsLayoutPage
    Private m_fMoveObjs As New frmWizToolsMoveObjsPage
    Private m_fResult As New frmWizToolsEndpage
    Private m_fXCtlForm As frmWizExtraControls = New frmWizExtraControls

    ' Wizard-Steuerungs-Parameter
    Private m_currentPage As Integer = -1

    Public Sub New()
        m_isError = InitWizardObjects()
    End Sub

    ''' <summary>
    ''' Returns True on failure, not on success. The data-bound layout and result pages load their
    ''' data before any page is registered, so they are already filled when the wizard first shows
    ''' them.
    ''' </summary>
    Public Function InitWizardObjects() As Boolean
        Dim isError As Boolean = False

        Try
            ' Datengebundene Forms bereits jetzt laden
            m_fLayout.InitData()
            m_fResult.InitData()

            ' initiale Steuerelemente in den Wizardrahmen einbringen (extended Controls)
            If (basMain.Config.StartseiteMap <> "1") Then
                ' The start-page label is left out when StartseiteMap is "1", the same setting
                ' that makes LayoutToolsWizard begin its first pass with StartWizard(2, 2, title).
                m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4059, 1)
            End If
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4281, 2)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4282, 3)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4283, 4)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4284, 5)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4285, 6)

            ' Resourcen in Extracontrol Form (Toolleiste) eintragen
            m_fXCtlForm.GetFormResStrings(m_res.StrResManager)

            m_wizBase = New WizardBase(5, m_res)
            ' Replaces the "Layout-Tools" default with resource text 4401; if anything above
            ' throws, the default stays.
            m_wizTitle = m_res.GetResStringValue(4401)
            m_wizBase.WizardControlsForm = m_fXCtlForm

            ' Wizard Pages bekanntgeben
            m_wizBase.AddWizardForm(m_fStart)
            ' Every page after the start page is registered against the same navigator control
            ' with the same two numbers.
            m_wizBase.AddWizardForm(m_fLaySelection, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fActions, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fLayout, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fMoveObjs, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fResult, "ctlNavigatorLabels", 6, 70)

            ' weitere Einstellungen
            Wizard.WizardBase.CloseQuestionTextTag = "1525"
            m_wizBase.WizardTitleTag = "4051"

        Catch ex As Exception
            ' A failure leaves the remaining steps undone; if it came before m_wizBase was
            ' assigned, LayoutToolsWizard later throws on it and also returns True.
            isError = True
        End Try
        Return isError

    End Function

    ''' <summary>
    ''' Returns True on error. An initPage of -1 or below leaves the first page to the StartseiteMap
    ''' setting; any other value is passed to StartWizard as the page to open.
    ''' </summary>
    Public Function LayoutToolsWizard(ByVal initPage As Integer) As Boolean
        Dim isError As Boolean = False
        Dim returnVal As WizardBase.PageCloseMode = WizardBase.PageCloseMode.Action
        Dim isInitPage As Boolean = False

        Try
            ' Startseite übergeben
            If initPage > -1 Then
                isInitPage = True
                m_currentPage = initPage
            End If

            ' Each pass that closes with Action reopens the wizard at the page it was left on,
            ' because isInitPage stays True after the first pass.
            Do Until returnVal <> WizardBase.PageCloseMode.Action
                ' Example: initPage -1 with StartseiteMap "1" takes this branch once; later passes
                ' have isInitPage True, so they reopen at ExitPage, or fall to the title-only
                ' start if ExitPage is -1.
                If (basMain.Config.StartseiteMap = "1" And isInitPage = False) Then
                    m_wizBase.StartWizard(2, 2, m_wizTitle)
                ElseIf m_currentPage > -1 And isInitPage = True Then
                    m_wizBase.StartWizard(m_currentPage)
                Else
                    m_wizBase.StartWizard(m_wizTitle)
                End If
                ' ExitPage and CloseMode are read right after StartWizard returns, so they
                ' describe the pass that just ended.
                m_currentPage = m_wizBase.ExitPage
                isInitPage = True
                returnVal = WizardBase.CloseMode

                ' Save, like every close mode but Action, ends the loop after this check.
                Select Case returnVal
                    Case WizardBase.PageCloseMode.Save
                        If WizardBase.CloseResult = WizardBase.PageCloseMode.Save Then

                        End If
                        If WizardBase.CloseResult = WizardBase.PageCloseMode.Cancel Then

                        End If
                End Select
            Loop

        Catch ex As Exception
            ' Any exception in the loop, including one from an unset m_wizBase, ends the wizard
            ' and is reported only through the True result.
            isError = True
        End Try
        Return isError

    End Function
End Class
