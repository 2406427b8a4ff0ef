Imports System.Globalization

'Размер комнаты в стоящем вместо CAD чертеже (stubs/CAD.vb)
Public Class TestRazmer
    Implements IDisposable

    ''' <summary>
    ''' Taken before the constructor changes it; xUnit builds a new instance for each test, so
    ''' Dispose restores the culture each test started with.
    ''' </summary>
    Private ReadOnly Kultura As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        DLLKDM.CreateObjectCAD("AutoCAD.Application")
        With Forma()
            .Combo_VersiaCAD.Text = "AutoCAD"
            .Combo_NomerAutoCAD.Text = "Auto"
            .Option_Name3.Checked = True
            For Each Flag In {.Check_Name, .Check_MM, .Check_M, .Check_Inch, .Check_NameMM, .Check_NameM, .Check_NameInch}
                Flag.Checked = True
            Next
            .Check_HeightText.Checked = False
            .Check_Multi.Checked = False
            .Combo_ZnakMM.SelectedIndex = 0
            .Combo_ZnakM.SelectedIndex = 2
            .Text_Separator.Text = "x"
        End With
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = Kultura
        ' Cleared so the next test's drawing again reports INSUNITS 4, millimetres.
        Environment.SetEnvironmentVariable("CAD_INSUNITS", Nothing)
    End Sub

    'Углы с «командной строки» CAD; возвращает то, что CAD напечатал
    Private Function Razmetit(ByVal Vvod As String, ByVal Deistvie As Action) As String
        Dim Vivod As New StringWriter()
        Dim Bilo As TextWriter = Console.Out
        ' GetPoint reads one line of this input per prompt, and an empty line or the end of the
        ' input counts as a cancel.
        Console.SetIn(New StringReader(Vvod))
        Console.SetOut(Vivod)
        Try
            Deistvie()
        Finally
            Console.SetOut(Bilo)
        End Try
        Return Vivod.ToString()
    End Function

    Private Function Teksti(ByVal Vivod As String) As String()
        ' Prompts are written without a newline, so a printed MText can share a line with a
        ' prompt; cutting at "MText at" drops the prompt.
        Return Vivod.Split({vbLf, vbCr}, StringSplitOptions.None).Where(Function(s) s.Contains("MText at")).Select(Function(s) s.Substring(s.IndexOf("MText at"))).ToArray()
    End Function

    <Fact>
    Sub KnopkaStart_PishetImiaIRazmeriVTsentre()
        With Forma()
            Dim Vivod = Razmetit("0,0" & vbLf & "3500,4000" & vbLf, Sub() Sobitie(.Button_Start, "Click", EventArgs.Empty))
            ' Corners 0,0 and 3500,4000 put the text at their centre, 1750,2000. In inches,
            ' 3500/25.4 ≈ 137.80 = 11 ft 5.80 in, nearest quarter 5 3/4, and 4000/25.4 ≈ 157.48 =
            ' 13 ft 1.48 in, nearest quarter 1 1/2, written as stacked MText fractions.
            Dim Tekst = "MText at 1750,2000 height 2.5 attachment 5: \A1;" & .Text_Name3.Text & "\P3500x4000 " & .Check_NameMM.Text &
                        "\P3.5x4 " & .Check_NameM.Text & "\P11'-5{\H0.7x;\S3/4;}""x13'-1{\H0.7x;\S1/2;}"" " & .Check_NameInch.Text
            Assert.Equal({Tekst}, Teksti(Vivod))
            'Углы справа налево дают тот же текст
            Vivod = Razmetit("3500,4000" & vbLf & "0,0" & vbLf, Sub() Sobitie(.Button_Start, "Click", EventArgs.Empty))
            ' The first text is still in the drawing and Regen prints every MText, so the second
            ' run shows two lines.
            Assert.Equal({Tekst, Tekst}, Teksti(Vivod))
        End With
    End Sub

    <Fact>
    Sub EdiniciChertezha_DuimiIMetriDautTeZheStroki()
        ' The same room is drawn in millimetres, in inches (INSUNITS 1) and in metres (INSUNITS
        ' 6), each in a new drawing so that element 0 is its own text; only the part from ":" is
        ' compared, because the insertion points differ with the units.
        Dim Mm = Teksti(Razmetit("0,0" & vbLf & "3500,4000" & vbLf, AddressOf StartDimRoom))(0)
        Environment.SetEnvironmentVariable("CAD_INSUNITS", "1")
        DLLKDM.CreateObjectCAD("AutoCAD.Application")
        ' "R" gives the shortest text that parses back to the same double, so the inch corners
        ' equal 3500 and 4000 mm exactly.
        Dim Duimi = Teksti(Razmetit("0,0" & vbLf & (3500 / 25.4).ToString("R") & "," & (4000 / 25.4).ToString("R") & vbLf, AddressOf StartDimRoom))(0)
        Environment.SetEnvironmentVariable("CAD_INSUNITS", "6")
        DLLKDM.CreateObjectCAD("AutoCAD.Application")
        Dim Metri = Teksti(Razmetit("0,0" & vbLf & "3.5,4" & vbLf, AddressOf StartDimRoom))(0)
        Assert.Equal(Mm.Substring(Mm.IndexOf(":")), Duimi.Substring(Duimi.IndexOf(":")))
        Assert.Equal(Mm.Substring(Mm.IndexOf(":")), Metri.Substring(Metri.IndexOf(":")))
    End Sub

    <Fact>
    Sub VisotaTeksta_IzPoliaSZapiatoi()
        Forma().Check_HeightText.Checked = True
        Forma().Text_Height.Text = "3,5"
        Dim Vivod = Razmetit("0,0" & vbLf & "100,100" & vbLf, AddressOf StartDimRoom)
        ' "3,5" with a comma is expected to give height 3.5, and corners 0,0 and 100,100 give the
        ' centre 50,50.
        Assert.StartsWith("MText at 50,50 height 3.5 attachment 5", Teksti(Vivod)(0))
    End Sub

    <Fact>
    Sub VvodUglov_MultiOtmenaIOshibka()
        Forma().Check_Multi.Checked = True
        Dim Vivod = Razmetit("0,0" & vbLf & "10,20" & vbLf & "abc" & vbLf & "100,100" & vbLf & "110,120" & vbLf & vbLf, AddressOf StartDimRoom)
        Dim Naideno = Teksti(Vivod)
        ' The drawing is printed after each room, first with one text and then with both, which
        ' gives three lines. The invalid "abc" asks for the start point again, and the empty line
        ' ends input, making four start prompts.
        Assert.Equal(3, Naideno.Length)
        Assert.StartsWith("MText at 5,10 ", Naideno(1))
        Assert.StartsWith("MText at 105,110 ", Naideno(2))
        Assert.Equal(4, Vivod.Split({"Enter the start point"}, StringSplitOptions.None).Length - 1)
        DLLKDM.CreateObjectCAD("AutoCAD.Application")
        ' Pressing Enter at the very first prompt cancels before anything is drawn.
        Assert.Empty(Teksti(Razmetit(vbLf, AddressOf StartDimRoom)))
    End Sub

    <Fact>
    Sub ConvertDrob_BezDrobiNeMeniaet()
        Assert.Equal("5'-3""", ConvertDrob("5'-3"""))
    End Sub

End Class
