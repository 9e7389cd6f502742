''' <summary>
''' A wizard page for entering a rectangular area as two corner points, or for leaving the page so a
''' corner pick or polyline action can run. Load fills empty fields from the view extents and
''' restores any snap setting saved before a corner pick. cmdExtend fills the fields from the
''' document extents, rounded through AdjustDoubleBySnap when cboFang holds a positive value.
''' Closing with Weiter parses the four fields into the wizard's AreaCorner and marks the area as
''' set. On every close, the wizard receives m_areaPolygon if chkPoly is checked, and Nothing
''' otherwise.
''' </summary>
Public Class frmWizAreaPageKS
    Private m_mapWizard As CMapWizard
    ''' <summary>
    ''' -1 means no saved snap is waiting. cmdSelect fills this and m_snapMode through GetSnap, and
    ''' the next Load restores them and resets this to -1.
    ''' </summary>
    Private m_snapValue As Double = -1
    Private m_snapMode As Boolean
    ''' <summary>
    ''' Flat list of doubles; the polyline group is shown only when it holds more than 8 values.
    ''' </summary>
    Private m_areaPolygon As List(Of Double)
    Private m_navctl As Controls.ExtendedNavigatorControl

#Region "properties"
    Public Property MapWizard() As CMapWizard
        Get
            Return m_mapWizard
        End Get
        Set(ByVal Value As CMapWizard)
            m_mapWizard = Value
        End Set
    End Property
    Public Property AreaPolygon() As List(Of Double)
        Get
            Return m_areaPolygon
        End Get
        Set(ByVal Value As List(Of Double))
            m_areaPolygon = Value
        End Set
    End Property

