Imports System.Reflection

'Общее для тестов: папка настроек, форма этого потока, нажатия клавиш
Module Pomosh

    Function Forma() As FOknoRoomDim
        Return RoomDim.My.MyProject.Forms.FOknoRoomDim
    End Function

    'Новая пустая папка APPDATA, как при первом запуске
    Function NovayaPapkaAPPDATA() As String
        Dim Papka As String = Path.Combine(Path.GetTempPath(), "RoomDimTest" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(Papka)
        Environment.SetEnvironmentVariable("APPDATA", Papka)
        NamePapkaINISaveOpen = "RoomDim"
        PutiFailovSohranenia()
        Return Papka
    End Function

    'Событие элемента так, как его поднимает сама Windows Forms
    Sub Sobitie(ByVal Element As Control, ByVal Imia As String, ByVal e As EventArgs)
        GetType(Control).GetMethod("On" & Imia, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Element, {e})
    End Sub

    Function Nazhat(ByVal Pole As TextBox, ByVal Klavisha As Char) As KeyPressEventArgs
        Dim e As New KeyPressEventArgs(Klavisha)
        Sobitie(Pole, "KeyPress", e)
        Return e
    End Function

End Module
