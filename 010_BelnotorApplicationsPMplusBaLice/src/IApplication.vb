' Exposes the BaSYS license check to callers: IsBaSYSLizens delegates to GetBaSYSLizens in
' basLizenz, and finalization clears the shared m_ModuleLogin that the check fills.
Option Strict Off
Option Explicit On
Public Class IApplication


    '* Klasse:       IApplication
    '* Projekt:      Application Server
    '* Modul:        IApplication.cls
    '*
    '*    Version:     1.0
    '*    Date:        16.10.2003
    '*
    '* Description:  Interface für Anwendungen
    '*

    Private Sub Class_Terminate_Renamed()
        On Error Resume Next

        m_ModuleLogin = Nothing
    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
    End Sub

    Public Function IsBaSYSLizens(ByVal baVersion As Integer) As Boolean
        IsBaSYSLizens = GetBaSYSLizens(baVersion)
    End Function


    ''' <summary>
    ''' Logs the plot manager module out through the shared glBaSYSDLL object from basLizenz.
    ''' </summary>
    Public Function SetNwBaSYSFreigabe(ByRef sFgCode As String) As Object
        'Lizens auschecken
        glBaSYSDLL.LogoutComponent(basLicenseConst.BaModulesEnum.BaSYS_PlotManager)
    End Function

End Class
