Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Wizard

''' <summary>
''' Drives the layout wizard over nine pages. Errors during construction are kept in IsError instead
''' of being thrown.
''' </summary>
Public Class CLayoutWizard
    Private m_errTag As Integer = 1002
    Private m_isError As Boolean = False

    ' Wizard-Controls
    Private m_fStart As New frmWizStartpage
    Private m_fLayout As New frmWizLayoutPage
    Private m_fLayObj As New frmWizLayoutObjPage
    Private m_fLayPView As New frmWizLayoutPViewPage
    Private m_fLayPOView As New frmWizLayoutPViewPage
    Private m_fLayBlk As New frmWizLayoutBlockPage
    Private m_fLayBlks As New frmWizLayoutBlocksPage
    Private m_fResult As New frmWizLayoutEndPage
    Private m_fLayAttrib As New frmWizLayoutAttribPage
    Private m_fXCtlForm As frmWizExtraControls = New frmWizExtraControls
    Private m_wizBase As WizardBase
    Private m_wizTitle As String = "Layout-Wizard"
    Private m_currentPlotter As PlotterOffset = Nothing
    Private m_currentPage As Integer = -1

    Public Sub New()
        m_isError = InitWizardObjects()
    End Sub

#Region "Public Properties"

    Public Property CurrentPage() As Integer
        Get
            Return m_currentPage
        End Get
        Set(ByVal value As Integer)
            m_currentPage = value
        End Set
    End Property

    Public Property IsError() As Boolean
        Get
            Return m_isError
        End Get
        Set(ByVal value As Boolean)
            m_isError = value
        End Set
    End Property

#End Region

#Region "Methoden"

    Public Function InitWizardObjects() As Boolean

        Dim isError As Boolean = False

        Try
            ' Datengebundene Forms bereits jetzt laden
            m_fLayout.InitData()
            m_fLayObj.InitData()
            ' m_fLayPView and m_fLayPOView share one form type. Only the PageViewType passed here
            ' tells them apart.
            m_fLayPView.InitData(CAD.CLayout.PageViewType.PageView)
            m_fLayPOView.InitData(CAD.CLayout.PageViewType.PageOverView)
            m_fLayBlk.InitData()
            m_fLayBlks.InitData()
            m_fLayAttrib.InitData()

            ' initiale Steuerelemente in den Wizardrahmen einbringen (extended Controls)
            If (basMain.Config.Startseite <> "1") Then m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4059, 1)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4060, 2)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4061, 3)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4062, 4)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4063, 5)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4066, 6)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4067, 7)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4064, 8)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4065, 9)

            ' die Teillayout-Minitoolbar ausblenden
            m_fXCtlForm.ctlNavigatorLabels.EnabledLinkLabelItems(False, 3, 9)

            ' Resourcen in Extracontrol Form (Toolleiste) eintragen
            Dim res As Resource = New Resource(basMain.Config.Language)
            m_fXCtlForm.GetFormResStrings(res.StrResManager)
            m_wizBase = New WizardBase(2, res)
            m_wizTitle = res.GetResStringValue(4400)
            m_wizBase.WizardControlsForm = m_fXCtlForm

            ' Wizard Pages bekanntgeben
            m_wizBase.AddWizardForm(m_fStart)
            m_wizBase.AddWizardForm(m_fLayout, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fLayObj, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fLayPView, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fLayPOView, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fLayBlk, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fLayBlks, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fLayAttrib, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fResult, "ctlNavigatorLabels", 6, 70)

            ' weitere Einstellungen
            WizardBase.CloseQuestionTextTag = "1501"
            m_wizBase.WizardTitleTag = "4050"

        Catch ex As Exception
            isError = True
        End Try
        Return isError

    End Function

    ''' <summary>
    ''' -1 means no preset page, so the configured start applies.
    ''' </summary>
    Public Function LayoutWizard() As Boolean
        Return LayoutWizard(-1)
    End Function

    Public Function LayoutWizard(ByVal initPage As Integer) As Boolean
        Dim isError As Boolean = False
        Dim returnVal As WizardBase.PageCloseMode = WizardBase.PageCloseMode.Action
        Dim isInitPage As Boolean = False

        Try
            If Not CadLayout Is Nothing Then CadLayout.AutoEditDetails = False  ' False damit Teillayout nicht überschrieben werden
            ' The plot settings of the layout as it was, for an undo on Abbrechen.
            If CadLayout.IsActiveLayout Then CadLayout.BackupLayoutData()

            ' Startseite übergeben
            If initPage > -1 Then
                isInitPage = True
                m_currentPage = initPage
            End If

            ' When the wizard is entered past page 2, the layout page is filled from the active
            ' layout before it opens. With -1 or a page up to 2, the values from InitData remain.
            If initPage > 2 Then
                m_fLayout.FillData(basMain.AcadObj.GetActiveLayout(String.Empty))
            End If

            ' The wizard is reopened at its exit page for as long as a pass ends with Action.
            Do Until returnVal <> WizardBase.PageCloseMode.Action
                If (basMain.Config.Startseite = "1" And isInitPage = False) Then
                    m_wizBase.StartWizard(2, 2, m_wizTitle)
                ElseIf m_currentPage > -1 And isInitPage = True Then
                    m_wizBase.StartWizard(m_currentPage)
                Else
                    m_wizBase.StartWizard(m_wizTitle)
                End If
                m_currentPage = m_wizBase.ExitPage
                isInitPage = True
                returnVal = WizardBase.CloseMode

                Select Case returnVal
                    Case WizardBase.PageCloseMode.Save
                        ' A Save close ends the loop. The answer (Yes: Save, No: Reject) decides whether
                        ' the backup layout is deleted, keeping the changes, or restored, undoing them;
                        ' a layout added in this run is removed.
                        If WizardBase.CloseResult = WizardBase.PageCloseMode.Save Then
                            CadLayout.DeleteBackupLayout()
                        End If
                        If WizardBase.CloseResult = WizardBase.PageCloseMode.Reject Then
                            If CadLayout.NewLayout Then CadLayout.DeleteLayout() Else CadLayout.RestoreBackupLayout(CadLayout.SaveValues)
                        End If
                    Case WizardBase.PageCloseMode.Action
                        ' CreateBy and the corner picks of the frame and viewport pages ask for a corner
                        ' and reopen the wizard, and MoveInto ends the loop with Layout. Any other
                        ' action reopens the wizard unchanged.
                        Select Case CadLayout.JigAction
                            Case CAD.CLayout.ObjectAction.CreateBy, CAD.CLayout.ObjectAction.Rectangle, CAD.CLayout.ObjectAction.JigBorderCorner
                                ' Neuanlage des Layouts
                                CadLayout.JigCorner = basMain.AcadObj.GetCorner(WizardBase.Res.GetResStringValue(4105), WizardBase.Res.GetResStringValue(4106), True)
                                ' Continue Do re-tests the loop condition while returnVal is still
                                ' Action, so the wizard is shown again.
                                Continue Do
                            Case CAD.CLayout.ObjectAction.MoveInto
                                ' Ändern der Maßstabsposition
                            Case Else
                                Continue Do ' nicht escapen
                        End Select
                        returnVal = WizardBase.PageCloseMode.Close
                End Select
            Loop
            ' The next run edits the layout made in this one.
            CadLayout.NewLayout = False

        Catch ex As Exception
            isError = True
        End Try
        Return isError

    End Function

#End Region
End Class
