Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

' One CAD layer for all tests: 013 keeps the application and the drawing in module fields, as in the add-in.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the CAD layer as the add-in's InitAcadApp does (New CADApplication, InitAcadObjects, then the
''' data), on the stand-in's running application, with the shipped default options and a stamp block
''' in the library folder.
''' </summary>
Module CadStart
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "cadtests-" & Guid.NewGuid.ToString("N"))
    Private m_cad As CADApplication
    Public StempelId As Integer

    Public Function Cad() As CADApplication
        If m_cad Is Nothing Then
            Directory.CreateDirectory(Path.Combine(Folder, "Stempel"))
            MakeStempelFile(Path.Combine(Folder, "Stempel", "PM_Stempel.dwg"))
            Directory.CreateDirectory(Path.Combine(Folder, "Koordinaten"))
            MakeSymbolFile(Path.Combine(Folder, "Koordinaten", "PM_Koordinatensymbol.dwg"))

            m_cad = New CADApplication()
            Assert.False(m_cad.InitAcadObjects())

            Dim config As New Belnotor.Applications.PMplus.Data.ConfigData()
            config.Daten = Folder
            Dim def As New Belnotor.Applications.PMplus.Data.DefData()
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "PMplusDef.xml"), Path.Combine(Folder, "PMplusDef.xml"))
            Assert.False(def.ReadDefXml(Path.Combine(Folder, "PMplusDef.xml")))
            def.SelectOptionen(1)
            def.Optionen.KoordSymb = "PM_Koordinatensymbol"
            StempelId = def.DefDs.Bloecke.AddBloeckeRow(2, "Stempel A", "PM_Stempel", 0, 0, 0, 0, 1, 1, 1).BlockId
            m_cad.ConfigData = config
            m_cad.DefData = def
        End If
        Return m_cad
    End Function

    ''' <summary>The stand-in's active drawing.</summary>
    Public Function Doc() As AcadDocument
        Return CType(Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication, AcadApplication).ActiveDocument
    End Function

    ''' <summary>A stamp drawing with two attributes, written by a second stand-in application.</summary>
    Private Sub MakeStempelFile(file As String)
        Dim app As New AcadApplicationClass()
        Dim ms As AcadModelSpace = app.ActiveDocument.ModelSpace
        ms.AddLightWeightPolyline(New Double() {0, 0, 180, 0, 180, 50, 0, 50})
        ms.AddAttribute(3, AcAttributeMode.acAttributeModeNormal, "Bearbeiter", New Double() {5, 40, 0}, "BEARBEITER", "")
        ms.AddAttribute(3, AcAttributeMode.acAttributeModeNormal, "Ausfertigung", New Double() {5, 30, 0}, "AUSFERTIGUNG", "1")
        app.ActiveDocument.SaveAs(file)
    End Sub

    ''' <summary>A coordinate symbol drawing: a cross.</summary>
    Private Sub MakeSymbolFile(file As String)
        Dim app As New AcadApplicationClass()
        app.ActiveDocument.ModelSpace.AddLine(New Double() {-1, 0, 0}, New Double() {1, 0, 0})
        app.ActiveDocument.ModelSpace.AddLine(New Double() {0, -1, 0}, New Double() {0, 1, 0})
        app.ActiveDocument.SaveAs(file)
    End Sub

    ''' <summary>
    ''' Runs the action and clicks the first button of each message box it opens (the user's answer);
    ''' returns how many boxes were shown.
    ''' </summary>
    Public Function ClickingMessageBoxes(action As Action) As Integer
        Dim shown As Integer = 0
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
                                       If box.Visible AndAlso box.Modal Then
                                           shown += 1
                                           box.Controls.OfType(Of System.Windows.Forms.Button).First().PerformClick()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
        Return shown
    End Function

    ''' <summary>Answers the stand-in's prompts (its command line) with these lines.</summary>
    Public Sub Answer(ParamArray lines As String())
        Console.SetIn(New StringReader(String.Join(vbLf, lines) & vbLf))
    End Sub
End Module
