' Stand-in for the maker's nanoCAD version notice (kdmnanover), whose server can't be had: it
' shows nothing and writes what it was handed to standard output.
Namespace kdmnanover

    Public Class GetNanoVer

        Public Sub ReaderNanoVer(ByVal X As Integer, ByVal Y As Integer, ByVal Forma As Object, ByVal NameProgram As String, ByVal Kod As String)
            Console.WriteLine("nanover: " & NameProgram & ", " & X & "," & Y)
        End Sub

    End Class

End Namespace
