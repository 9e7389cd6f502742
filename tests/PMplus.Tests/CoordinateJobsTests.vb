Imports System.Reflection
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Xunit

''' <summary>
''' Issue 15: coordinates in model space. Started licensed as MapJobsTests starts it (sharing the CAD program of
''' StartTests); the dialog is driven from a timer inside its modal loop, the corner picks are typed on the CAD
''' stand-in's command line and the results read back from the stand-in's drawing.
''' </summary>
Public Class CoordinateJobsTests
    Implements IDisposable

    Private ReadOnly m_home As String = Path.Combine(Path.GetTempPath(), "pmplus" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_oldHome As String = Environment.GetEnvironmentVariable("HOME")
    Private ReadOnly m_oldIn As TextReader = Console.In
    Private ReadOnly m_shown As New List(Of String)
    Private m_answer As Func(Of Form, Boolean)
    Private ReadOnly m_handled As New HashSet(Of Form)
    Private WithEvents m_timer As New Timer With {.Interval = 50}
    Private m_addin As IApplication
    Private m_doc As AcadDocument

    Public Sub New()
        Directory.CreateDirectory(m_home)
        Environment.SetEnvironmentVariable("HOME", m_home)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(m_home, ".config"))
        Dim cad As Object = GetType(StartTests).GetField("m_cad", BindingFlags.NonPublic Or BindingFlags.Static)?.GetValue(Nothing)
        If cad IsNot Nothing Then Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication = cad
        m_doc = CType(Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.Documents, Object).Add()
        m_timer.Start()
        m_addin = New IApplication()
        basMain.ActiveLicense = 1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        Console.SetIn(m_oldIn)
        Environment.SetEnvironmentVariable("HOME", m_oldHome)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
        Directory.Delete(m_home, True)
    End Sub

    ''' <summary>Answers each dialog once as it comes up (again after it was hidden); unanswered ones are cancelled.</summary>
    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        Dim dlg As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not m_handled.Contains(f))
        If dlg Is Nothing Then Return
        If m_handled.Add(dlg) Then AddHandler dlg.VisibleChanged, Sub(o, ev) If Not dlg.Visible Then m_handled.Remove(dlg)
        Dim fld As FieldInfo = dlg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        m_shown.Add(If(fld Is Nothing, dlg.Name, "msg:" & CStr(fld.GetValue(dlg))))
        dlg.BeginInvoke(Sub()
                            If m_answer Is Nothing OrElse Not m_answer(dlg) Then dlg.DialogResult = DialogResult.Cancel : dlg.Close()
                        End Sub)
    End Sub

    Private Function Model() As IEnumerable(Of AcadEntity)
        Return CType(m_doc.Layouts.Item("Model").Block, IEnumerable).Cast(Of AcadEntity)()
    End Function

    <Fact>
    Public Sub CoordinatesModel_PickedCorners_SymbolsOnGrid()
        Dim picked As Boolean = False
        m_answer = Function(dlg)
                       If dlg.Name <> "frmKoordinatenModel" Then Return False
                       Dim f As frmKoordinatenModel = dlg
                       If Not picked Then picked = True : f.cmdSelect.PerformClick() : Return True
                       f.cboDistance.Text = "100"
                       f.cmdOK.PerformClick()
                       Return True
                   End Function
        Typed("20,30", "260,180")
        m_addin.PM_CoordinatesModel()

        ' From 20,30 to 260,180 at 100: the start rounds to the grid (0,0), so 3 columns x 2 rows.
        Dim pts As String() = Model().OfType(Of AcadBlockReference)().Select(Function(b) CStr(b.InsertionPoint(0) & "," & b.InsertionPoint(1))).ToArray()
        Assert.True(pts.Length = 6, String.Join("|", m_shown) & " " & String.Join("|", pts))
        Assert.Equal({"0,0", "0,100", "100,0", "100,100", "200,0", "200,100"}, pts)
    End Sub

    Private Sub Typed(ParamArray lines As String())
        Console.SetIn(New StringReader(String.Join(vbLf, lines) & vbLf))
    End Sub
End Class
