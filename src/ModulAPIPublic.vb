Imports kdmnanover
Imports kdmnews
Imports kdmupdate
''' <summary>
''' Module-level instances, created the first time any member of this module is used.
''' </summary>
Module ModulAPIPublic

    Public DLLNanoVer As New GetNanoVer()                 'Класс проверки версии
    Public DLLNews As New GetNews()                       'Класс отображения Новости
    Public DLLUpdate As New GetUpdate()                   'Класс проверки наличия обновлений
    Public ZapuskProgrammi As Boolean = False             'Запуск программы идёт или нет
    Public ExitProgram As Boolean = False                 'Закрытие программы

    Public ProvStartPDF As Boolean = False                'проверяем запуск PDFt или нет
    Public ActivLang As String = ""                       'активированный Язык в принтере
    Public RazdelitelTochZapiat As Boolean = False        'Разделитель запятая или точка
    Public PolnVer As Boolean = True                      'Полная или не полная версия программы
    Public LangPrograma As String                         'Язык в программе
    Public NamePrograma As String                         'Название программы
    Public SaitPrograma As String                         'Сайт программы
    Public EmailPrograma As String                        'Email программы
    Public VersionPrograma As String                      'Текущая версия программы
    Public NomerVersionPrograma As String                 'Номер проверяемой версии программы
    '-----------------------------------------------------------------------------------SuperVAR
    Public PutFileVersionSite As String                   'Путь к файлу версии на сайте
    Public NamePapkaINISaveOpen As String                 'Имя файла настройки
    Public PrervatImport As Boolean                       'Прервать Загрузку проекта
    ''' <summary>
    ''' GetTempPath ends with a backslash, so this names a subfolder of the user's temp folder.
    ''' </summary>
    Public TempDirPath As String = System.IO.Path.GetTempPath & "RoomDimCAD"
    Public Polovinaklych As String = ""
    Public Polovinaklychvtoroi As String = ""
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Show-window value for the nShowCmd argument of ShellExecute.
    ''' </summary>
    Public Const SW_SHOW = 5
    ''' <summary>
    ''' Compares numeric runs by value, so "v2" sorts before "v10".
    ''' </summary>
    Public Declare Unicode Function StrCmpLogicalW Lib "shlwapi.dll" (ByVal s1 As String, ByVal s2 As String) As Integer
    ''' <summary>
    ''' Unicode, so characters outside the system code page survive.
    ''' </summary>
    Public Declare Unicode Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteW" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    ''' <summary>
    ''' Sleep(0) gives up the rest of the current time slice without waiting.
    ''' </summary>
    Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    'Число из текста с точкой или запятой
    Function CDbl_Text(ByVal Text As String) As Double
        On Error Resume Next
        CDbl_Text = Val(Replace(Text, ",", "."))
    End Function

    'Только цифры, Backspace и один разделитель
    Function ProverkaTolkoCifraAutoZapitai(ByVal Text As String, ByVal KeyCode As Short) As Short
        On Error Resume Next
        If (KeyCode >= 48 And KeyCode <= 57) Or KeyCode = 8 Then Return KeyCode
        If KeyCode <> 44 And KeyCode <> 46 Then Return 0
        If InStr(Text, ",") <> 0 Or InStr(Text, ".") <> 0 Then Return 0
        If RazdelitelTochZapiat = True Then Return 44
        Return 46
    End Function

    'Вернуть окно программы на передний план
    Sub SubActivationProgram(ByVal Forma As Form)
        On Error Resume Next
        If Forma.WindowState = FormWindowState.Minimized Then Forma.WindowState = FormWindowState.Normal
        Forma.Show()
        Forma.BringToFront()
        Forma.Activate()
    End Sub

End Module
