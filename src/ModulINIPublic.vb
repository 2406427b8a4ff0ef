''' <summary>
''' Wraps the Windows profile API to read, write and delete INI values, and sets up the per-user
''' folder PutPapkaSaveOpenINI under APPDATA. StartNews passes that folder on. It holds Nothing
''' until PutiFailovSohranenia runs.
''' </summary>
Module ModulINIPublic

    Public PutPapkaSaveOpenINI
    ' Запись в INI
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    ' Чтение переменных INI
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Sub UniWriteINI(ByVal iniFileName As String, ByVal Section As String, ByVal ParamName As String, ByVal ParamVal As String)
        On Error Resume Next
        ' An INI value occupies one line, so CR and LF become spaces before writing.
        ParamVal = Replace(ParamVal, vbCr, " ")
        ParamVal = Replace(ParamVal, vbLf, " ")
        WritePrivateProfileString(Section, ParamName, ParamVal, iniFileName)
    End Sub
    Function UniGetINI(ByVal IniFileName As String, ByVal Section As String, ByVal ParamName As String, ByVal ParamDefault As String) As String
        On Error Resume Next
        Dim tmp As String
        Dim numChar As Long
        ' The API copies at most the buffer size minus a terminator and returns the count copied,
        ' so Left trims the padding, and longer values come back cut at 4095 characters.
        tmp = Space(4096)
        numChar = GetPrivateProfileString(Section, ParamName, ParamDefault, tmp, Len(tmp), IniFileName)
        UniGetINI = Left(tmp, numChar)
    End Function
    ' Удалить целую секцию INI
    Sub SubDeleteSectionINI(ByVal NameFileINI As String, ByVal NameSection As String)
        ' A Nothing key makes WritePrivateProfileString remove the whole section.
        SubDeleteKeyINI(NameFileINI, NameSection, Nothing)
    End Sub
    Private Sub SubDeleteKeyINI(ByRef sINIFile As String, ByRef sSection As String, ByRef sKey As String)
        On Error Resume Next
        ' A null value string deletes only the key named by sKey.
        WritePrivateProfileString(sSection, sKey, vbNullString, sINIFile)
    End Sub
    'Создать файл в Юникоде
    Public Function SubSozdatFileUnicodeINI(ByVal PolniPutFile As String) As Boolean
        On Error Resume Next
        ' An existing file is left untouched, so saved settings survive.
        If System.IO.File.Exists(PolniPutFile) = False Then
            System.IO.File.WriteAllText(PolniPutFile, "", Text.Encoding.Unicode)
        End If
        Return True
    End Function
    '---------------------------------------------------------------------------------------------------------------------------------------------------------
    '                                        Пути сохранения открытия файлов
    Public Function PutiFailovSohranenia() As Boolean
        On Error Resume Next
        PutPapkaSaveOpenINI = Environ("APPDATA") & "\" & NamePapkaINISaveOpen
        '                                              Создание папки программы
        If System.IO.Directory.Exists(PutPapkaSaveOpenINI) = False Then
            ' CreateDirectory also creates any missing parent folders.
            System.IO.Directory.CreateDirectory(PutPapkaSaveOpenINI)
        End If
        ' Any error raised since On Error Resume Next shows this message, yet the function still
        ' returns True.
        If Err.Number <> 0 Then MsgBox("Error INI file 159753")
        Return True
    End Function
End Module
