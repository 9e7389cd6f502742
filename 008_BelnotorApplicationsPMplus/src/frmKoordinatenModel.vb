''' <summary>
''' Provides the dialog for choosing which corner coordinates to produce and keeps all real work in
''' the controller object held in m_cfrmKoordinatenModel. Clicking a corner checkbox clears the
''' other corners of the same RW or HW kind, so at most one of each stays checked, and the
''' controller then re-evaluates the OK button. The optSymbol option picks the tab page, and
''' chkRwAngle swaps which set of RW labels is visible. The buttons and the Activated event hand off
''' to the controller, and resource strings are loaded on Load and settings saved on closing.
''' </summary>
Public Class frmKoordinatenModel
    ''' <summary>
    ''' Every handler except SetCoordinatesPage uses this without a Nothing check, so it must be
    ''' assigned before the user can interact with the form.
    ''' </summary>
    Public m_cfrmKoordinatenModel As CfrmKoordinatenModel


    'Die Einstellung jeweils eines RW kann nur 1x vorkommen
    Private Function SetCoordinatesCheckState(ByVal ctlName As String) As Boolean
        Dim ctl As Control
        Dim strName As String
        Try
            'Das 4. und 5. Zeichen des Controlnamens enthält RW bzw. HW
            strName = ctlName.Substring(3, 2)
            For Each ctl In pnlCoordinates.Controls
                ' Labels in the panel are excluded by type name so that only checkboxes are
                ' compared and cast.
                If ctl.GetType().Name <> "ExtendedVerticalLabel" Then
                    If ctl.Name.Substring(3, 2) = strName Then
                        If ctl.Name <> ctlName Then
                            CType(ctl, CheckBox).Checked = False
                        End If
                    End If
                End If
            Next
            m_cfrmKoordinatenModel.EnabledOkButton()
        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' The handlers use Click rather than CheckedChanged, so unchecking boxes in code does not
    ''' raise them again and cause recursive calls.
    ''' </summary>
    Private Sub chkRWRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRWRO.Click
        SetCoordinatesCheckState("chkRWRO")
    End Sub

    Private Sub chkHWRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHWRO.Click
        SetCoordinatesCheckState("chkHWRO")
    End Sub

    Private Sub chkHWRU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHWRU.Click
        SetCoordinatesCheckState("chkHWRU")
    End Sub

    Private Sub chkRWRU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRWRU.Click
        SetCoordinatesCheckState("chkRWRU")
    End Sub


    Private Sub chkRWLU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRWLU.Click
        SetCoordinatesCheckState("chkRWLU")
    End Sub

    Private Sub chkHWLU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHWLU.Click
        SetCoordinatesCheckState("chkHWLU")
    End Sub

    Private Sub chkHWLO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHWLO.Click
        SetCoordinatesCheckState("chkHWLO")
    End Sub


    Private Sub chkRWLO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRWLO.Click
        SetCoordinatesCheckState("chkRWLO")
    End Sub


    ''' <summary>
    ''' Two parallel sets of RW labels exist, and only one set is visible at a time: the "1" set
    ''' when the angle option is checked, the plain set otherwise. Load gives both sets the same
    ''' text.
    ''' </summary>
    Private Sub chkRwAngle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRwAngle.CheckedChanged
        If chkRwAngle.Checked = True Then
            lblRWLO.Visible = False
            lblRWLU.Visible = False
            lblRWRO.Visible = False
            lblRWRU.Visible = False
            lblRWLO1.Visible = True
            lblRWLU1.Visible = True
            lblRWRO1.Visible = True
            lblRWRU1.Visible = True
        Else
            lblRWLO.Visible = True
            lblRWLU.Visible = True
            lblRWRO.Visible = True
            lblRWRU.Visible = True
            lblRWLO1.Visible = False
            lblRWLU1.Visible = False
            lblRWRO1.Visible = False
            lblRWRU1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows tab 0 for the symbol option and tab 1 otherwise.
    ''' </summary>
    Private Function SetCoordinatesPage() As Boolean
        If optSymbol.Checked = True Then
            tabCoordinates.SelectTab(0)
        Else
            tabCoordinates.SelectTab(1)
        End If
        ' optSymbol can raise CheckedChanged before the controller is assigned, hence this check.
        If Not m_cfrmKoordinatenModel Is Nothing Then
            m_cfrmKoordinatenModel.EnabledOkButton()
        End If
    End Function

    Private Sub frmKoordinatenModel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        basRessourcen.SaveFormsettings(Me)
    End Sub

    Private Sub frmKoordinatenModel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resource strings must load first, so the copies below take the localized RW and HW texts
        ' rather than the designer texts.
        basRessourcen.GetFormResStrings(Me)
        lblRWLO.Text = lblRW.Text
        lblRWLU.Text = lblRW.Text
        lblRWRO.Text = lblRW.Text
        lblRWRU.Text = lblRW.Text
        lblRWLO1.Text = lblRW.Text
        lblRWLU1.Text = lblRW.Text
        lblRWRO1.Text = lblRW.Text
        lblRWRU1.Text = lblRW.Text
        chkHWLO.Text = lblHW.Text
        chkHWLU.Text = lblHW.Text
        chkHWRO.Text = lblHW.Text
        chkHWRU.Text = lblHW.Text
    End Sub

    Private Sub optSymbol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSymbol.CheckedChanged
        SetCoordinatesPage()
    End Sub

    Private Sub txtDisHor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Exit Sub
    End Sub

    Private Sub tagres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tagres.Click
        basRessourcen.GenerateTagResvalues(Me, 6601)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        m_cfrmKoordinatenModel.CloseForm()
    End Sub

    Private Sub cmdOptionen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOptionen.Click
        basMain.SetCurrentOptionDetails(7)
    End Sub

    ''' <summary>
    ''' OK, Select and Extend only delegate to the controller, which does the coordinate work.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        m_cfrmKoordinatenModel.CreateCoords()
    End Sub

    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        m_cfrmKoordinatenModel.SelectPointsByCorner()
    End Sub

    Private Sub cmdExtend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExtend.Click
        m_cfrmKoordinatenModel.SetPointsByExtents()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        basHelp.ShowHelp(Common.frmPdfViewer.DocItem.coordinatesmodel)
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus, so the coordinate texts are rebuilt on
    ''' every return to this dialog, not only once.
    ''' </summary>
    Private Sub frmKoordinatenModel_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        m_cfrmKoordinatenModel.CreateCoordTextsByList()
    End Sub

    Private Sub chkRWLO_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRWLO.CheckedChanged
    End Sub

    Private Sub tabCoordinates_TabIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tabCoordinates.TabIndexChanged
    End Sub
End Class
