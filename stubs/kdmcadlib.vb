' Stand-in for the maker's licensing and CAD-connection library (kdmcadlib), which can't be had:
' the licence calls do nothing and activation always refuses.
Namespace kdmcadlib

    Public Class kdmcadlibclass

        Public Sub StartDLL(ByVal Rezim As String)
        End Sub

        Public Sub GetPass(ByVal Nomer As Integer)
        End Sub

        Public Sub SetPass(ByVal Nomer As Integer)
        End Sub

        Public Sub GetLib(ByVal Nomer As Object)
        End Sub

        Public Sub SetLib(ByVal Nomer As Object)
        End Sub

        Public Sub GetAbout(ByVal Rezim As String)
        End Sub

        Public Function Activation(ByVal a As Integer, ByVal b As Integer, ByVal c As Integer, ByVal d As Integer, ByVal e As Integer) As String
            Return ""
        End Function

        Public Function GetKeyActivation() As String
            Return ""
        End Function

        Public Function GetObjectCAD(ByVal ProgID As String) As Object
            Err.Raise(429)
            Return Nothing
        End Function

        Public Function CreateObjectCAD(ByVal ProgID As String) As Object
            Err.Raise(429)
            Return Nothing
        End Function

    End Class

End Namespace
