''' <summary>
''' Wraps a COM component, created by the ProgID "BaSYSDLL.IBaSYSDLL", to read its version, run a
''' protection check, validate a module license and open help. Each function creates its own
''' late-bound object per call, so no state is shared and the calls need no order. On failure, three
''' of the functions show a critical message box and return their type's default value. The license
''' check ignores errors instead, so any failure there yields False.
''' </summary>
Module basBaSYSDLL
    ' Optionen für BaSYS_FreiSchaltung()
    Public Enum baDongelOptions
        FREI_DONGEL_OHNEMSG = 1
        FREI_MITMSG = 2
        FREI_DONGEL_MITMSG = 3
        FREI_OHNEMSG = 4
    End Enum
    Public Enum baHelpOptions
        ''' <summary>
        ''' Values match the Windows WinHelp and HtmlHelp command constants, and several names share
        ''' a value (3 and 5), so an enum value maps back to more than one name.
        ''' </summary>
        HELP_COMMAND = &H102
        HELP_CONTENTS = 3   'Display index
        HELP_CONTEXT = 1    'Display topic in ulTopic
        HELP_CONTEXTPOPUP = 8
        HELP_FORCEFILE = 9
        HELP_HELPONHELP = 4  'Display help on using help
        HELP_INDEX = 3   'Display index
        HELP_KEY = &H101
        HELP_MULTIKEY = &H201
        HELP_PARTIALKEY = &H105
        HELP_SETCONTENTS = 5
        HELP_SETINDEX = 5  'Set the current Index for multi index help
        HELP_SETWINPOS = &H203
        HELP_QUIT = 2   'Terminate help
        HELP_CONTEXTMENU = 10
        HELP_FINDER = 11
        HELP_WM_HELP = 12
        HELP_SETPOPUP_POS = 13
        HELP_TCARD = &H8000
        HELP_TCARD_DATA = 16
        HELP_TCARD_OTHER_CALLER = 17
        HH_DISPLAY_TOPIC = &H0
        HH_HELP_CONTEXT = &HF
    End Enum

    Public Declare Function BaSYS_FreiSchaltungMsg Lib "BaSYS.dll" (ByVal s As String, ByVal Flag As Short) As Integer

    ' OBJEKT erzeugen
    Function VbBaSYS_Version() As String
        Dim FObjekt As Object

        On Error GoTo L1
        FObjekt = CreateObject("BaSYSDLL.IBaSYSDLL")
        ' The member name is resolved only at run time, so a missing member raises an error that
        ' goes to L1.
        VbBaSYS_Version = FObjekt.GetCurVersion
L0:
        Exit Function
L1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' Resume clears the error before the exit, so the function returns the default value it
        ' never overwrote.
        Resume L0
    End Function

    Function VbSchutz() As Boolean
        Dim FObjekt As Object

        On Error GoTo L1
        FObjekt = CreateObject("BaSYSDLL.IBaSYSDLL")
        VbSchutz = FObjekt.Protection()
L0:
        Exit Function
L1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Resume L0
    End Function

    ' OBJEKT erzeugen
    Function VbBaSYS_FreiSchaltung(ByRef ModulNr As String, ByVal Flag As baDongelOptions) As Boolean
        Dim FObjekt As Object

        ' If CreateObject fails, FObjekt stays Nothing, the next call also fails silently, and the
        ' result stays False.
        On Error Resume Next
        FObjekt = CreateObject("BaSYSDLL.IBaSYSDLL")
        VbBaSYS_FreiSchaltung = FObjekt.ValidLicense(ModulNr, Flag)
    End Function

    Function BaSYS_HelpStart(ByVal hWndMain As Integer, ByVal lpAppName As String, ByVal lpSprung As String, ByVal strHlpFile As String, ByVal uCommand As baHelpOptions) As Short
        Dim FObjekt As Object
        ' Der Sprung bezieht sich auf WIN95 ABC Index
        On Error GoTo L1
        FObjekt = CreateObject("BaSYSDLL.IBaSYSDLL")
        BaSYS_HelpStart = FObjekt.HelpStart(hWndMain, lpAppName, lpSprung, strHlpFile, uCommand)
L0:
        Exit Function
L1:
        ' The box title comes from the application's product name.
        MsgBox(Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, My.Application.Info.ProductName)
        Resume L0
    End Function

End Module
