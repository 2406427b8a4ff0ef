' Stand-in for the maker's licensing and CAD-connection library (kdmcadlib), which can't be had:
' the licence calls do nothing and activation always refuses. The CADs it starts are the
' stand-ins in CAD.vb.
Namespace kdmcadlib

    Public Class kdmcadlibclass

        'Запущенные CAD по ProgID
        Private Shared ReadOnly Zapushennie As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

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

        ' The running CAD started under ProgID or, for a versioned ProgID such as
        ' AutoCAD.Application.24.1, the one started under the ProgID without the number whose
        ' Version begins with that number.
        Public Function GetObjectCAD(ByVal ProgID As String) As Object
            If Zapushennie.ContainsKey(ProgID) Then Return Zapushennie(ProgID)
            For Each Zapushen In Zapushennie
                Dim Nomer As String = Mid(ProgID, Len(Zapushen.Key) + 2)
                If ProgID.StartsWith(Zapushen.Key & ".", StringComparison.OrdinalIgnoreCase) AndAlso Nomer <> "" AndAlso Nomer.Trim("0123456789.".ToCharArray()) = "" AndAlso Zapushen.Value.Version.StartsWith(Nomer) Then Return Zapushen.Value
            Next
            Err.Raise(429)
            Return Nothing
        End Function

        Public Function CreateObjectCAD(ByVal ProgID As String) As Object
            CreateObjectCAD = CreateObject(ProgID)
            Zapushennie(ProgID) = CreateObjectCAD
        End Function

    End Class

End Namespace
