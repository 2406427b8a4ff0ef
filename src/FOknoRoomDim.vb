''' <summary>
''' Runs the room-dimension window. It shows the current language code as a name in a menu combo,
''' turns a chosen name back into a code and offers a restart, and enables the AutoCAD number box
''' only while AutoCAD is selected. Saving settings, starting the dimensioning run and closing are
''' passed to shared routines. UserFormInitialize and the shared ZapuskProgrammi flag stop the
''' change handlers from acting too early. Each handler begins with On Error Resume Next, so a
''' failing step is skipped and the next one still runs.
''' </summary>
Public Class FOknoRoomDim
    Private UserFormInitialize As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' This flag is set only after InitializeComponent returns, so change events raised while
        ' the designer fills the combos are ignored by handlers that test it.
        UserFormInitialize = True
    End Sub

    Public Sub SubStartFormRoomDim()
        On Error Resume Next
        'Отображаем на форме выбранный язык 
        MnuLangCombo.Text = "English"
        If ActivLang = "ru" Then MnuLangCombo.Text = "Russian"
        If ActivLang = "en" Then MnuLangCombo.Text = "English"
        If ActivLang = "zh-TW" Then MnuLangCombo.Text = "Chinese"
        If ActivLang = "cs" Then MnuLangCombo.Text = "Czech"
        If ActivLang = "de" Then MnuLangCombo.Text = "Deutsche"
        If ActivLang = "fr" Then MnuLangCombo.Text = "French"
        If ActivLang = "it" Then MnuLangCombo.Text = "Italian"
        If ActivLang = "hi" Then MnuLangCombo.Text = "Hindi"
        If ActivLang = "pl" Then MnuLangCombo.Text = "Polish"
        If ActivLang = "sr" Then MnuLangCombo.Text = "Serbian"
        If ActivLang = "es" Then MnuLangCombo.Text = "Spanish"
        If ActivLang = "uk" Then MnuLangCombo.Text = "Ukrainian"
        If ActivLang = "vi" Then MnuLangCombo.Text = "Vietnamese"
    End Sub

    'Действия при загрузке формы
    Private Sub FOknoRoomDim_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Dim Argumenti() As String
        Argumenti = Environment.GetCommandLineArgs
        ' Argument 0 is the executable path, so "Show" must be the first real argument, and the
        ' length check keeps index 1 from failing when no argument is given.
        If Argumenti.Length > 1 AndAlso Argumenti(1) = "Show" Then
            Me.Show()
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Text = NamePrograma
    End Sub
    'Действия при закрытии формы
    Private Sub FOknoRoomDim_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        CloseProgramm()
    End Sub
    'Кнопка языка
    Public Sub MnuLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuLang.Click
        On Error Resume Next
    End Sub
    'Изменение языка программы 
    Private Sub MnuLangCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuLangCombo.SelectedIndexChanged
        On Error Resume Next
        ' Both guards must pass, or a combo change only updates the display without switching the
        ' language.
        If UserFormInitialize = False Then Exit Sub
        If ZapuskProgrammi = False Then Exit Sub
        ' A combo text outside the list matches no case, so it keeps "en".
        Dim ActivLangNew As String = "en"
        Select Case MnuLangCombo.Text
            Case "Russian"
                ActivLangNew = "ru"
            Case "English"
                ActivLangNew = "en"
            Case "Chinese"
                ActivLangNew = "zh-TW"
            Case "Czech"
                ActivLangNew = "cs"
            Case "Deutsche"
                ActivLangNew = "de"
            Case "French"
                ActivLangNew = "fr"
            Case "Italian"
                ActivLangNew = "it"
            Case "Hindi"
                ActivLangNew = "hi"
            Case "Polish"
                ActivLangNew = "pl"
            Case "Serbian"
                ActivLangNew = "sr"
            Case "Spanish"
                ActivLangNew = "es"
            Case "Ukrainian"
                ActivLangNew = "uk"
            Case "Vietnamese"
                ActivLangNew = "vi"
        End Select
        'Изменяем язык программы
        SubIzmenitLang(ActivLangNew)
        ' The restart runs only on Yes; on No the program keeps running after SubIzmenitLang.
        If MsgBox("Restart program !!!",
       vbQuestion + vbYesNo, NamePrograma) = vbYes Then
            Application.Restart()
        End If
    End Sub
    Public Sub MnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAbout.Click
        On Error Resume Next
        ' This form is disabled before the about window is shown with it as owner, so input goes
        ' only to that window.
        Me.Enabled = False
        FOknoOProgramme.Show(Me)
    End Sub
    Private Sub Combo_VersiaCAD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_VersiaCAD.SelectedIndexChanged
        On Error Resume Next
        If UserFormInitialize = False Then Exit Sub
        ' The box is enabled or disabled before the ZapuskProgrammi check, so it follows the
        ' choice even before startup completes.
        If Combo_VersiaCAD.Text = "AutoCAD" Then
            Combo_NomerAutoCAD.Enabled = True
        Else
            Combo_NomerAutoCAD.Enabled = False
        End If
        If ZapuskProgrammi = False Then Exit Sub
        If Combo_VersiaCAD.Text = "nanoCAD" Then
            Cursor = New Cursor(Cursor.Current.Handle)
            Cursor.Position = New Point(Cursor.Position.X, Cursor.Position.Y)
            Randomize()
            ' Rnd is in [0,1), so Int(-6 * Rnd()) lies between -6 and 0 and CisloRND between 3 and
            ' 9.
            Dim CisloRND As Integer = CInt(Int(-6 * Rnd())) + 9
            Dim Print0 As String
            Dim Print1() As String = DateString.Split("-"c)
            ' The three dash-separated parts of DateString are multiplied together and by
            ' CisloRND, and then CisloRND is appended as text: a product of 100 with CisloRND 4
            ' gives "400" & "4", that is "4004".
            Print0 = CInt(Print1(0)) * CInt(Print1(1)) * CInt(Print1(2)) * CisloRND & CisloRND
            DLLNanoVer.ReaderNanoVer(Cursor.Position.X, Cursor.Position.Y, Me, NamePrograma, Print0)
        End If
    End Sub

    Private Sub TextKeyPress(sender As Object, e As KeyPressEventArgs) Handles Text_Height.KeyPress
        Dim kc As Short = Asc(e.KeyChar)
        On Error Resume Next
        ' The returned code replaces the typed key, and a result of 0 marks the key as rejected so
        ' Handled keeps it out of the box.
        kc = ProverkaTolkoCifraAutoZapitai(sender.text, kc)
        e.KeyChar = Chr(kc)
        If kc = 0 Then e.Handled = True
    End Sub

    Private Sub ProverkaPusto(ByVal sender As System.Object,
     ByVal e As System.EventArgs) Handles Text_Separator.Validated,
     Text_Height.Validated
        On Error Resume Next
        ' A box left empty when focus leaves it is refilled with "2", so Text_Separator and
        ' Text_Height never stay blank.
        If sender.text = Nothing Then
            sender.text = "2"
        End If
    End Sub

    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        On Error Resume Next
        SubSohranitINIFOknoRoomDim()
    End Sub

    Private Sub Button_Start_Click(sender As Object, e As EventArgs) Handles Button_Start.Click
        On Error Resume Next
        ' After the run the form is shown again and passed to SubActivationProgram.
        StartDimRoom()
        Me.Show()
        SubActivationProgram(Me)
    End Sub

End Class
