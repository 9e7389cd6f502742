Option Strict Off

Public Class BaLicenseTests

    ''' <summary>
    ''' Module number given to CModuleLogin's Login and IsModuleActive.
    ''' </summary>
    Private Const BaSYS_PlotManager As Integer = 162

    <Fact>
    Public Sub BaSYSLizensWithoutReleaseFileIsRefused()
        Dim shown As String = Nothing
        ' ProofBaFreigabe's MsgBox is modal: close it once it is open.
        Dim closer As New System.Threading.Timer(
            Sub(state)
                ' The timer fires on a pool thread, so the form is closed through Invoke on its
                ' own thread; each tick takes only the first open form, from 500 ms on.
                For Each f As Form In Application.OpenForms
                    shown = f.Text
                    f.Invoke(New MethodInvoker(AddressOf f.Close))
                    Return
                Next
            End Sub, Nothing, 500, 500)
        ' result starts True, so the assert shows that IsBaSYSLizens itself returned False.
        Dim result As Boolean = True
        ' The call runs on its own STA thread, which runs the modal box while the test thread
        ' waits in Join.
        Dim t As New Threading.Thread(Sub() result = New Belnotor.Applications.PMplus.BaLicense.IApplication().IsBaSYSLizens(0))
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        t.Join()
        ' Disposed only after Join, so the box can be closed for as long as the call runs.
        closer.Dispose()
        Assert.False(result)
        Assert.NotNull(shown)
    End Sub

    <Fact>
    Public Sub ModuleLoginAtServiceIsRefused()
        ' The login that IsBaSYSLizens runs after the release file: CModuleLogin (Friend) on the ESGO service.
        Dim loginType = GetType(Belnotor.Applications.PMplus.BaLicense.IApplication).Assembly.GetType("Belnotor.Applications.PMplus.BaLicense.CModuleLogin")
        ' The True argument lets Activator use the class's non-public constructor.
        Dim moduleLogin As Object = Activator.CreateInstance(loginType, True)
        ' Option Strict Off lets Init, Login and IsModuleActive bind at run time on the Object.
        moduleLogin.Init(CreateObject("ESGOService.IApplication"))
        Assert.False(moduleLogin.Login(BaSYS_PlotManager, 1))
        Assert.False(moduleLogin.IsModuleActive(BaSYS_PlotManager))
    End Sub

End Class
