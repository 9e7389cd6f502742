''' <summary>
''' Helpers for names, paths and numbers used by the library, coordinates and layout dialogs.
''' Paths may come with Windows separators, so both "\" and "/" end a folder name.
''' </summary>
Friend Module Utils

    ''' <summary>
    ''' The last folder of a path, as basCommon.GetLastFolderName gives it.
    ''' </summary>
    Public Function GetLastFolderName(ByVal totalFolder As String) As String
        Return basCommon.GetLastFolderName(totalFolder)
    End Function

    ''' <summary>
    ''' The file name without folder and extension, e.g. "C:\Lib\Stempel A3.dwg" gives "Stempel A3".
    ''' </summary>
    Public Function GetFileNameWithoutExtension(ByVal fileName As String) As String
        If fileName Is Nothing Then Return String.Empty
        Dim name As String = fileName.Substring(fileName.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
        Dim dot As Integer = name.LastIndexOf("."c)
        If dot > 0 Then name = name.Substring(0, dot)
        Return name
    End Function

    ''' <summary>
    ''' Rounds down to a multiple of the spacing, e.g. 1234.5 with 100 gives 1200.
    ''' </summary>
    Public Function GetRoundValue(ByVal value As Double, ByVal spacing As Double) As Double
        Return basCommon.AdjustDoubleBySnap(value, spacing, False)
    End Function

    ''' <summary>
    ''' The text itself when the list does not hold it (case-insensitive), otherwise the text with the
    ''' first free number appended, e.g. "Stempel" gives "Stempel_1", then "Stempel_2".
    ''' </summary>
    Public Function GetNextUniqueText(ByVal text As String, ByVal textList As List(Of String)) As String
        Dim taken As New HashSet(Of String)(textList, StringComparer.OrdinalIgnoreCase)
        Dim newText As String = text
        Dim i As Integer = 0
        Do While taken.Contains(newText)
            i += 1
            newText = text & "_" & i.ToString
        Loop
        Return newText
    End Function

    ''' <summary>
    ''' True when the text is empty or cannot be a file name (it holds one of \ / : * ? " &lt; &gt; |).
    ''' </summary>
    Public Function IsStringInvalid(ByVal text As String) As Boolean
        If text Is Nothing OrElse text.Trim = String.Empty Then Return True
        Return text.IndexOfAny("\/:*?""<>|".ToCharArray) >= 0
    End Function

End Module
