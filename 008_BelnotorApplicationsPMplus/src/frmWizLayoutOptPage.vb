''' <summary>
''' A wizard page that offers four layout choices (border, plan, overview, none) as option buttons.
''' Each choice stores its jump target, 0 to 3 in that order, in WizardControl.NextJumpPage. On
''' load, the page fills its texts from resources, may move the selection forward with
''' SetOptionValue, and shows the preview pictures. Form settings are saved when the page closes.
''' </summary>
Public Class frmWizLayoutOptPage
    Private m_borderAktion As Boolean
    Private m_planAktion As Boolean
    Private m_overviewAktion As Boolean
    Private m_initOptionValue As Boolean = False

    Private Sub frmWizLayoutObjPage_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call GetFormResStrings(Me, 1)

        Call SetOptionValue()
        Call SetPictureView()


    End Sub

    Private Sub frmWizLayoutObjPage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call SaveFormsettings(Me)
    End Sub

    Private Sub chkRahmen_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Each option's CheckedChanged handler runs whenever its Checked value changes, and every
    ''' handler writes NextJumpPage.
    ''' </summary>
    Private Sub optPlan_CheckedChanged(sender As Object, e As EventArgs) Handles optPlan.CheckedChanged
        Me.WizardControl.NextJumpPage = 1
    End Sub

    Private Sub optOverview_CheckedChanged(sender As Object, e As EventArgs) Handles optOverview.CheckedChanged
        Me.WizardControl.NextJumpPage = 2
    End Sub

    Private Sub optNone_CheckedChanged(sender As Object, e As EventArgs) Handles optNone.CheckedChanged
        Me.WizardControl.NextJumpPage = 3
    End Sub

    Private Sub optBorder_CheckedChanged(sender As Object, e As EventArgs) Handles optBorder.CheckedChanged
        Me.WizardControl.NextJumpPage = 0
    End Sub

    ''' <summary>
    ''' All three pictures are shown in every case. The Boolean result is never assigned, so it is
    ''' always False.
    ''' </summary>
    Private Function SetPictureView() As Boolean


        picBorder.Visible = True
        picPlan.Visible = True
        picOverview.Visible = True


    End Function

    Private Function SetOptionValue() As Boolean

        Dim InitValue As Boolean = False

        ' On the first call only the flag is set, and InitValue blocks every branch below, so the
        ' current selection stays as it is.
        If (m_initOptionValue = False) Then
            InitValue = True
            m_initOptionValue = True
        End If

        ' Example: border is checked, m_planAktion is True and m_overviewAktion is False, so
        ' overview is checked and its handler sets NextJumpPage to 2. InitValue then stops the
        ' later blocks from moving the selection again.
        If optBorder.Checked And InitValue = False Then

            InitValue = True
            If m_planAktion = False Then
                optPlan.Checked = True

            ElseIf m_overviewAktion = False Then

                optOverview.Checked = True
            Else
                optNone.Checked = True
            End If
        End If

        If optPlan.Checked And InitValue = False Then
            InitValue = True
            If m_overviewAktion = False Then

                optOverview.Checked = True
            Else
                optNone.Checked = True
            End If
        End If

        ' Overview always moves on to none, and none has no further step.
        If optOverview.Checked And InitValue = False Then


            optNone.Checked = True
        End If

    End Function

    Private Sub frmWizLayoutOptPage_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub frmWizLayoutOptPage_Validated(sender As Object, e As EventArgs) Handles Me.Validated

    End Sub
End Class
