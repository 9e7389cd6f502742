''' <summary>
''' TypenId values of the block folders in Def.Typen (as Data.DefData.BlockTyp).
''' </summary>
Public Class ComDefinitionen
    Public Enum FunktionsDateien
        Legende = Data.DefData.BlockTyp.Legende
    End Enum
End Class

Public Class CDefaultValues
    Public Enum DefTyp
        Koordinatensymbol = Data.DefData.BlockTyp.Koordinaten
    End Enum
End Class

''' <summary>
''' Object types of the layout objects, as the EED type codes they are written with (CXData.EEDType).
''' </summary>
Public Enum PObjectType
    Stempel = CXData.EEDType.Stempel
    Nordpfeil = CXData.EEDType.Nordpfeil
    Legende = CXData.EEDType.Legende
    Viewport = CXData.EEDType.AFenster
    Seitenumrandung = CXData.EEDType.Seitenumrandung
    Marginrand = CXData.EEDType.Marginrand
    PlanLayout = CXData.EEDType.PlanLayout
    ModelPolyline = CXData.EEDType.ModelPolyline
End Enum

''' <summary>
''' Path and text helpers of the CAD layer.
''' </summary>
Module Utils
    ''' <summary>
    ''' "C:\a\b" gives "b"; "/" counts as a separator too. Text without one is returned unchanged.
    ''' </summary>
    Public Function GetLastFolderName(ByVal totalFolder As String) As String
        GetLastFolderName = totalFolder
        Dim index As Integer = totalFolder.LastIndexOfAny(New Char() {"\"c, "/"c})
        If index >= 0 Then GetLastFolderName = totalFolder.Substring(index + 1)
    End Function

    ''' <summary>
    ''' The file name of a full drawing name without folder and extension; "\" and "/" both separate.
    ''' </summary>
    Public Function GetFileNameWithoutExtension(ByVal fullName As String) As String
        Return IO.Path.GetFileNameWithoutExtension(GetLastFolderName(fullName))
    End Function

    ''' <summary>
    ''' The whole number in the text, 0 when it holds none.
    ''' </summary>
    Public Function GetIntValueByString(ByVal value As String) As Integer
        Dim result As Integer = 0
        Integer.TryParse(Trim(value), result)
        Return result
    End Function
End Module
