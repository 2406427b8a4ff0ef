Module ModulAPIUnicode
    ' Наличие файла
    Public Function UnicodeNaitiFail(ByVal strFileName As String) As Boolean
        On Error Resume Next
        ' File.Exists is False for empty or Nothing paths and for paths it cannot access; it does
        ' not throw.
        If System.IO.File.Exists(strFileName) Then
            UnicodeNaitiFail = True
        Else
            UnicodeNaitiFail = False
        End If
    End Function
    'Создать файл в Юникод
    Public Sub UnicodeSozdatFile(ByVal PutFail As String)
        On Error Resume Next
        ' Overwrites an existing file with an empty one; an error is ignored.
        System.IO.File.WriteAllText(PutFail, String.Empty, System.Text.Encoding.Unicode)
    End Sub
    'Удалить в Юникод
    Public Function UnicodeDeleteFile(ByVal PutFail As String) As Boolean
        On Error Resume Next
        ' The Boolean helpers below return False when the operation raised an error.
        System.IO.File.Delete(PutFail)
        Return Err.Number = 0
    End Function
    'Копировать файли в Юникод
    Public Function UnicodeCopyFile(ByVal PutFailOriginal As String, ByVal PutFailNew As String) As Boolean
        On Error Resume Next
        ' The True argument overwrites an existing target file.
        System.IO.File.Copy(PutFailOriginal, PutFailNew, True)
        Return Err.Number = 0
    End Function
    'Переместить файл в Юникод
    Public Function UnicodeMoveFile(ByVal PutFailOriginal As String, ByVal PutFailNew As String) As Boolean
        On Error Resume Next
        ' File.Move fails if the target already exists, and False is returned.
        System.IO.File.Move(PutFailOriginal, PutFailNew)
        Return Err.Number = 0
    End Function
    ' Наличие папки
    Public Function UnicodeNaitiPapku(ByVal strPathName As String) As Boolean
        On Error Resume Next
        If System.IO.Directory.Exists(strPathName) Then
            UnicodeNaitiPapku = True
        Else
            UnicodeNaitiPapku = False
        End If
    End Function
    'Создать папку
    Public Function UnicodeSozdatFolder(ByVal PutFolder As String) As Boolean
        On Error Resume Next
        System.IO.Directory.CreateDirectory(PutFolder)
        Return Err.Number = 0
    End Function
    'Удалить папку
    Public Function UnicodeDeleteFolder(ByVal PutFolder As String) As Boolean
        On Error Resume Next
        ' Recursive: deletes subfolders and files.
        System.IO.Directory.Delete(PutFolder, True)
        Return Err.Number = 0
    End Function
    'Копировать папки и ее содержимое
    Public Function UnicodeCopyFolder(ByVal PutFailOriginal As String, ByVal PutFailNew As String) As Boolean
        On Error Resume Next
        ' Without an overwrite flag, an existing file at the target makes the copy fail part-way,
        ' and False is returned.
        My.Computer.FileSystem.CopyDirectory(PutFailOriginal, PutFailNew)
        Return Err.Number = 0
    End Function
    'Возвращает количество файлов в папке и ее подпапках
    Public Function UnicodeCountFileAllFolder(ByVal strPathName As String, ByVal type As String) As Integer
        On Error Resume Next
        If System.IO.Directory.Exists(strPathName) Then
            ' Counts files matching the pattern type, such as "*.ini", in all subfolders.
            UnicodeCountFileAllFolder = System.IO.Directory.GetFiles(strPathName, type, IO.SearchOption.AllDirectories).Length
        Else
            UnicodeCountFileAllFolder = 0
        End If
    End Function
    ' Добавить в файл строку в UNICODE
    Public Function UnicodeAddStringToFileUTF8(ByVal PutFail As String, ByVal NewString As String) As Boolean
        On Error Resume Next
        ' AppendText creates the file if needed and writes UTF-8, not UTF-16, despite the name.
        Using swOutput As System.IO.StreamWriter = System.IO.File.AppendText(PutFail)
            swOutput.WriteLine(NewString)
        End Using
        Return Err.Number = 0
    End Function
    'Размер файла в юникод UNICODE
    Public Function UnicodeSizeFile(ByVal PutFail As String) As Integer
        On Error Resume Next
        ' Length is Long; a missing file, or a size beyond Integer range, makes this line fail and
        ' the function returns 0.
        Return New System.IO.FileInfo(PutFail).Length
    End Function
End Module
