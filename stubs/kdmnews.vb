' Stand-in for the maker's news feed (kdmnews), whose server can't be had: it shows nothing and
' writes what it was handed to standard output.
Namespace kdmnews

    Public Class GetNews

        Public Sub ReaderGetNewsAll(ByVal PutPapka As String, ByVal Forma As Object, ByVal Zagolovok As String, ByVal Sait As String, ByVal Kod As String, ByVal NomerLang As Integer, ByVal Prochitano As String)
            Console.WriteLine("news: " & Zagolovok & ", " & Sait & ", " & PutPapka)
        End Sub

    End Class

End Namespace
