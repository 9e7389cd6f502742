' Stands in for the COM start of AutoCAD/BricsCAD: GetObject and CreateObject of their ProgIds, which Mono cannot do.
' Compiled into the calling VB program (<Compile Include>), this module lies in the program's own namespace, so VB
' finds its GetObject/CreateObject before Microsoft.VisualBasic.Interaction's and the calls stay as written.
Imports System.Reflection
Imports System.Runtime.InteropServices

Friend Module CadComStart
    Private ReadOnly Running As New Dictionary(Of System.Type, Object)

    ''' <summary>The running stand-in application for a CAD ProgId: one this process started (CreateObject, or the host that set
    ''' AutoCAD's Application.AcadApplication); with none running it fails as COM's GetObject does. Any other class goes to VB's GetObject.</summary>
    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        Dim t As System.Type = StandInType([Class])
        If t Is Nothing Then Return Interaction.GetObject(PathName, [Class])
        If Not Running.ContainsKey(t) Then
            ' AutoCAD's stand-in has the in-process application object of its managed API: the same instance, once a host set it
            ' (read from its field: the property would start one).
            Dim host As System.Type = t.Assembly.GetType("Autodesk.AutoCAD.ApplicationServices.Application")
            Dim app As Object = If(host Is Nothing, Nothing, host.GetField("app", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))
            If app Is Nothing Then Throw New Exception("Cannot create ActiveX component.")
            Running(t) = app
        End If
        Return Running(t)
    End Function

    ''' <summary>A new stand-in application for a CAD ProgId; any other class goes to VB's CreateObject.</summary>
    Public Function CreateObject(ProgId As String, Optional ServerName As String = "") As Object
        Dim t As System.Type = StandInType(ProgId)
        If t Is Nothing Then Return Interaction.CreateObject(ProgId, ServerName)
        Running(t) = Activator.CreateInstance(t)
        Return Running(t)
    End Function

    ''' <summary>The stand-in class whose ProgId is progId or progId without its version ("AutoCAD.Application.19" → "AutoCAD.Application").</summary>
    Friend Function StandInType(progId As String) As System.Type
        If String.IsNullOrEmpty(progId) Then Return Nothing
        For Each name As String In New String() {"Autodesk.AutoCAD.Interop", "BricscadApp"}
            Dim asm As Assembly
            Try
                asm = Assembly.Load(name)
            Catch ex As IO.FileNotFoundException
                Continue For
            End Try
            For Each t As System.Type In asm.GetExportedTypes()
                Dim attr As ProgIdAttribute = CType(Attribute.GetCustomAttribute(t, GetType(ProgIdAttribute)), ProgIdAttribute)
                If attr IsNot Nothing AndAlso (String.Equals(progId, attr.Value, StringComparison.OrdinalIgnoreCase) OrElse
                        progId.StartsWith(attr.Value & ".", StringComparison.OrdinalIgnoreCase)) Then Return t
            Next
        Next
        Return Nothing
    End Function
End Module
