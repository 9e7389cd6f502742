Imports Belnotor.Applications.PMplus.BaLicense
Imports Belnotor.Applications.PMplus.BaSYS

Namespace License

    ''' <summary>
    ''' Licence client of the add-in. It holds no key check of its own: it asks the licence parts,
    ''' 016 BaSYS (BaApplication.GetPMplusLicenses, the dongle/module check) and 010 BaLicense
    ''' (IApplication.IsBaSYSLizens, the BaSYS network login), and answers 1 only when one of them
    ''' grants the PM+ module, otherwise -1. Product, licence file and key are kept for the request
    ''' only; none of them can grant a licence by itself.
    ''' </summary>
    Public Class License
        Private m_guid As String
        Private m_key As String

        Public Sub New(ByVal guid As String, ByVal key As String)
            m_guid = guid
            m_key = key
        End Sub

        Public Function GetPMplusLicenses(ByVal product As String, ByVal defFile As String, ByVal askBaSYS As Boolean) As Integer
            Return GetPMplusLicenses(product, defFile, askBaSYS, True)
        End Function

        ''' <summary>
        ''' askBaSYS asks the dongle/module check first; then the BaSYS login is asked, for the current
        ''' BaSYS (currentBaSYS True) or BaSYS 6 (False), but only where the BaSYS release file
        ''' BaSYSVersion.liz lies beside the program (BaLicense reports its absence in a message box).
        ''' </summary>
        Public Function GetPMplusLicenses(ByVal product As String, ByVal defFile As String, ByVal askBaSYS As Boolean, ByVal currentBaSYS As Boolean) As Integer
            Try
                If askBaSYS AndAlso New BaApplication().GetPMplusLicenses() Then Return 1
                If IO.File.Exists(IO.Path.Combine(My.Application.Info.DirectoryPath, "BaSYSVersion.liz")) Then
                    If New BaLicense.IApplication().IsBaSYSLizens(If(currentBaSYS, 1, 0)) Then Return 1
                End If
            Catch ex As Exception
            End Try
            Return -1
        End Function

        ''' <summary>
        ''' Asks the licence parts again and tells the user the result.
        ''' </summary>
        Public Sub SetUserData()
            If GetPMplusLicenses("PM+", String.Empty, True) >= 0 Then
                MsgBox("Die PM+-Lizenz ist freigegeben.", MsgBoxStyle.Information, "PM+ - Lizenz")
            Else
                MsgBox("Es wurde keine gültige PM+-Lizenz gefunden." & vbCrLf & "Bitte wenden Sie sich an Ihren Händler.", MsgBoxStyle.Exclamation, "PM+ - Lizenz")
            End If
        End Sub
    End Class

End Namespace