#End Region
    Private Sub frmWizAreaPageKS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Settings are saved before parsing, so they are stored even when the close is cancelled
        ' below.
        basRessourcen.SaveFormsettings(Me)
        If Me.WizardControl.ButtonValue = PageButtons.Weiter Then
            Dim ep1X, ep1Y, ep2X, ep2Y As Double
            Try
                ep1X = Convert.ToDouble(Me.txtEP1X.Text)
                ep1Y = Convert.ToDouble(Me.txtEP1Y.Text)
                ep2X = Convert.ToDouble(Me.txtEP2X.Text)
                ep2Y = Convert.ToDouble(Me.txtEP2Y.Text)
            Catch Exc As Exception
                MsgBox(Exc.Message)
                ' The wizard's own close check runs after this handler and keeps the page open only so.
                e.Cancel = True
                ' Together with the next two lines, this turns the failed Weiter into a cancel
                ' with return value 0.
                WizardControl.ButtonValue = PageButtons.Abbrechen
                Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Cancel
                Wizard.WizardBase.FormReturnValue = 0
                Return
            End Try
            ' Six values, X, Y, Z for each corner with Z fixed at 0. For example, fields 10, 20,
            ' 110, 220 give 10, 20, 0, 110, 220, 0.
            Me.m_mapWizard.AreaCorner = New List(Of Double)
            Me.m_mapWizard.AreaCorner.Add(ep1X)
            Me.m_mapWizard.AreaCorner.Add(ep1Y)
            Me.m_mapWizard.AreaCorner.Add(0)
            Me.m_mapWizard.AreaCorner.Add(ep2X)
            Me.m_mapWizard.AreaCorner.Add(ep2Y)
            Me.m_mapWizard.AreaCorner.Add(0)
            Me.m_mapWizard.SetActionState(CMapWizard.ObjectActionState.Areaset, True)
        End If
        ' This runs for every button, not only Weiter, so the checkbox alone decides whether the
        ' wizard gets the polygon.
        If Me.chkPoly.Checked Then
            Me.m_mapWizard.AreaPolygon = Me.m_areaPolygon
        Else
            Me.m_mapWizard.AreaPolygon = Nothing
        End If
    End Sub
    Private Sub frmWizAreaPageKS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        basRessourcen.GetFormResStrings(Me, 1)
        ' The control is looked up once and reused on later loads.
        If m_navctl Is Nothing Then m_navctl = Wizard.WizardBase.GetNavigatorControlByForm(Me)
        m_mapWizard.EnabledNavItems(m_navctl)

        Wizard.WizardBase.CloseQuestionTextTag = "1525"
        basMain.AcadObj.SetActiveSpace(True)
        ' The fields are prefilled only when all four still read "0". Items 0, 1, 3 and 4 are
        ' taken, so items 2 and 5 are skipped.
        If Me.txtEP1X.Text = "0" And Me.txtEP1Y.Text = "0" And Me.txtEP2X.Text = "0" And Me.txtEP2Y.Text = "0" Then
            Dim extents As List(Of String) = basMain.AcadObj.GetViewExtentsAsStrings
            If Not extents Is Nothing Then
                txtEP1X.Text = extents.Item(0)
                txtEP1Y.Text = extents.Item(1)
                txtEP2X.Text = extents.Item(3)
                txtEP2Y.Text = extents.Item(4)
            End If
        End If
        Me.WizardControl.EnabledNextButton = True
        If m_areaPolygon Is Nothing Then
            Me.grpPolyline.Visible = False
        ElseIf m_areaPolygon.Count > 8 Then
            Me.grpPolyline.Visible = True
        Else
            Me.grpPolyline.Visible = False
        End If
        ' This restores the snap that cmdSelect replaced once the page reopens.
        If Me.m_snapValue > -1 Then
            basMain.AcadObj.SetSnap(m_snapValue, m_snapMode)
            Me.m_snapValue = -1
        End If
    End Sub

    Public Function InitData(ByVal mapWizard As CMapWizard) As Boolean
        Dim lError As Boolean
        Try
            If Not mapWizard Is Nothing Then
                Me.m_mapWizard = mapWizard
            End If
            ' A value of 0 makes SetExtentsValues take the unrounded string extents until the user
            ' enters a positive value.
            Me.cboFang.Text = 0
        Catch Exc As Exception
            MsgBox(Exc.Message)
            lError = True
        End Try
        Return lError
    End Function

    Private Function SetExtentsValues() As Boolean
        Dim lError As Boolean
        Try
            basMain.AcadObj.SetActiveSpace(True)
            ' Non-numeric text throws here and is shown in a message box, and the function returns
            ' True.
            Dim roundValue As Double = Convert.ToDouble(Me.cboFang.Text)
            If roundValue > 0 Then
                Dim extents As List(Of Double) = basMain.AcadObj.GetDocExtents
                If Not extents Is Nothing Then
                    Me.txtEP1X.Text = basCommon.AdjustDoubleBySnap(extents.Item(0), roundValue, False).ToString
                    Me.txtEP1Y.Text = basCommon.AdjustDoubleBySnap(extents.Item(1), roundValue, False).ToString
                    ' The first corner passes False and the second True to AdjustDoubleBySnap.
                    Me.txtEP2X.Text = basCommon.AdjustDoubleBySnap(extents.Item(3), roundValue, True).ToString
                    Me.txtEP2Y.Text = basCommon.AdjustDoubleBySnap(extents.Item(4), roundValue, True).ToString
                End If
            Else
                Dim extents As List(Of String) = basMain.AcadObj.GetDocExtentsAsStrings
                If Not extents Is Nothing Then
                    Me.txtEP1X.Text = extents.Item(0)
                    Me.txtEP1Y.Text = extents.Item(1)
                    Me.txtEP2X.Text = extents.Item(3)
                    Me.txtEP2Y.Text = extents.Item(4)
                End If
            End If
        Catch Exc As Exception
            MsgBox(Exc.Message)
            lError = True
        End Try
        Return lError
    End Function

    Private Sub cmdExtend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExtend.Click
        ' Unchecked so that closing later does not hand the stored polygon to the wizard.
        Me.chkPoly.Checked = False
        SetExtentsValues()
    End Sub
    Private Sub cmdSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        Try
            basMain.AcadObj.SetActiveSpace(True)
            Me.chkPoly.Checked = False
            Dim roundValue As Double = CDbl(Me.cboFang.Text)
            If roundValue > 0 Then
                ' The current snap is kept in the fields before it is overridden. Errors here are
                ' swallowed, so the page still closes.
                basMain.AcadObj.GetSnap(m_snapValue, m_snapMode)
                basMain.AcadObj.SetSnap(roundValue, True)
            End If
        Catch Exc As Exception
        End Try
        ' Action mode with the corner action set lets the close continue without the Weiter
        ' parsing path.
        Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Action
        Me.m_mapWizard.WizAction = CMapWizard.ObjectAction.corner
        Me.Close()
    End Sub

    Private Sub cmdPolyline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPolyline.Click
        basMain.AcadObj.SetActiveSpace(True)
        Wizard.WizardBase.CloseMode = Wizard.WizardBase.PageCloseMode.Action
        Me.m_mapWizard.WizAction = CMapWizard.ObjectAction.polygon
        ' Checked so that FormClosing hands m_areaPolygon to the wizard.
        Me.chkPoly.Checked = True
        Me.Close()
    End Sub

End Class
