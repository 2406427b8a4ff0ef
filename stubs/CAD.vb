' Stand-in for a CAD host program (AutoCAD, nanoCAD, ZWCAD, BricsCAD, GstarCAD, ProgeCAD,
' IntelliCAD), which can't be run here: one empty drawing, points read from the terminal, MTexts
' written to it. Only the members RoomDim calls.
Imports System.Globalization
Imports System.Runtime.InteropServices

Namespace CAD

    Public Module VersiiCAD
        Public Const AutoCAD As String = "24.1.0"
        Public Const NanoCAD As String = "23.0.0"
        Public Const ZWCAD As String = "2024.0"
        Public Const BricsCAD As String = "21.2.07"
        Public Const GstarCAD As String = "19.2"
        Public Const IntelliCAD As String = "10.1"
    End Module

    Public Class Application
        ''' <summary>
        ''' Setting Visible shows or hides nothing in this stub, unlike AutoCAD, where it shows or
        ''' hides the application window.
        ''' </summary>
        Public Property Visible As Boolean
        Public ReadOnly Property Version As String
        Public ReadOnly Property Caption As String
        Public ReadOnly Property ActiveDocument As Document

        Protected Sub New(ByVal Imia As String, ByVal Versia As String)
            Version = Versia
            Caption = Imia & " - [Drawing1.dwg]"
            ActiveDocument = New Document()
        End Sub
    End Class

    <ProgId("AutoCAD.Application")>
    Public Class AutoCADApplication
        Inherits Application
        Public Sub New()
            MyBase.New("AutoCAD", VersiiCAD.AutoCAD)
        End Sub
    End Class

    <ProgId("nanoCAD.Application")>
    Public Class NanoCADApplication
        Inherits Application
        Public Sub New()
            MyBase.New("nanoCAD", VersiiCAD.NanoCAD)
        End Sub
    End Class

    <ProgId("ZWCAD.Application")>
    Public Class ZWCADApplication
        Inherits Application
        Public Sub New()
            MyBase.New("ZWCAD", VersiiCAD.ZWCAD)
        End Sub
    End Class

    <ProgId("ZWcad+.Application")>
    Public Class ZWCADPlusApplication
        Inherits Application
        Public Sub New()
            MyBase.New("ZWCAD+", VersiiCAD.ZWCAD)
        End Sub
    End Class

    <ProgId("BricscadApp.AcadApplication")>
    Public Class BricsCADApplication
        Inherits Application
        Public Sub New()
            MyBase.New("BricsCAD", VersiiCAD.BricsCAD)
        End Sub
    End Class

    <ProgId("GCAD.Application")>
    Public Class GstarCADApplication
        Inherits Application
        Public Sub New()
            MyBase.New("GstarCAD", VersiiCAD.GstarCAD)
        End Sub
    End Class

    <ProgId("Icad.Application")>
    Public Class IntelliCADApplication
        Inherits Application
        Public Sub New()
            MyBase.New("IntelliCAD", VersiiCAD.IntelliCAD)
        End Sub
    End Class

    Public Class Document
        Public ReadOnly Property Utility As New Utility()
        Public ReadOnly Property ModelSpace As New ModelSpace()

        ' INSUNITS 4 (millimetres), or the value of the environment variable CAD_INSUNITS.
        Public Function GetVariable(ByVal Imia As String) As Object
            ' Any name other than INSUNITS throws in this stub, whereas AutoCAD's GetVariable
            ' returns the value of any system variable.
            If UCase(Imia) <> "INSUNITS" Then Throw New COMException("Unknown variable " & Imia)
            Dim Edinici As String = Environment.GetEnvironmentVariable("CAD_INSUNITS")
            If String.IsNullOrEmpty(Edinici) Then Return CShort(4)
            Return CShort(Edinici)
        End Function

        ''' <summary>
        ''' Regen here only writes each MText in model space to standard output and ignores Vidi,
        ''' unlike AutoCAD, where Regen redraws the drawing for the chosen viewports.
        ''' </summary>
        Public Sub Regen(ByVal Vidi As Integer)
            For Each Tekst As MText In ModelSpace.Teksti
                Console.WriteLine(String.Format(CultureInfo.InvariantCulture, "MText at {0},{1} height {2} attachment {3}: {4}",
                    Tekst.InsertionPoint(0), Tekst.InsertionPoint(1), Tekst.Height, Tekst.AttachmentPoint, Tekst.TextString))
            Next
        End Sub
    End Class

    Public Class Utility
        ' HResult of a cancelled prompt.
        Public Const Otmena As Integer = -2147352567

        ' Reads "x,y" or "x,y,z" from the CAD's command line, here standard input.
        Public Function GetPoint(Optional ByVal Baza As Object = Nothing, Optional ByVal Prompt As String = "") As Double()
            Console.Write(Prompt)
            Dim Stroka As String = Console.ReadLine()
            If Stroka Is Nothing OrElse Stroka.Trim() = "" Then Throw New COMException("Cancelled", Otmena)
            Dim Chasti() As String = Stroka.Split(","c)
            Dim Tochka(2) As Double
            If Chasti.Length < 2 Or Chasti.Length > 3 Then Throw New COMException("Invalid point")
            For i As Integer = 0 To Chasti.Length - 1
                If Not Double.TryParse(Chasti(i), NumberStyles.Float, CultureInfo.InvariantCulture, Tochka(i)) Then Throw New COMException("Invalid point")
            Next
            Return Tochka
        End Function

        ' Architectural units (4) only: feet and inches, the fraction rounded to 1/2^Precision.
        Public Function RealToString(ByVal Value As Double, ByVal Unit As Integer, ByVal Precision As Integer) As String
            Dim Dolia As Double = 2 ^ Precision
            Dim Vsego As Double = Math.Round(Math.Abs(Value) * Dolia)
            Dim Futi As Double = Math.Floor(Vsego / (12 * Dolia))
            Dim Ostatok As Double = Vsego - Futi * 12 * Dolia
            Dim Duimi As Double = Math.Floor(Ostatok / Dolia)
            Dim Chislitel As Double = Ostatok - Duimi * Dolia
            Dim Znamenatel As Double = Dolia
            Do While Chislitel > 0 AndAlso Znamenatel > 1 AndAlso Chislitel Mod 2 = 0
                Chislitel /= 2
                Znamenatel /= 2
            Loop
            Dim Znak As String = If(Value < 0, "-", "")
            If Futi > 0 And Duimi = 0 And Chislitel = 0 Then Return Znak & Futi & "'"
            Return Znak & Futi & "'-" & Duimi & If(Chislitel > 0, " " & Chislitel & "/" & Znamenatel, "") & """"
        End Function
    End Class

    Public Class ModelSpace
        Friend ReadOnly Teksti As New List(Of MText)

        ' A negative width is refused, as the CAD does.
        Public Function AddMText(ByVal InsertionPoint As Object, ByVal Width As Double, ByVal Text As String) As MText
            If Width < 0 Then Throw New COMException("Invalid input")
            ' Width is dropped here, so no MText gets a wrapping width; in AutoCAD, AddMText gives
            ' the new MText that Width.
            Dim Tekst As New MText With {.InsertionPoint = InsertionPoint, .TextString = Text}
            Teksti.Add(Tekst)
            Return Tekst
        End Function
    End Class

    Public Class MText
        Private Tochka As Double()
        Public Property TextString As String
        Public Property Height As Double = 2.5
        Public Property AttachmentPoint As Integer = 1

        ' A copy, as COM hands arrays over by value.
        Public Property InsertionPoint As Object
            Get
                Return Tochka
            End Get
            Set(ByVal Value As Object)
                Tochka = CType(Value, Double()).Clone()
            End Set
        End Property
    End Class

End Namespace
