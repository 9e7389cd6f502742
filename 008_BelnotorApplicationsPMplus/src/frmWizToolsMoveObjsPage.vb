' Wizard page that sets a paper-unit list and, when a CAD layout is active, shows that layout's
' units and custom scale. It also switches navigator links on or off. Resources load on Load,
' window size and position are saved on closing, and the navigator control is looked up once and
' cached.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.Windows.Forms
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Wizard

Public Class frmWizToolsMoveObjsPage

    ''' <summary>
    ''' Navigator for this form, set by EnabledNavItems on first use and reused afterwards.
    ''' </summary>
    Dim m_navctl As ExtendedNavigatorControl

    Private Sub frmWizLayoutPage_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        'Ressourcen
        GetFormResStrings(Me, 1)
    End Sub

    Public Function InitData() As Boolean
        Try
            'Setup Ausgabemaßeinheit (Plotmaßstab)
            Call FillPaperUnitsListeToComboBox(cboPaperUnits, GetResObject(), False)
            ' Second entry is the starting unit; FillData overwrites it from the active layout.
            cboPaperUnits.SelectedIndex = 1
        Catch ex As System.Exception
            MsgBox(ex.Message)
            Return True
        End Try
    End Function

    Private Sub frmWizLayoutPage_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors while saving window settings are swallowed so they cannot stop the form from
        ' closing.
        Try
            'Speichert die Größe & Position des Fensters
            SaveFormsettings(Me)
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub frmWizLayoutPage_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Function FillData() As Boolean
        Try

            If CadLayout.IsActiveLayout Then
                ' Layout unit value is used directly as the list index, so the list order must
                ' match that numbering.
                cboPaperUnits.SelectedIndex = CadLayout.LayoutUnits
                Dim scale() As Double
                scale = CadLayout.GetCustomScale()
                ' Element 0 shows as numerator and element 1 as denominator, e.g. {1, 50} gives 1
                ' and 50.
                txtNumerator.Text = scale(0).ToString
                txtDenominator.Text = scale(1).ToString
            End If

        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Private Function EnabledNavItems(ByVal mode As Boolean) As Boolean
        Try
            If m_navctl Is Nothing Then
                m_navctl = WizardBase.GetNavigatorControlByForm(Me)
            End If

            ' With mode True, all links are enabled first; link 8 is then disabled when there is
            ' no stamp or it has no attributes.
            If mode Then
                m_navctl.EnabledLinkLabelItems(True)

                If CadLayout.StempelExists() = False Then
                    m_navctl.EnabledLinkLabelItems(False, 8)

                Else

                    If CadLayout.Stempel.AttributesExists() = False Then
                        m_navctl.EnabledLinkLabelItems(False, 8)
                    End If

                End If

            Else
                m_navctl.EnabledLinkLabelItems(False, 3, 9)
            End If

        Catch ex As System.Exception
            Return True
        End Try
    End Function


End Class
