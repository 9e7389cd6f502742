Imports System.Data
Imports System.Reflection
Imports System.Xml.Linq
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Applications.PMplus.Data
Imports Xunit

''' <summary>
''' Block library, attribute database links, the database test form and the import wizard, run from
''' IApplication behind the licence check as the CAD program calls them. Dialogs are driven from a timer
''' that ticks inside their modal loop; results are read from the CAD stand-in's drawing and the data files.
''' </summary>
Public Class LibraryDataJobsTests
    Implements IDisposable

    Private ReadOnly m_fresh As New FreshHome
    Private ReadOnly m_home As String = m_fresh.Dir
    Private ReadOnly m_oldDir As String = Environment.CurrentDirectory
    Private ReadOnly m_shown As New List(Of String)
    Private ReadOnly m_messages As New List(Of String)
    ' Forms closed by a click still on its way; the timer leaves them alone.
    Private ReadOnly m_closing As New HashSet(Of Form)
    Private m_answer As Func(Of Form, Boolean)
    Private m_clickPending As Boolean = False
    Private m_closingTicks As Integer = 0
    Private WithEvents m_timer As New Timer With {.Interval = 50}

    Public Sub New()
        ' One CAD program for the test run (the add-in's CAD link attaches once per process): StartTests' one.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication = StartTests.m_cad
        m_timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        Environment.CurrentDirectory = m_oldDir
        m_fresh.Dispose()
    End Sub

    ''' <summary>
    ''' Records each dialog and message text; m_answer acts on the dialog (True when handled), else it is cancelled.
    ''' </summary>
    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        Dim dlg As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dlg Is Nothing OrElse m_clickPending Then Return
        ' A form the code keeps open after its closing click is driven again after a while.
        If m_closing.Contains(dlg) Then
            m_closingTicks += 1
            If m_closingTicks < 40 Then Return
            m_closing.Remove(dlg)
        End If
        m_closingTicks = 0
        If m_shown.Count = 0 OrElse m_shown.Last() <> dlg.Name Then
            m_shown.Add(dlg.Name)
            If MessageText(dlg) IsNot Nothing Then m_messages.Add(MessageText(dlg))
        End If
        If m_answer Is Nothing OrElse Not m_answer(dlg) Then
            m_closing.Add(dlg)
            dlg.DialogResult = DialogResult.Cancel
            dlg.Close()
        End If
    End Sub

    ''' <summary>The text of a message box (Mono's message box form keeps it in a field of its own).</summary>
    Private Shared Function MessageText(dlg As Form) As String
        Dim text As FieldInfo = dlg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(text Is Nothing, Nothing, CStr(text.GetValue(dlg)))
    End Function

    ''' <summary>
    ''' Clicks a button as a user would, after the tick, so that a dialog it opens is driven too; a disabled
    ''' button can't be clicked, and the dialog is closed instead.
    ''' </summary>
    Private Function Click(dlg As Form, b As Button, Optional closes As Boolean = False) As Boolean
        If closes Then m_closing.Add(dlg)
        m_clickPending = True
        dlg.BeginInvoke(New Action(Sub()
                                       m_clickPending = False
                                       If b.Enabled Then
                                           GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, New Object() {EventArgs.Empty})
                                       Else
                                           dlg.Close()
                                       End If
                                   End Sub))
        Return True
    End Function

    ''' <summary>A licensed start: the add-in starts, and ActiveLicense is what a granted licence gives.</summary>
    Private Function StartLicensed() As IApplication
        Dim addin As New IApplication()
        basMain.ActiveLicense = 1
        m_shown.Clear()
        m_messages.Clear()
        Return addin
    End Function

    ''' <summary>A new drawing in the CAD program (its "new"), the active one from then on.</summary>
    Private Shared Function NewDrawing() As AcadDocument
        Return CType(basMain.AcadObj.GetAcadApp().Documents, AcadDocumentsClass).Add()
    End Function

    ''' <summary>The installation (out/): the programs the add-in starts lie there.</summary>
    Private Shared Function OutDir() As String
        Dim dir As String = Path.GetDirectoryName(GetType(IApplication).Assembly.Location)
        While Not File.Exists(Path.Combine(dir, "out", "PMplus.DataQuery.exe"))
            dir = Path.GetDirectoryName(dir)
        End While
        Return Path.Combine(dir, "out")
    End Function

    ''' <summary>An Access file for the ADO.NET stand-ins: an SQLite file made from their test data (Mono's SQLite provider).</summary>
    Private Shared Sub MakeDatabase(dbFile As String, sqlName As String)
        Dim sql As String = Path.Combine(Path.GetDirectoryName(OutDir()), "stubs", "AdoNet", "testdata", sqlName)
        Dim sqlite As Assembly = Assembly.Load("Mono.Data.Sqlite, Version=4.0.0.0, Culture=neutral, PublicKeyToken=0738eb9f132ed756")
        Dim conn As Object = Activator.CreateInstance(sqlite.GetType("Mono.Data.Sqlite.SqliteConnection"), "Data Source=" & dbFile)
        conn.Open()
        Dim cmd As Object = conn.CreateCommand()
        cmd.CommandText = File.ReadAllText(sql)
        cmd.ExecuteNonQuery()
        conn.Close()
    End Sub

    Private Shared Function FindNode(tree As TreeView, text As String) As TreeNode
        Return tree.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)()).FirstOrDefault(Function(n) n.Text = text)
    End Function

    <Fact>
    Public Sub Bibliothek_ImportsAddsDeletesBlocks_AndReturnsTheChosenDrawing()
        Dim addin As IApplication = StartLicensed()
        Dim libDir As String = Path.Combine(m_home, "Bibliothek")
        Directory.CreateDirectory(Path.Combine(libDir, "Stempel"))
        Directory.CreateDirectory(Path.Combine(libDir, "Nordpfeil"))
        basMain.Config.Daten = libDir
        Dim doc As AcadDocument = NewDrawing()
        doc.ModelSpace.AddLine(New Double() {0, 0, 0}, New Double() {0, 10, 0})
        ' A drawing put into the library folder by hand, and the open drawing that becomes a block.
        doc.SaveAs(Path.Combine(libDir, "Nordpfeil", "Nord.dwg"))
        doc.SaveAs(Path.Combine(m_home, "Titel.dwg"))
        Dim deleting As Boolean = False
        m_answer = Function(dlg)
                       If TypeOf dlg Is frmWizBlockFiles Then
                           ' The scan lists Nord.dwg: take it in.
                           Return Click(dlg, CType(dlg, frmWizBlockFiles).WizardpageControl.NextButton, True)
                       ElseIf TypeOf dlg Is frmWizBlockImport Then
                           Dim f = CType(dlg, frmWizBlockImport)
                           f.rbtCurrent.Checked = True
                           f.cboType.SelectedValue = 2
                           f.txtDesignation.Text = "Titelblock"
                           Return Click(dlg, f.WizardControl.NextButton, True)
                       ElseIf TypeOf dlg Is frmBibliothek Then
                           Dim f = CType(dlg, frmBibliothek)
                           Dim nord As TreeNode = FindNode(f.trvBlocks, "Nord")
                           Dim titel As TreeNode = FindNode(f.trvBlocks, "Titelblock")
                           If titel Is Nothing Then Return Not m_shown.Contains("frmWizBlockImport") AndAlso Click(dlg, f.cmdAdd)
                           If nord IsNot Nothing Then
                               If deleting Then Return False
                               deleting = True
                               f.trvBlocks.SelectedNode = nord
                               Return Click(dlg, f.cmdDelete)
                           End If
                           f.trvBlocks.SelectedNode = Nothing
                           f.trvBlocks.SelectedNode = titel
                           Return Click(dlg, f.cmdOpen, True)
                       ElseIf MessageText(dlg) = "Soll Nord gelöscht werden?" Then
                           m_closing.Add(dlg)
                           dlg.DialogResult = DialogResult.Yes
                           Return True
                       End If
                       Return False
                   End Function

        Dim chosen As String = addin.PM_Bibliothek()

        Assert.Contains("frmWizBlockFiles", m_shown)
        Assert.Contains("frmWizBlockImport", m_shown)
        Dim libFile As String = Path.Combine(libDir, "Stempel", "Titel.dwg")
        Assert.Equal(libFile, Path.GetFullPath(chosen.Replace("\", "/")))
        Assert.StartsWith("PMCAD-DRAWING", File.ReadAllText(libFile))
        Dim rows = XDocument.Load(basMain.m_dataApp.DefDataFile).Root.Elements().Where(Function(r) r.Name.LocalName = "Bloecke")
        Dim titelRow = rows.Single(Function(r) r.Elements().First(Function(c) c.Name.LocalName = "Bezeichnung").Value = "Titelblock")
        Assert.Equal("Titel", titelRow.Elements().First(Function(c) c.Name.LocalName = "Block").Value)
        Assert.Equal("2", titelRow.Elements().First(Function(c) c.Name.LocalName = "TypenId").Value)
        Assert.DoesNotContain(rows, Function(r) r.Value.Contains("Nord"))
    End Sub

    <Fact>
    Public Sub Bibliothek_MissingLibraryFolder_IsReported()
        Dim addin As IApplication = StartLicensed()
        Dim libDir As String = Path.Combine(m_home, "fehlt")
        basMain.Config.Daten = libDir
        m_answer = Function(dlg)
                       Dim f = TryCast(dlg, frmBibliothek)
                       If f Is Nothing OrElse m_messages.Count > 0 Then Return False
                       f.trvBlocks.SelectedNode = f.trvBlocks.Nodes(0)
                       Return Click(dlg, f.cmdFolder)
                   End Function

        Assert.Equal(String.Empty, addin.PM_Bibliothek(0))

        Assert.Contains(m_messages, Function(m) m.Contains(libDir) AndAlso m.Contains("Stempel") AndAlso m.Contains("nicht geöffnet"))
    End Sub

    <Fact>
    Public Sub DataConnection_LinksAttributesToTheDatabase_AndItsTestQueriesTheRow()
        Dim addin As IApplication = StartLicensed()
        Dim doc As AcadDocument = NewDrawing()
        doc.ModelSpace.AddAttribute(2.5, AcAttributeMode.acAttributeModeVerify, "Flurstück?", New Double() {0, 0, 0}, "NUMMER", "")
        doc.ModelSpace.AddAttribute(2.5, AcAttributeMode.acAttributeModeVerify, "Eigentümer?", New Double() {0, 5, 0}, "EIGENTUEMER", "")
        doc.SaveAs(Path.Combine(m_home, "Plan.dwg"))
        Dim mdb As String = Path.Combine(m_home, "kataster.mdb")
        MakeDatabase(mdb, "Flurstuecke.sql")
        ' The connection as PMplus.DataQuery.exe's own dialog (button "Neu", a program of its own) leaves it.
        Dim adc As String = Path.Combine(m_home, "Plan.adc")
        Dim link As New DataConnection(basMain.m_dataApp.GetConnectionUserPath(), "DE")
        link.ConfigData = New Dictionary(Of Integer, ConnectionItem) From {{1, New ConnectionItem(1, "", mdb, "Flurstuecke")}}
        link.WriteDataConnection(adc)
        ' The CAD program's working folder: the add-in starts PMplus.DataQuery.exe by its bare name.
        Environment.CurrentDirectory = OutDir()
        Dim addClicks As Integer = 0
        Dim fieldDialogs As Integer = 0
        Dim testClicked As Boolean = False
        Dim testStarted As Boolean = False
        Dim owner As String = Nothing
        m_answer = Function(dlg)
                       If TypeOf dlg Is frmAttributeDatabase Then
                           Dim f = CType(dlg, frmAttributeDatabase)
                           If f.lstDataConnection.SelectedItems.Count = 0 Then f.lstDataConnection.Items(0).Selected = True
                           If addClicks < 2 Then addClicks += 1 : Return Click(dlg, f.cmdAddField)
                           If Not testClicked AndAlso fieldDialogs = 2 Then testClicked = True : Return Click(dlg, f.cmdTestSql)
                           Return Click(dlg, f.cmdOK, True)
                       ElseIf TypeOf dlg Is frmAttributeDataField Then
                           ' First the filter (input) NUMMER = Nummer, then the result EIGENTUEMER from Eigentuemer.
                           Dim f = CType(dlg, frmAttributeDataField)
                           fieldDialogs += 1
                           Dim input As Boolean = fieldDialogs = 1
                           f.lstAttributes.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = If(input, "NUMMER", "EIGENTUEMER")).Selected = True
                           f.lstDatafields.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = If(input, "Nummer", "Eigentuemer")).Selected = True
                           If input Then f.optType1.Checked = True Else f.optType0.Checked = True
                           Return Click(dlg, f.cmdOK, True)
                       ElseIf TypeOf dlg Is frmDataTest Then
                           Dim f = CType(dlg, frmDataTest)
                           If Not testStarted Then
                               testStarted = True
                               CType(f.dgvAttribIn.DataSource, DataTable).Rows(0)(2) = "12/3"
                               Return Click(dlg, f.cmdStart)
                           End If
                           owner = If(f.tabData.TabPages.Count = 2, CStr(CType(f.dgvAttribOut.DataSource, DataTable).Rows(0)(2)), "")
                           Return Click(dlg, f.cmdAbbruch, True)
                       End If
                       Return False
                   End Function

        addin.PM_DataConnection()

        Assert.Equal("Müller, Anna", owner)
        ' The link file beside the drawing, read back: the connection and its two attribute links.
        Dim back As New DataConnection(basMain.m_dataApp.GetConnectionUserPath(), "DE")
        Assert.False(back.ReadDataConnection(adc))
        Assert.Equal(mdb, back.ConfigData(1).DataBase)
        Assert.Equal(New String() {"NUMMER"}, back.GetInputAttribs().Keys.ToArray())
        Assert.Equal(New String() {"EIGENTUEMER"}, back.GetOutputAttribs().Keys.ToArray())
        Assert.Contains("[NUMMER]", back.ConfigData(1).FilterString)
    End Sub

    <Fact>
    Public Sub DataConnection_DrawingWithoutAttributes_GivesWarning5127()
        Dim addin As IApplication = StartLicensed()
        NewDrawing().SaveAs(Path.Combine(m_home, "Leer.dwg"))

        addin.PM_DataConnection()

        Assert.DoesNotContain("frmAttributeDatabase", m_shown)
        Assert.Contains(m_messages, Function(m) m.Contains("Leer.dwg") AndAlso m.Contains("keine Attribute"))
    End Sub

    <Fact>
    Public Sub DataTest_StartQueriesTheDrawingsLink()
        Dim addin As IApplication = StartLicensed()
        NewDrawing().SaveAs(Path.Combine(m_home, "Plan.dwg"))
        Dim mdb As String = Path.Combine(m_home, "kataster.mdb")
        MakeDatabase(mdb, "Flurstuecke.sql")
        ' The drawing's link: NUMMER filters the field Nummer, EIGENTUEMER comes back from Eigentuemer.
        Dim link As New DataConnection(basMain.m_dataApp.GetConnectionUserPath(), "DE")
        link.ConfigData = New Dictionary(Of Integer, ConnectionItem) From {{1, New ConnectionItem(1, "", mdb, "Flurstuecke")}}
        Dim changed As Boolean
        link.EditFieldItem(1, -1, 1, "Nummer", "NUMMER", "", 0, "=", changed)
        link.EditFieldItem(1, -1, 0, "Eigentuemer", "EIGENTUEMER", "", 0, "=", changed)
        link.WriteDataConnection(Path.Combine(m_home, "Plan.adc"))
        Environment.CurrentDirectory = OutDir()
        Dim owner As String = Nothing
        m_answer = Function(dlg)
                       Dim f = TryCast(dlg, frmDataTest)
                       If f Is Nothing Then Return False
                       If f.tabData.TabPages.Count = 2 Then
                           owner = CStr(CType(f.dgvAttribOut.DataSource, DataTable).Rows(0)(2))
                           Return Click(dlg, f.cmdAbbruch, True)
                       End If
                       CType(f.dgvAttribIn.DataSource, DataTable).Rows(0)(2) = "12/3"
                       Return Click(dlg, f.cmdStart)
                   End Function

        addin.PM_DataTest()

        Assert.Equal("Müller, Anna", owner)
    End Sub

    <Fact>
    Public Sub WizTest_FilePage_HandsTheAccessDatabaseToTheConverter()
        Dim addin As IApplication = StartLicensed()
        Dim mdb As String = Path.Combine(m_home, "PMplus.mdb")
        MakeDatabase(mdb, "PMplusDef.sql")
        ' PMplusDbToXML.exe (020) waits for its user's Start; a script of that name beside the add-in notes
        ' the arguments it is started with.
        Dim exe As String = Path.Combine(Path.GetDirectoryName(GetType(IApplication).Assembly.Location), "PMplusDbToXML.exe")
        Dim args As String = Path.Combine(m_home, "args.txt")
        File.WriteAllText(exe, "#!/bin/sh" & vbLf & "printf '%s|' ""$@"" > """ & args & """" & vbLf)
        Process.Start("chmod", "+x " & exe).WaitForExit()
        m_answer = Function(dlg)
                       If TypeOf dlg Is frmWizStartpage Then
                           Return Click(dlg, CType(dlg, frmWizStartpage).WizardControl.NextButton, True)
                       ElseIf TypeOf dlg Is frmWizFDialogPage Then
                           Dim f = CType(dlg, frmWizFDialogPage)
                           ' Without a converted file the page stays open (this converter makes none): the user cancels.
                           If File.Exists(args) Then Return Click(dlg, f.WizardControl.CancelButton, True)
                           f.TextBoxFData.Text = mdb
                           Return Click(dlg, f.WizardControl.NextButton, True)
                       End If
                       ' The save dialog for the converted file suggests PMplus_MDB.xml in the user's definition folder: take it.
                       Dim save As Button = dlg.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Save")
                       Return save IsNot Nothing AndAlso Click(dlg, save, True)
                   End Function

        addin.PM_WizTest()
        File.Delete(exe)

        Dim xml As String = Path.Combine(basMain.m_dataApp.GetAppUserPath(), "PMplus_MDB.xml")
        Assert.Equal("/s" & mdb & "|/t" & xml & "|/a|", File.ReadAllText(args))
    End Sub
End Class
