' Stands in for the COM start of AutoCAD/BricsCAD: Type.GetTypeFromProgID, which Mono cannot do (NotImplementedException).
' Compiled into the calling VB program, this class named Type lies in the program's own namespace, so an unqualified
' Type.GetTypeFromProgID(...) binds here and Activator.CreateInstance(t, True) makes the stand-in. It hides System.Type
' for every unqualified "Type" of that program: compile it only into programs that use "Type" for this call alone.
Friend Class Type
    Inherits System.Reflection.TypeDelegator

    Private Sub New(t As System.Type)
        MyBase.New(t)
    End Sub

    Public Shared Shadows Function GetTypeFromProgID(progID As String) As Type
        Dim t As System.Type = CadComStart.StandInType(progID)
        If t Is Nothing Then t = System.Type.GetTypeFromProgID(progID)
        Return If(t Is Nothing, Nothing, New Type(t))
    End Function
End Class
