''' <summary>
''' Shows the news through DLLNews when ZapuskProgrammi is True, passing the INI folder, the main
''' form, the title, the site, language number 1 and a token built from the date.
''' </summary>
Module ModulDLLNews

    Public Sub StartNews()
        If ZapuskProgrammi = True Then
            Randomize()
            ' Int(-6*Rnd()) is -6 to 0, so RandomStart is 3 to 9.
            Dim RandomStart As Integer = Int((-6 * Rnd())) + 9
            Dim d As String
            Dim a = DateString()
            Dim b = a.Split("-")
            d = CInt(b(0)) * CInt(b(1)) * CInt(b(2)) * RandomStart & RandomStart
            Dim NomerONLangNews As Integer '1 English 2 Russian 3 Ukrainian 4 Kazakh
            NomerONLangNews = 1
            '-----------------------------------------------------------------------SUPER VAR
            Dim ThisRandom As String = d
            DLLNews.ReaderGetNewsAll(CStr(PutPapkaSaveOpenINI), FOknoRoomDim, NamePrograma & " - NEWS", SaitPrograma, CStr(ThisRandom), CInt(NomerONLangNews), FOknoRoomDim.MSGprochitano.Text)

        End If
    End Sub

End Module
