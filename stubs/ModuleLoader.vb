' Stands in for the protector's runtime: hidden strings stay hidden (DecryptString gives the id back as text).
Namespace Licensing
    Public Class ModuleLoader
        Public Shared Function DecryptString(ByVal n As Integer) As String
            Return n.ToString
        End Function

        Public Shared Function CheckModuleMarker(ByVal n As Integer) As Boolean
            Return False
        End Function
    End Class
End Namespace

Public Module ProtectorRuntime
    ' The protector's call at the start of a form's constructor; does nothing here.
    Public Sub ar(ByVal f As Object)
    End Sub
End Module
