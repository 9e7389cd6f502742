Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Xunit

''' <summary>
''' The layout commands once each with a harmless mistake the code checks: the code's question or refusal
''' appears and the drawing stays as it was.
''' </summary>
Public Class LayoutChecksTests
    Implements IDisposable

    Private ReadOnly m_fresh As New FreshHome
    Private ReadOnly m_home As String = m_fresh.Dir
    ' The CAD program of StartTests: the add-in's CAD link (013) attaches to one per process.
    Private Shared ReadOnly m_cad As AcadApplicationClass = StartTests.m_cad
    Private ReadOnly m_shown As New List(Of String)
    Private WithEvents m_timer As New Timer With {.Interval = 50}
    ' The user's answer to the code's questions.
    Private m_reply As DialogResult = DialogResult.Yes
    Private ReadOnly m_addin As IApplication
    Private ReadOnly m_oldIn As TextReader = Console.In

    Public Sub New()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication = m_cad
        m_timer.Start()
        Console.SetIn(New StringReader(""))
        m_addin = New IApplication()
        ' What GetPMplusLicenses answers for a granted licence.
        basMain.ActiveLicense = 1
        m_shown.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        Console.SetIn(m_oldIn)
        m_fresh.Dispose()
    End Sub

    ''' <summary>Records each dialog that opens (with its text), answers the code's questions with m_reply, cancels the others.</summary>
    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        Dim dlg As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dlg Is Nothing Then Return
        m_shown.Add(If(dlg.Name <> "", dlg.Name, dlg.GetType().Name) & ":" & String.Join(" ", dlg.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
        Dim reply As Button = dlg.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = m_reply)
        If dlg.GetType().Name = "MessageBoxForm" AndAlso reply IsNot Nothing Then reply.PerformClick() : Return
        dlg.DialogResult = DialogResult.Cancel : dlg.Close()
    End Sub

    ''' <summary>Every layout of the drawing with its objects.</summary>
    Private Function Drawing() As String
        Return String.Join("|", m_cad.ActiveDocument.Layouts.Cast(Of AcadLayout)().Select(Function(l) l.Name & ":" &
            String.Join(",", l.Block.Cast(Of AcadEntity)().Select(Function(o) o.ObjectName & o.Handle))))
    End Function

    <Fact>
    Public Sub UpdateViewport_PickedNoPolyline_AsksAgain_DrawingUnchanged()
        Dim line As AcadLine = m_cad.ActiveDocument.ModelSpace.AddLine(New Double() {0, 0, 0}, New Double() {5, 5, 0})
        Dim before As String = Drawing()
        m_reply = DialogResult.No
        Console.SetIn(New StringReader(line.Handle & vbLf))
        m_addin.PM_UpdateViewport()

        Assert.Contains(m_shown, Function(s) s.StartsWith("MessageBoxForm"))
        Assert.Equal(before, Drawing())
    End Sub

    <Fact>
    Public Sub OpenAcadDoc_MissingFile_DrawingStaysOpen()
        Dim doc As AcadDocument = m_cad.ActiveDocument
        Dim count As Integer = m_cad.Documents.Count
        m_addin.PM_OpenAcadDoc(Path.Combine(m_home, "Fehlt.dwg"))

        Assert.Same(doc, m_cad.ActiveDocument)
        Assert.Equal(count, m_cad.Documents.Count)
    End Sub
End Class
