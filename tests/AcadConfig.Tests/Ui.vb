' Drives a config dialog as a user would: its buttons, and the message boxes and file dialogs they open.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ui
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "cadconfig-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Startup As String = Application.StartupPath

    ''' <summary>Runs the steps with or without the shipped menu file where the program looks for it: Support beside the
    ''' running program (in a test, the test host's folder); removes the file afterwards (the folder stays: another
    ''' test run may use it at the same time).</summary>
    Public Sub WithMenuFile(name As String, present As Boolean, steps As Action)
        Dim dir As String = Path.Combine(Startup, "Support"), menu As String = Path.Combine(dir, name)
        Directory.CreateDirectory(dir)
        If present Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Support", name), menu)
        Try
            steps()
        Finally
            File.Delete(menu)
        End Try
    End Sub

    ''' <summary>A new settings file of the CAD stand-in holding these lines, used from now on.</summary>
    Public Sub UseSettings(ParamArray lines As String())
        Directory.CreateDirectory(Folder)
        Dim file As String = Path.Combine(Folder, Guid.NewGuid.ToString("N") & ".settings")
        IO.File.WriteAllLines(file, lines)
        Environment.SetEnvironmentVariable("PMPLUS_CAD_SETTINGS", file)
    End Sub

    Public Function Ctl(Of T As Control)(parent As Control, name As String) As T
        Return parent.Controls.Find(name, True).OfType(Of T)().First()
    End Function

    Private Function All(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

    ''' <summary>Clicks a button of the form and answers the modal forms it opens, in order (an unexpected one is closed and
    ''' fails the test); gives the titles of the forms answered.</summary>
    Public Function Click(frm As Form, button As String, ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim todo As New Queue(Of Action(Of Form))(answers)
        Dim seen As New List(Of Form)
        Dim unexpected As New List(Of String), titles As New List(Of String)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal AndAlso o.Visible AndAlso Not seen.Contains(o))
                                   If f Is Nothing Then Return
                                   seen.Add(f)
                                   If todo.Count = 0 Then unexpected.Add(f.Text) : f.BeginInvoke(Sub() f.Close()) : Return
                                   titles.Add(f.Text)
                                   Dim answer As Action(Of Form) = todo.Dequeue()
                                   f.BeginInvoke(Sub() answer(f))
                               End Sub
            t.Start()
            Ctl(Of Button)(frm, button).PerformClick()
        End Using
        Assert.Empty(unexpected)
        Assert.Empty(todo)
        Return titles
    End Function

    ''' <summary>Answer: click the button with this text (a message box's "Yes", "No", "OK").</summary>
    Public Function Press(text As String) As Action(Of Form)
        Return Sub(f) All(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Function

    ''' <summary>Answer to a save dialog: type the file name and click Save.</summary>
    Public Function SaveAs(file As String) As Action(Of Form)
        Return Sub(f)
                   All(f).Where(Function(c) c.GetType() Is GetType(ComboBox)).ElementAt(1).Text = file
                   Press("Save")(f)
               End Sub
    End Function
End Module
