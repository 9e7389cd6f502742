Option Strict Off
Option Explicit On

Imports ESGOEnumsLib

Class CModuleLogin

    '* Klasse:       CMODULELOGIN
    '* Projekt:      Application Server - BAS
    '* Modul:        CModulelogin.cls
    '*
    '*    Version:     1.00.00
    '*    Date:        22.02.2004
    '*
    '* Description:
    '*   verwaltet Login Zustände der Module
    '*   die aktuell eingeloggten Module sind als [Objekt]a[ModuleID] in m_Modules
    '*   gespeichert
    '*   Nicht benötigte Module werden beim Zerstören der Instanz beim Server wieder
    '*   ausgeloggt (Class_Terminate)
    '*

    Private m_Modules As Collection

    Private m_Service As Object 'ESGOService.IApplication

    Public Sub Init(ByVal Service As Object)
        m_Service = Service
    End Sub

    Public Function Login(ByVal ModuleId As BaModulesEnum, ByVal Mode As DongleEnum) As Boolean
        'loggt ein Modul beim Service ein
        'Mode = nur Lizenz ehe absolute Fehlermeldung
        '       auch Demo-Lizenz

        Login = LoginComponent(m_Service, ModuleId, Mode)
        If Login Then
            ' Stored under the decimal string of the enum value. A second successful Login for the
            ' same module on this instance raises, since Add refuses a key already present.
            m_Modules.Add(CStr(CInt(ModuleId)), CStr(CInt(ModuleId)))
        End If
    End Function

    ''' <summary>
    ''' Logs out again right away and records nothing in m_Modules, so this only tests whether a
    ''' licence is available.
    ''' </summary>
    Public Function LoginLogout(ByVal ModuleId As BaModulesEnum, ByVal Mode As DongleEnum) As Boolean
        'Prüft ob eine Lizenz verfügbar ist
        LoginLogout = LoginComponent(m_Service, ModuleId, Mode)
        If LoginLogout Then LogoutComponent(m_Service, ModuleId)
    End Function

    Public Function LoginEx(ByVal Mode As DongleEnum, ParamArray ModuleIds() As Object) As Integer
        'Login-Versuch für eine Liste von ModulIds und eine abschließende
        'Liste mit ModulIds, deren Demo-Lizenz ausgewertet wird
        'Rückgabe: Position des ModuleId-Arrays, das eine Lizenz ergab
        'bei Modebereich unterbleibt eine weitere Auswertung für die folgenden Elemente
        '(z.B. Einchecken überflüssig)

        Dim Index As Integer
        Dim Success As Boolean
        Dim Value As Integer

        Index = 0
        Success = False
        Value = 0

        'echte Lizenzen auswerten
        For Index = LBound(ModuleIds) To UBound(ModuleIds)
            ' After the first real success the remaining ids are skipped.
            If Not Success Then
                Success = Login(ModuleIds(Index), DongleEnum.esgoLoginNoDemo)
                ' The return value is the 1-based position in ModuleIds, and 0 means no licence.
                ' For example, if the third id succeeds, 3 is returned.
                If Success Then Value = Index + 1
            End If
        Next Index

        'Demos auswerten
        If Not Success And LBound(ModuleIds) >= 0 And Mode = DongleEnum.esgoLoginDemo Then
            Success = Login(ModuleIds(LBound(ModuleIds)), DongleEnum.esgoLoginDemo)
            If Success Then Value = LBound(ModuleIds) + 1
        End If

        LoginEx = Value

    End Function

    Public Function LoginAny(ParamArray ModuleIds() As Object) As Boolean
        'Login-Versuch für eine Liste von ModulIds
        'gilt als erfolgreich, wenn mind. eine ModulID eine Lizenz ergibt
        'Demo-Lizenzen erst nach Nichterfolg der echten Lizenzen

        Dim Index As Integer
        Dim Success As Boolean

        'echte Lizenzen auswerten
        For Index = LBound(ModuleIds) To UBound(ModuleIds)
            Success = Login(ModuleIds(Index), DongleEnum.esgoLoginNoDemo)
            If Success Then Exit For
        Next Index

        ' The demo fallback reads the first element, so at least one id must be passed; an empty
        ' list raises here.
        If Not Success Then Success = Login(ModuleIds(LBound(ModuleIds)), DongleEnum.esgoLoginDemo)
        LoginAny = Success

    End Function
    Public Function LoginMany(ParamArray ModuleIds() As Object) As Boolean
        'Login-Versuch für eine Liste von ModulIds
        'gilt als erfolgreich, wenn mind. eine ModuleID eine Lizenz ergibt
        'Demo-Lizenzen erst nach Nichterfolg der echten Lizenzen
        'Unterschied zu LoginAny:
        '   eingecheckt wird die (erste) Demo-Lizenz, auch wenn eine echte Lizenz
        '   vorhanden ist.

        Dim Index As Integer
        Dim Success As Boolean
        Dim Value As Integer

        Value = 0


        'echte Lizenzen auswerten
        For Index = LBound(ModuleIds) To UBound(ModuleIds)
            ' Every id is tried, and each real success is logged in and recorded.
            Success = Login(ModuleIds(Index), DongleEnum.esgoLoginNoDemo)
            If Success Then Value = Value + 1
        Next Index

        'wenn nur Mode auswerten, nur für erstes Item -- BUG 10090
        If Value = 0 Then
            Success = Login(ModuleIds(LBound(ModuleIds)), DongleEnum.esgoLoginDemo)
            If Success Then Value = Value + 1
        End If

        LoginMany = Value <> 0

    End Function

    Private Sub Class_Initialize_Renamed()
        m_Modules = New Collection
    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'alle verbleibenden Module ausloggen
        Dim Item As Object

        ' Runs from Finalize, so logouts happen only when the garbage collector finalizes the
        ' instance, not when the last reference is dropped.
        For Each Item In m_Modules
            LogoutComponent(m_Service, CType(Item, BaModulesEnum))
        Next
    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub

    Default Public ReadOnly Property IsModuleActive(ByVal ModuleId As BaModulesEnum) As Boolean
        Get
            'ist das Modul eingeloggt ? Modul-Information aus Collection holen
            On Error Resume Next
            Dim m As Object
            Err.Clear()
            ' Uses the same key format as Login.
            m = m_Modules.Item(CStr(CInt(ModuleId)))
            IsModuleActive = Err.Number = 0
        End Get
    End Property
End Class
