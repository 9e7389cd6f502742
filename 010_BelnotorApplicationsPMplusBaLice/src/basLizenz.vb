' Holds shared license state and runs the BaSYS license check. GetBaSYSLizens first requires
' ProofBaFreigabe to accept the release file beside the executable. It then starts the
' ESGOService.IApplication COM service and wraps it in a CModuleLogin kept in m_ModuleLogin.
' Finally it logs in the plot manager module.
Option Strict Off
Option Explicit On
Module basLizenz

	'* Modul:         basLizenz.bas
	'* System:        PM plus
	'*                enthält deklarationen von globalen konstanten z.z. für alle PM plus-app.
	'*
	'*    Version:      3.00.00
	'*    Date:         Sept 2007
	'*
	'* Description:
	'* Datenhaltung für Programme und globale Prozeduren.
	'*
	'* Änderungen:
	'* 1.00.00  26-02-02    Projekt erstellt
	'*

	Public glBaSYSDLL As Object
	Public BaNetzLiz As Short
	Dim m_Service As Object
	Public m_ModuleLogin As CModuleLogin


	Public Function GetBaSYSLizens(ByVal baVersion As Integer) As Boolean
		On Error GoTo ErrHandle
		If ProofBaFreigabe = False Then
			GetBaSYSLizens = False
			Exit Function
		End If
		
		m_Service = CreateObject("ESGOService.IApplication")
		
		' A baVersion of 0 starts the service as "BaSYS6"; any other value starts it as "BaSYS".
		If baVersion = 0 Then
			m_Service.Start("BaSYS6")
		Else
			m_Service.Start("BaSYS")
		End If
		m_ModuleLogin = New CModuleLogin
		m_ModuleLogin.Init(m_Service)
		
		' On success CModuleLogin records the module, so its finalizer logs it out again.
		If m_ModuleLogin.Login(basLicenseConst.BaModulesEnum.BaSYS_PlotManager, 1) Then
			GetBaSYSLizens = True
			Exit Function
		End If
		GetBaSYSLizens = False
		Exit Function
' Errors from creating or starting the service return False without a message.
ErrHandle: 
		GetBaSYSLizens = False
		Exit Function
	End Function
	
	
	Public Function ProofBaFreigabe() As Boolean
		Dim strAssemblyInfoVersion, strFreigabe As String
		Dim lFileNum As Short
		
		
		On Error GoTo ErrHandle
		
		ProofBaFreigabe = False
		
		If Not System.IO.File.Exists(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "BaSYSVersion.liz")) Then
			MsgBox("BaSYS-Freigabedatei im PM+-Ordner nicht gefunden!" & vbCrLf & "Bitte fordern Sie zur Freigabe der BaSYS-Lizenz die erforderliche Datei an!", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Exit Function
		End If
		
		strAssemblyInfoVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
		
		lFileNum = FreeFile
		FileOpen(lFileNum, My.Application.Info.DirectoryPath & "\BaSYSVersion.liz", OpenMode.Input)
		' Only the first line of the file is read, and it must match exactly.
		strFreigabe = LineInput(lFileNum)
		FileClose(lFileNum)
		
		Select Case strAssemblyInfoVersion
			Case "3.0"
				If strFreigabe = "<RELEASE_CODE_3_0>" Then
					ProofBaFreigabe = True
				Else
					MsgBox("BaSYS-Freigabedatei ist ungültig!" & vbCrLf & "Bitte fordern Sie zur Freigabe der BaSYS-Lizenz die erforderliche Datei an!", MsgBoxStyle.Exclamation, My.Application.Info.Title)
				End If
			Case "2.2"
				If strFreigabe = "<RELEASE_CODE_2_2>" Then
					ProofBaFreigabe = True
				Else
					MsgBox("BaSYS-Freigabedatei ist ungültig!" & vbCrLf & "Bitte fordern Sie zur Freigabe der BaSYS-Lizenz die erforderliche Datei an!", MsgBoxStyle.Exclamation, My.Application.Info.Title)
				End If
			' Other versions return False without showing a message.
			Case Else
		End Select
		
		Exit Function
		
' The result stays False from its initial assignment.
ErrHandle: 
		MsgBox("BaSYS-Freigabedatei konnte nicht gelesen werden!", MsgBoxStyle.Exclamation, My.Application.Info.Title)
	End Function
End Module
