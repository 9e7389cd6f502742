' A wizard page loads localized resource strings and then enables the wizard's Next button
' according to three menu check states. When the form closes, it saves its settings and ignores
' any error from that save. EnabledNavItems finds the navigator control from the form the first
' time it is needed and then switches its link-label items on or off.
Imports Belnotor.Applications.PMplus.Common

Public Class frmWizToolsActionsPage

    ''' <summary>
    ''' Cached after the first lookup in EnabledNavItems and reused on later calls.
    ''' </summary>
    Private m_navctl As Belnotor.Applications.Controls.ExtendedNavigatorControl

#Region "Event"

#Region "Event - Form"

    Private Sub frmWizLayoutPage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GetFormResStrings(Me, 1)
        EnabledWizardControls()
    End Sub


    Public Function InitData() As Boolean

    End Function

    Private Sub frmWizLayoutPage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Errors are swallowed so that a failed save never blocks closing the form.
            SaveFormsettings(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmWizLayoutPage_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

#End Region

#End Region

#Region "Funktionen"

    Private Function EnabledWizardControls() As Boolean

        ' Next stays disabled only while all three items are unchecked.
        If mnuLayout.Checked = False And mnuPosition.Checked = False And mnuCoordinates.Checked = False Then
            Me.WizardControl.EnabledNextButton = False
        Else
            Me.WizardControl.EnabledNextButton = True
        End If


    End Function

    Private Function EnabledNavItems(ByVal mode As Boolean) As Boolean
        Try
            If m_navctl Is Nothing Then
                m_navctl = Belnotor.Applications.PMplus.Wizard.WizardBase.GetNavigatorControlByForm(Me)
            End If

            If mode = True Then
                ' All items are enabled first, and item 8 is then disabled when no stamp exists or
                ' the stamp has no attributes.
                m_navctl.EnabledLinkLabelItems(True)

                If basWizard.CadLayout.StempelExists() = False Then
                    m_navctl.EnabledLinkLabelItems(False, 8)
                Else
                    If basWizard.CadLayout.Stempel.AttributesExists() = False Then
                        m_navctl.EnabledLinkLabelItems(False, 8)
                    End If
                End If
            Else
                m_navctl.EnabledLinkLabelItems(False, 3, 9)
            End If
        Catch ex As Exception
            ' The function returns True only after an exception; a normal run returns the default
            ' False.
            Return True
        End Try
    End Function

#End Region

End Class
