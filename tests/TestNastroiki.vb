'Сохранение настроек и окно «О программе»
Public Class TestNastroiki

    <Fact>
    Sub Sohranenie_VseVozvrashautsiaPosleZagruzki()
        ' Each test gets a fresh, empty settings folder, so nothing saved by another test can be
        ' loaded here.
        NovayaPapkaAPPDATA()
        With Forma()
            Dim Flagi = {.Check_HeightText, .Check_Name, .Check_MM, .Check_M, .Check_Inch, .Check_NameMM, .Check_NameM, .Check_NameInch, .Check_Multi}
            .Text_Name7.Text = "Kladovka"
            .Option_Name7.Checked = True
            For i = 0 To Flagi.Length - 1
                ' Alternating flags (index 0 on, 1 off, and so on) give the nine-value pattern
                ' True, False, …, True, which the assertion below checks; a load that swapped or
                ' shifted two flags would fail it.
                Flagi(i).Checked = (i Mod 2 = 0)
            Next
            .Combo_ZnakMM.Text = "3"
            .Combo_ZnakM.Text = "1"
            .Combo_VersiaCAD.Text = "BricsCAD"
            Sobitie(.Button_Save, "Click", EventArgs.Empty)

            ' Every saved value is changed before reloading, so a value that loading failed to
            ' restore would still hold its changed state and fail its assertion.
            .Text_Name7.Text = "Zal"
            .Option_Name1.Checked = True
            For Each Flag In Flagi
                Flag.Checked = Not Flag.Checked
            Next
            .Combo_ZnakMM.Text = "0"
            .Combo_ZnakM.Text = "0"
            .Combo_VersiaCAD.Text = "AutoCAD"
            SubPoluchitINIFOknoRoomDim()

            Assert.Equal("Kladovka", .Text_Name7.Text)
            Assert.True(.Option_Name7.Checked)
            Assert.Equal({True, False, True, False, True, False, True, False, True}, Flagi.Select(Function(f) f.Checked).ToArray())
            ' The combos were given the texts "3" and "1", and the reload is expected to select
            ' those items at indexes 3 and 1.
            Assert.Equal(3, .Combo_ZnakMM.SelectedIndex)
            Assert.Equal(1, .Combo_ZnakM.SelectedIndex)
            Assert.Equal("BricsCAD", .Combo_VersiaCAD.Text)
        End With
    End Sub

    <Fact>
    Sub DobavlenieStroki_VFailIVNetPapku()
        Dim Papka = NovayaPapkaAPPDATA()
        Assert.True(UnicodeAddStringToFileUTF8(Papka & "spisok.txt", "Kladovka"))
        Assert.Equal("Kladovka" & Environment.NewLine, File.ReadAllText(Papka & "spisok.txt"))
        ' Writing into a folder that doesn't exist is expected to return False rather than throw.
        Assert.False(UnicodeAddStringToFileUTF8(Papka & "net/spisok.txt", "Kladovka"))
    End Sub

    <Fact>
    Sub OProgramme_PokazivaetsiaSkrivaetsiaIOtkrivaetSait()
        NamePrograma = "RoomDim"
        VersionPrograma = "1.2.3"
        SaitPrograma = "https://example.com/roomdim"
        Dim Papka = NovayaPapkaAPPDATA()
        ' This script records its first argument in otkrito.txt, and putting its folder first on
        ' PATH makes it the xdg-open that runs, so the test relies on the site being opened that
        ' way.
        File.WriteAllText(Papka & "xdg-open", "#!/bin/sh" & vbLf & "echo ""$1"" > """ & Papka & "otkrito.txt""" & vbLf)
        ' Without the execute bit the shell could not run the script.
        Process.Start("chmod", "+x " & Papka & "xdg-open").WaitForExit()
        Dim Put = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Papka & ":" & Put)
        Try
            With Forma()
                .Enabled = True
                .MnuAbout.PerformClick()
                Dim OkNo = RoomDim.My.MyProject.Forms.FOknoOProgramme
                Assert.True(OkNo.Visible)
                Assert.False(.Enabled)
                Assert.Equal({"RoomDim", "1.2.3"}, {OkNo.TXT_Name.Text, OkNo.TXT_Versia.Text})

                Sobitie(OkNo.TXT_Site, "Click", EventArgs.Empty)
                Dim Srok = Now.AddSeconds(10)
                ' AndAlso binds tighter than OrElse, so the wait ends once the file exists and
                ' holds text, or after ten seconds, since the launch does not block.
                Do Until File.Exists(Papka & "otkrito.txt") AndAlso File.ReadAllText(Papka & "otkrito.txt") <> "" OrElse Now > Srok
                    Threading.Thread.Sleep(50)
                Loop
                Assert.Equal(SaitPrograma, File.ReadAllText(Papka & "otkrito.txt").Trim())

                OkNo.Close()
                ' Closing is expected to hide the About window without disposing it and to
                ' re-enable the main form.
                Assert.False(OkNo.Visible)
                Assert.False(OkNo.IsDisposed)
                Assert.True(.Enabled)
            End With
        Finally
            ' PATH is restored even if an assertion fails, so later processes don't pick up the
            ' fake xdg-open.
            Environment.SetEnvironmentVariable("PATH", Put)
        End Try
    End Sub

End Class
