' Passes HTML, video and PDF document help requests to Helper; the PDF overload also builds a
' Resource for the configured language. None of the functions sets its Boolean result, so each
' returns False.
Imports Belnotor.Applications.PMplus.Common

Module basHelp

    Private m_pdfView As frmPdfViewer = Nothing

    Public Function ShowHelp(ByRef strHTML As String) As Boolean
        Helper.ShowAppHelp(strHTML)
    End Function
    Public Function ShowVideoHelp() As Boolean
        Helper.ShowVideoHtmFile()
    End Function

    Public Function ShowHelp(docItem As frmPdfViewer.DocItem) As Boolean
        Helper.ShowAppHelp(docItem, New Resource(Config.Language))
    End Function

End Module
