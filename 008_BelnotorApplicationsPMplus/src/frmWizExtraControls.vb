' Wizard form whose only work is to pass a resource manager to its navigator control and return
' that control's result.
Imports Belnotor.Applications.Controls

Public Class frmWizExtraControls

    Private Sub frmWizExtraControls_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Does no lookup itself: the Boolean is whatever SetResValues returns for the given resource
    ''' manager.
    ''' </summary>
    Public Function GetFormResStrings(resManager As Resources.ResourceManager) As Boolean
        'Initialiserung des Navigators mit LinkLabel-Textwerten sowie Iconen
        Return ctlNavigatorLabels.SetResValues(resManager)
    End Function
End Class
