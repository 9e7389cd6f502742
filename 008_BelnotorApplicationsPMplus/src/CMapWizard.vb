' Runs a six-page map wizard built on WizardBase. InitWizardObjects creates the per-page enable
' flags, hands this object to each page form, and registers the forms and navigator labels;
' MapWizard then shows the wizard repeatedly. Whenever the wizard closes with an Action request,
' the CAD pick selected by WizAction (corner points or polygon) runs outside the dialog. Its
' coordinates are written to the area page's text boxes, and the wizard reopens at the page it was
' left on. EnabledNavItems turns the flags and any existing maps into enabled navigator links, and
' Boolean results are True on failure.
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Wizard

Public Class CMapWizard

#Region " Fields "

    ''' <summary>
    ''' MapWizard reads this after an Action close; only corner and polygon lead to work there, and
    ''' any other value just reopens the wizard.
    ''' </summary>
    Public Enum ObjectAction
        none = 0
        move = 1
        rotate = 2
        corner = 3
        plot = 4
        position = 5
        textvalue = 6
        polygon = 7
    End Enum

    ''' <summary>
    ''' Keys of SetActionState: the area set enables page 4.
    ''' </summary>
    Public Enum ObjectActionState
        Areaset = 3
    End Enum

    Private m_res As New Resource(Config.Language)
    Private m_errTag As Integer = 1002
    Private m_isError As Boolean = False

    ''' <summary>
    ''' Page forms, in the order InitWizardObjects adds them to the wizard.
    ''' </summary>
    Private m_fStart As New frmWizStartpageKS
    Private m_fTemplate As New frmWizTemplatePageKS
    Private m_fArea As New frmWizAreaPageKS
    Private m_fCreate As New frmWizCeateMapsPageKS
    Private m_fManage As New frmWizManageMapsPageKS
    Private m_fResult As New frmWizMapsEndPageKS
    ''' <summary>
    ''' Enable flag per navigator page number 1 to 6, read by EnabledNavItems; only keys created in
    ''' InitWizardObjects can be changed.
    ''' </summary>
    Private m_stateAction As Dictionary(Of Short, Boolean)
    ''' <summary>
    ''' Form holding the shared wizard controls, including the navigator labels that the pages are
    ''' attached to.
    ''' </summary>
    Private m_fXCtlForm As New frmWizExtraControls
    Private m_wizTitle As String = String.Empty

    Private m_wizBase As WizardBase
    Private m_wizAction As ObjectAction
    ''' <summary>
    ''' -1 means no page was chosen; after each wizard run it holds WizardBase.ExitPage, so the next
    ''' run resumes there.
    ''' </summary>
    Private m_currentPage As Integer = -1

    Private m_areaCorner As List(Of Double)
    Private m_areaPolygon As List(Of Double)

#End Region

#Region " Constructor "

    Public Sub New()
        ' Construction builds the whole wizard, and a failure is reported only through IsError.
        m_isError = Me.InitWizardObjects
    End Sub

#End Region

#Region " Properites "

    Public ReadOnly Property Res As Resource
        Get
            Return m_res
        End Get
    End Property

    Public Property CurrentPage As Integer
        Get
            Return m_currentPage
        End Get
        Set(ByVal value As Integer)
            m_currentPage = value
        End Set
    End Property

    Public Property IsError As Boolean
        Get
            Return m_isError
        End Get
        Set(ByVal value As Boolean)
            m_isError = value
        End Set
    End Property

    Public Property WizAction As ObjectAction
        Get
            Return m_wizAction
        End Get
        Set(ByVal value As CMapWizard.ObjectAction)
            m_wizAction = value
        End Set
    End Property

    Public Property AreaCorner As List(Of Double)
        Get
            Return m_areaCorner
        End Get
        Set(ByVal value As List(Of Double))
            m_areaCorner = value
        End Set
    End Property

    Public Property AreaPolygon As List(Of Double)
        Get
            Return m_areaPolygon
        End Get
        Set(ByVal value As List(Of Double))
            m_areaPolygon = value
        End Set
    End Property

#End Region

