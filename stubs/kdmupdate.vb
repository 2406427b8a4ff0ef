' Stand-in for the maker's update check (kdmupdate), whose server can't be had: it shows nothing
' and writes what it was handed to standard output.
Namespace kdmupdate

    Public Class GetUpdate

        Public Sub GetUpdate(ByVal Forma As Object, ByVal NameProgram As String, ByVal Sait As String, ByVal Soobshenie1 As String, ByVal Soobshenie2 As String, ByVal Soobshenie3 As String, ByVal Icon1 As Object, ByVal Icon2 As Object, ByVal PutFileVersion As String, ByVal NomerVersion As String, ByVal Kod As String, ByVal NomerLang As Integer)
            Console.WriteLine("update: " & PutFileVersion & ", " & NomerVersion)
        End Sub

    End Class

End Namespace
