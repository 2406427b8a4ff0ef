''' <summary>
''' The tests start the program through ModulStart.Main with a saved Russian language and a saved
''' form settings file, then check keystroke filtering in the height and separator fields and that
''' only AutoCAD enables the AutoCAD version list. In the startup test, a handler on
''' Application.Idle runs once the form is shown. It removes itself so it runs only once, copies
''' what the form displays into Uvideno and closes the form, which lets Main return for the
''' assertion.
''' </summary>
Public Class TestZapusk

    Private Uvideno As Object()

    <Fact>
    Sub SubMain_PokazivaetSohranennieYazikIFormu()
        NovayaPapkaAPPDATA()
        FilePolniiPutLang = PutPapkaSaveOpenINI & "\Lang.ini"
        SubIzmenitLang("ru")
        File.WriteAllText(PutPapkaSaveOpenINI & "\FormRoomDim.ini", "[FormRoomDim]" & vbCrLf & "TextName5=Kladovka" & vbCrLf &
                          "OptionName1=False" & vbCrLf & "OptionName5=True" & vbCrLf & "ComboVersiaCAD=nanoCAD" & vbCrLf)
        AddHandler Application.Idle, AddressOf PosmotretIZakrit
        Dim Kultura = Threading.Thread.CurrentThread.CurrentUICulture
        ' Cleared so that Main builds a new form, which loads the files just written, instead of
        ' reusing one left over from another test.
        RoomDim.My.MyProject.Forms.FOknoRoomDim = Nothing
        Try
            ModulStart.Main()
        Finally
            Threading.Thread.CurrentThread.CurrentUICulture = Kultura
            ZapuskProgrammi = False
        End Try
        ' The settings file chose Kladovka for the fifth name and nanoCAD, which is why the
        ' AutoCAD version list is expected to be disabled.
        Assert.Equal({"Russian", "Kladovka", True, "nanoCAD", False, True, "О программе", "Старт", "Кухня"}, Uvideno)
    End Sub

    Private Sub PosmotretIZakrit(sender As Object, e As EventArgs)
        RemoveHandler Application.Idle, AddressOf PosmotretIZakrit
        With Forma()
            Uvideno = {.MnuLangCombo.Text, .Text_Name5.Text, .Option_Name5.Checked, .Combo_VersiaCAD.Text, .Combo_NomerAutoCAD.Enabled, .Visible,
                       .MnuAbout.Text, .Button_Start.Text, .Text_Name2.Text}
            .Close()
        End With
    End Sub

    <Fact>
    Sub PoleVisoti_TolkoCifriIOdinRazdelitel()
        RazdelitelTochZapiat = True
        With Forma()
            .Text_Height.Text = "2"
            Assert.True(Nazhat(.Text_Height, "a"c).Handled)
            Dim Cifra = Nazhat(.Text_Height, "5"c)
            Assert.False(Cifra.Handled)
            Assert.Equal("5"c, Cifra.KeyChar)
            ' With RazdelitelTochZapiat set, a typed point is turned into a comma, and otherwise a
            ' comma into a point.
            Assert.Equal(","c, Nazhat(.Text_Height, "."c).KeyChar)
            RazdelitelTochZapiat = False
            Assert.Equal("."c, Nazhat(.Text_Height, ","c).KeyChar)
            .Text_Height.Text = "2.5"
            ' Once the field holds a separator, a second one is refused.
            Assert.True(Nazhat(.Text_Height, ","c).Handled)
            .Text_Separator.Text = ""
            Sobitie(.Text_Separator, "Validated", EventArgs.Empty)
            ' An empty separator is expected to be replaced by "2" when validated.
            Assert.Equal("2", .Text_Separator.Text)
        End With
    End Sub

    <Fact>
    Sub VyborCAD_SpisokVersiiTolkoDliaAutoCAD()
        With Forma()
            .Combo_VersiaCAD.Text = "GstarCAD"
            Assert.False(.Combo_NomerAutoCAD.Enabled)
            .Combo_VersiaCAD.Text = "AutoCAD"
            Assert.True(.Combo_NomerAutoCAD.Enabled)
        End With
    End Sub

End Class
