''' <summary>
''' Holds the shared AutoCAD session state and the helpers that set it up and check it; the Boolean
''' helpers report failure as True. VbInitAcadObjects must run first: it fills the version table
''' that VbGetCommonAcadVersion reads, takes the in-process AutoCAD application or, if that throws,
''' creates one from the ProgID m_sAppName.m_sAcadProdID, and turns off automatic viewport creation
''' for new layouts. AcadDoc returns the active document and, when its full name differs from the
''' cached AcadDocName, revalidates measurement and rebuilds LayoutObj. The custom-property helpers
''' read, write or remove one summary-info entry through AcadDoc, and VbValidateAcadObjects
''' reinitialises when needed and fails if no document or layout is available.
''' </summary>
Module basMain
    Public AcadApp As Autodesk.AutoCAD.Interop.AcadApplication
    Public LayoutObj As CLayout
    Public DocObj As CDrawing
    Public AcadDocName As String = String.Empty
    Public Def As Data.DefData = Nothing
    Public Config As Data.ConfigData = Nothing
    Public Lizens As Integer
    Public ScaleFactor As Double = 1000
    Public ValidatePaperUnits As Boolean = False
    Public m_sAppName As String = "Autocad.Application"
    Public m_sAcadProdID As String = "25.0"
    Public m_sAeccAppProgId As String = "10.0"
    Private m_acadVersions As Generic.Dictionary(Of String, String) = Nothing

    Public Function VbInitAcadObjects() As Boolean
        Dim Err As Boolean = False

        FillAcadVersions()

        Try
            If IsNothing(AcadApp) Then
                AcadApp = Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication
            End If
        Catch ex As Exception
            AcadApp = CType(Activator.CreateInstance(System.Type.GetTypeFromProgID(m_sAppName & "." & m_sAcadProdID), True),
                                       Autodesk.AutoCAD.Interop.AcadApplication)
            ex.Message.ToString()
        End Try

        If Not IsNothing(AcadApp) Then
            Try
                If AcadApp.Preferences.Display.LayoutCreateViewport Then
                    AcadApp.Preferences.Display.LayoutCreateViewport = False
                End If
                LayoutObj = New CLayout()
            Catch ex As Exception
                Err = True
                ex.Message.ToString()
            End Try
        Else
            Err = True
        End If

        VbInitAcadObjects = Err
    End Function

    Public Function VbInitCivilObjects() As Boolean
        Dim Err As Boolean = False

        VbInitCivilObjects = Err
    End Function

    Private Function FillAcadVersions() As Boolean
        Dim bRet As Boolean = False

        m_acadVersions = New Generic.Dictionary(Of String, String)
        m_acadVersions.Add("18", "2012")
        m_acadVersions.Add("19", "2013")
        m_acadVersions.Add("20", "2015")
        m_acadVersions.Add("21", "2017")
        m_acadVersions.Add("22", "2018")
        m_acadVersions.Add("23", "2019")
        m_acadVersions.Add("24", "2021")
        m_acadVersions.Add("25", "2025")

        FillAcadVersions = bRet
    End Function

    Public Function VbGetCommonAcadVersion(ByVal acadVersion As String) As String
        Dim sRes As String = String.Empty

        If acadVersion = String.Empty Then
            ' The table is keyed by the major version of the product id ("25.0" gives "25").
            acadVersion = m_sAcadProdID.Split("."c)(0)
        End If

        If m_acadVersions.ContainsKey(acadVersion) Then
            sRes = m_acadVersions.Item(acadVersion)
        End If

        VbGetCommonAcadVersion = sRes
    End Function

    Public Function AcadDoc() As Autodesk.AutoCAD.Interop.AcadDocument
        Try
            Dim x As Autodesk.AutoCAD.Interop.AcadDocument = AcadApp.ActiveDocument
            If VbGetAcadDocFullname() <> AcadDocName And AcadDocName <> String.Empty Then
                AcadDocName = VbGetAcadDocFullname()
                VbValidateMeasurement()
                LayoutObj = New CLayout()
            End If

            If AcadDocName = String.Empty Then
                AcadDocName = VbGetAcadDocFullname()
                VbValidateMeasurement()
            End If

            Return x
        Catch ex As Exception
            AcadDoc = Nothing
            MsgBox(ex.Message.ToString)
        End Try
    End Function

    Public Function VbCustomDocumentId(ByVal sInfoKey As String, ByRef docId As String) As Boolean
        VbCustomDocumentId = False

        Try
            Dim bKeyUsed As Boolean = False
            Dim sDocId As String = String.Empty, sActKey As String = String.Empty
            Dim cInfo As Autodesk.AutoCAD.Interop.Common.AcadSummaryInfo = AcadDoc.SummaryInfo

            If (cInfo.NumCustomInfo > 0) Then
                For i As Integer = 0 To cInfo.NumCustomInfo - 1
                    Dim sKey As String = String.Empty, sInfo As String = String.Empty
                    cInfo.GetCustomByIndex(i, sKey, sInfo)

                    If sKey = sInfoKey Then
                        bKeyUsed = True
                        sDocId = sInfo
                    End If
                Next
            End If

            If docId <> String.Empty Then
                If bKeyUsed Then
                    cInfo.SetCustomByKey(sInfoKey, docId)
                Else
                    cInfo.AddCustomInfo(sInfoKey, docId)
                End If
            Else
                docId = sDocId
            End If
        Catch ex As Exception
            VbCustomDocumentId = True
        End Try
    End Function

    Public Function VbRemoveCustomDocumentId(ByVal sInfoKey As String) As Boolean
        VbRemoveCustomDocumentId = False

        Try
            Dim bKeyUsed As Boolean = False
            Dim cInfo As Autodesk.AutoCAD.Interop.Common.AcadSummaryInfo = AcadDoc.SummaryInfo

            If (cInfo.NumCustomInfo > 0) Then
                For i As Integer = 0 To cInfo.NumCustomInfo - 1
                    Dim sKey As String = String.Empty, sInfo As String = String.Empty
                    cInfo.GetCustomByIndex(i, sKey, sInfo)

                    If sKey = sInfoKey Then
                        bKeyUsed = True
                    End If
                Next
            End If

            If bKeyUsed Then
                cInfo.RemoveCustomByKey(sInfoKey)
            End If
        Catch ex As Exception
            VbRemoveCustomDocumentId = True
        End Try
    End Function

    Public Function ResetCurrentVPort() As Boolean
    End Function

    Public Function VbValidateAcadObjects() As Boolean
        Try
            If IsNothing(AcadApp) Then
                VbValidateAcadObjects = VbInitAcadObjects()
            End If

            If Not IsNothing(AcadApp) Then

                If IsNothing(AcadDoc) Or IsNothing(LayoutObj) Then
                    VbValidateAcadObjects = True
                End If
            Else
                VbValidateAcadObjects = True
            End If
        Catch ex As Exception
            VbValidateAcadObjects = True
            MsgBox(ex.Message.ToString)
        End Try
    End Function
End Module
