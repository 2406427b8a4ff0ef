''' <summary>
''' When ZapuskProgrammi is True, hands the main form, name, site, three message texts, icon,
''' version-file path, current version number, language 3 and a date token to DLLUpdate.GetUpdate.
''' </summary>
Module ModulDLLUpdate

    Public Sub StartUpdate()
        If ZapuskProgrammi = True Then
            Randomize()
            Dim RandomStart As Integer = Int((-6 * Rnd())) + 9
            Dim d As String
            Dim a = DateString()
            Dim b = a.Split("-")
            ' DateString is MM-dd-yyyy, so 03-15-2024 with 5 gives 3*15*2024*5 = 455400, and &
            ' then appends 5, giving 4554005.
            d = CInt(b(0)) * CInt(b(1)) * CInt(b(2)) * RandomStart & RandomStart
            Dim NomerONLang As Integer '1 English 2 Russian 3 Ukrainian 4 Kazakh
            NomerONLang = 3
            '---------------------------------------------------------------------SUPER VAR
            Dim ThisRandom As String = d
            DLLUpdate.GetUpdate(FOknoRoomDim, NamePrograma, SaitPrograma, FOknoRoomDim.MSG0006.Text, FOknoRoomDim.MSG0007.Text, FOknoRoomDim.MSG0008.Text, FOknoRoomDim.Icon, FOknoRoomDim.Icon, PutFileVersionSite, NomerVersionPrograma, ThisRandom, CInt(NomerONLang))
        End If
    End Sub

End Module