#Region " Methods "


    Public Function SetActionState(ByVal pageNr As Short, ByVal stateAction As Boolean) As Boolean
        ' Unknown page numbers are ignored rather than added.
        If (m_stateAction.ContainsKey(pageNr) = True) Then
            m_stateAction(pageNr) = stateAction
        End If

    End Function

    Public Function GetActionState(ByVal pageNr As Short) As Boolean
        Dim errvalue As Boolean = False

        ' Pages without a flag count as disabled.
        If (m_stateAction.ContainsKey(pageNr) = True) Then
            errvalue = m_stateAction(pageNr)
        End If
        Return errvalue
    End Function

    Public Function InitWizardObjects() As Boolean
        Dim errvalue As Boolean = False

        Try

            m_stateAction = New Dictionary(Of Short, Boolean)

            ' Pages 1 and 2 start enabled, and pages 3 to 6 stay disabled until SetActionState
            ' switches them on.
            For i As Short = 1 To 6 Step 1 ' 6 = Seiteneinstellungen
                If i > 2 Then ' ab Vorlagenkonfiguration (1-3)
                    m_stateAction.Add(i, False)
                Else
                    m_stateAction.Add(i, True)
                End If
            Next

            ' Each page receives this instance before the forms are registered with WizardBase.
            m_fTemplate.InitData(Me)
            m_fArea.InitData(Me)
            m_fCreate.InitData(Me)
            m_fManage.InitData(Me)
            m_fResult.InitData(Me)

            ' With the setting "1" there is no label for page 1, and MapWizard's first run starts
            ' at page 2.
            If (Config.StartseiteMap <> "1") Then
                m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4059, 1)
            End If

            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4281, 2)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4282, 3)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4283, 4)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4284, 5)
            m_fXCtlForm.ctlNavigatorLabels.AddPanelItemTag(4285, 6)


            m_fXCtlForm.GetFormResStrings(m_res.StrResManager)
            ' Resource strings are loaded into the controls form before the form is attached to
            ' the wizard.
            m_wizBase = New WizardBase(4, m_res)
            m_wizTitle = m_res.GetResStringValue(4401)
            m_wizBase.WizardControlsForm = m_fXCtlForm
            ' The start page is added without the navigator; the other five pages share it.
            m_wizBase.AddWizardForm(m_fStart)
            m_wizBase.AddWizardForm(m_fTemplate, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fArea, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fCreate, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fManage, "ctlNavigatorLabels", 6, 70)
            m_wizBase.AddWizardForm(m_fResult, "ctlNavigatorLabels", 6, 70)

            WizardBase.CloseQuestionTextTag = "1525"
            m_wizBase.WizardTitleTag = "4051"

        Catch ex As Exception
            errvalue = True
        End Try

        Return errvalue
    End Function


    Public Function MapWizard() As Boolean
        Return MapWizard(-1)
    End Function

    Public Function MapWizard(ByVal initPage As Integer) As Boolean
        Dim errvalue As Boolean = False

        Try
            'Beim Aufruf vom Hauptfenster die VB6-Version (Werte müssten dort stimmen)
            If Not (basWizard.CadLayout Is Nothing) Then
                ' The layout's search lists and existing temporary maps are refreshed, so
                ' MapPolygons matches the drawing before the start page is chosen.
                basWizard.CadLayout.InitMapSearchLists()
                basWizard.CadLayout.AutoEditDetails = False
                basWizard.CadLayout.GetExistsTempMaps()
                If Not (basWizard.CadLayout.MapPolygons Is Nothing) Then
                    If (basWizard.CadLayout.MapPolygons.Count > 0) Then
                        Dim existTempMap As Boolean = False
                        basWizard.CadLayout.SetTempMapsParentLayout(existTempMap)
                        ' When SetTempMapsParentLayout sets existTempMap, the template page is
                        ' pointed at the layout's active viewport and the wizard opens at page
                        ' 5.
                        If (existTempMap = True) Then
                            m_fTemplate.GetViewportByLayout(basWizard.CadLayout.Bezeichnung, basWizard.CadLayout.ActiveViewport)
                            initPage = 5
                        End If
                    End If
                End If
            End If

            Dim dlgResult As WizardBase.PageCloseMode = WizardBase.PageCloseMode.Action
            Dim getParams As Boolean = False
            ' An explicit start page, passed by the caller or set by the temporary-map check
            ' above, makes the first run open there.
            If (initPage > -1) Then
                getParams = True
                m_currentPage = initPage
            End If

            ' The template page's layout selection is cleared when starting past page 2, which
            ' includes the page 5 case above.
            If (initPage > 2) Then
                m_fTemplate.cboLayout.SelectedIndex = -1
                m_fTemplate.cboLayout.Text = ""
            End If

            Do
                ' This choice matters only on the first run: with the setting "1" and no start
                ' page the wizard opens at page 2, and afterwards getParams is True, so every
                ' rerun opens at the page last left.
                If ((Config.StartseiteMap = "1") And Not (getParams = True)) Then
                    m_wizBase.StartWizard(2, 2, m_wizTitle)
                Else
                    If ((m_currentPage > -1) And (getParams = True)) Then
                        m_wizBase.StartWizard(m_currentPage)
                    Else
                        m_wizBase.StartWizard(m_wizTitle)
                    End If
                End If
                ' Stored so the loop reopens on the same page after a CAD pick.
                m_currentPage = m_wizBase.ExitPage
                getParams = True
                dlgResult = WizardBase.CloseMode
                ' Only an Action close repeats the loop; Close, including Cancel, and any other
                ' mode end it after this pass.
                Select Case dlgResult
                    Case WizardBase.PageCloseMode.Close
                        Select Case WizardBase.CloseResult
                            Case WizardBase.PageCloseMode.Cancel
                        End Select
                    Case WizardBase.PageCloseMode.Action
                        Select Case m_wizAction
                            Case ObjectAction.corner
                                Dim points As List(Of Double)
                                ' The list is read as three values per point, so indices 0,1 and
                                ' 3,4 fill the X and Y boxes of the two corners.
                                points = AcadObj.GetCornerPoints(WizardBase.Res.GetResStringValue(4105), WizardBase.Res.GetResStringValue(4106), True)
                                If Not (points Is Nothing) Then
                                    m_fArea.txtEP1X.Text = AcadObj.ConvertDoubleToString(points(0))
                                    m_fArea.txtEP1Y.Text = AcadObj.ConvertDoubleToString(points(1))
                                    m_fArea.txtEP2X.Text = AcadObj.ConvertDoubleToString(points(3))
                                    m_fArea.txtEP2Y.Text = AcadObj.ConvertDoubleToString(points(4))
                                End If

                            Case ObjectAction.polygon
                                ' The picked polygon is kept on the area page, then reduced to two
                                ' points that use the same three-values-per-point layout as the
                                ' corner case.
                                m_fArea.AreaPolygon = AcadObj.GetCoordinatesByPolygon()
                                If Not (m_fArea.AreaPolygon Is Nothing) Then
                                    Dim pointPolygon As List(Of Double)
                                    pointPolygon = AcadObj.GetCoordinatesByPoints(m_fArea.AreaPolygon, False)
                                    m_fArea.txtEP1X.Text = AcadObj.ConvertDoubleToString(pointPolygon(0))
                                    m_fArea.txtEP1Y.Text = AcadObj.ConvertDoubleToString(pointPolygon(1))
                                    m_fArea.txtEP2X.Text = AcadObj.ConvertDoubleToString(pointPolygon(3))
                                    m_fArea.txtEP2Y.Text = AcadObj.ConvertDoubleToString(pointPolygon(4))
                                End If
                        End Select
                End Select
            Loop While dlgResult = WizardBase.PageCloseMode.Action
        Catch ex As Exception
            errvalue = True
        End Try
        Return errvalue
    End Function

    Public Function EnabledNavItems(ByVal navctl As Controls.ExtendedNavigatorControl) As Boolean
        Return EnabledNavItems(navctl, False)
    End Function
    Public Function EnabledNavItems(ByVal navctl As Controls.ExtendedNavigatorControl, ByVal tmpMapsExists As Boolean) As Boolean
        Dim errvalue As Boolean = False

        Try
            ' Existing maps, either passed in or found in the CAD layout's MapPolygons, unlock
            ' every navigator item.
            Dim hasContent As Boolean = tmpMapsExists

            If Not (hasContent) Then
                If Not (basWizard.CadLayout Is Nothing) AndAlso Not (basWizard.CadLayout.MapPolygons Is Nothing) Then
                    If (basWizard.CadLayout.MapPolygons.Count > 0) Then hasContent = True
                End If
            End If

            ' All links are disabled first, so only the ones enabled below stay active.
            navctl.EnabledLinkLabelItems(False)

            If (hasContent = True) Then
                navctl.EnabledLinkLabelItems(True)
            Else
                ' Without maps, items 1 and 2 are always open, item 3 follows the flag of page 2
                ' and item 4 the flag of page 3. With the starting flags that enables items 1 to
                ' 3, and item 4 opens once SetActionState(3, True) is called, the value that
                ' ObjectActionState.Areaset names.
                navctl.EnabledLinkLabelItems(True, 1, 2)
                If (GetActionState(2) = True) Then
                    navctl.EnabledLinkLabelItems(True, 3)
                End If
                If (GetActionState(3) = True) Then
                    navctl.EnabledLinkLabelItems(True, 4)
                End If

            End If
        Catch ex As Exception
            errvalue = True
        End Try

        Return (errvalue)

    End Function

#End Region

End Class
