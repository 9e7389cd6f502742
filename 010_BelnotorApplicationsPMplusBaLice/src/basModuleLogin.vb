Option Strict Off
Option Explicit On

Imports ESGOEnumsLib

Module basModuleLogin

    ' Module login and logout of a licence point at the ESGO service (ESGOService.IApplication)

    Public Function LoginComponent(ByVal Service As Object, ByVal ModuleId As BaModulesEnum, ByVal Mode As DongleEnum) As Boolean
        LoginComponent = Service.Login(CInt(ModuleId), CInt(Mode))
    End Function

    Public Sub LogoutComponent(ByVal Service As Object, ByVal ModuleId As BaModulesEnum)
        Service.Logout(CInt(ModuleId))
    End Sub

End Module
