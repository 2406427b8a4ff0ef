''' <summary>
''' Draws room-size labels in AutoCAD. StartDimRoom asks for two points and turns their X and Y
''' offsets into millimetre, metre and feet-and-inch strings, as the form's check boxes select. It
''' places those strings as one MText at the midpoint between the points. The drawing's INSUNITS
''' value picks the conversion factors, and ConvertZnakMM and ConvertZnakM round to the decimal
''' places chosen in the form's combo boxes. ConvertInchesToFeet formats inches with the drawing's
''' RealToString, and ConvertDrob then turns the fraction into a stacked one. StartCAD must connect
''' AutoCAD first, and all settings are read from FOknoRoomDim while the code runs.
''' </summary>
Module FOknoRoomDimModul

    '--------------------------------------------------------------------------------------
    Sub CloseProgramm()        'Закрыть программу
        On Error Resume Next
        ' The flag is set before Close, so it already reads True while the form's closing events
        ' run.
        ExitProgram = True
        FOknoOProgramme.Close()
    End Sub
    '--------------------------------------------------------------------------------------
    ' Запуск Диментаиона
    '--------------------------------------------------------------------------------------
    Sub StartDimRoom()
        Dim DimText As Object
        Dim PointStart() As Double
        Dim PointEnd() As Double
        Dim pointMidl(2) As Double
        Dim DX As Double
        Dim DY As Double
        '---------------------------------
        Dim DXmm As Double
        Dim DYmm As Double
        Dim DXm As Double
        Dim DYm As Double
        Dim DXInch As Double
        Dim DYInch As Double
        '---------------------------------
        On Error Resume Next
        StartCAD(True)          'Запуск AutoCADa (Подключаем комманды)
        ' AppCADPodklusen is checked right after StartCAD, and when it is False the sub ends
        ' before it touches the drawing.
        If AppCADPodklusen = False Then Exit Sub   'Проверяем запуск AutoCADa
        Application.DoEvents()
        Application.DoEvents()
        ' Bringing the AutoCAD window forward lets the user pick points there, and the DoEvents
        ' calls around it let pending form messages run first.
        AppActivate(AppCAD.Caption)
        Application.DoEvents()
        Application.DoEvents()
        With FOknoRoomDim
            ' Separator, height and name are read once here, above the Nazad label, so in multi
            ' mode they stay fixed for every room, while the check boxes below are read again on
            ' each pass.
            Dim DimSeparator As String = .Text_Separator.Text
            Dim DimHeight As Double = CDbl_Text(.Text_Height.Text)
            Dim DimName As String = ""
            ' With no name option checked, DimName stays empty.
            If .Option_Name1.Checked = True Then DimName = .Text_Name1.Text
            If .Option_Name2.Checked = True Then DimName = .Text_Name2.Text
            If .Option_Name3.Checked = True Then DimName = .Text_Name3.Text
            If .Option_Name4.Checked = True Then DimName = .Text_Name4.Text
            If .Option_Name5.Checked = True Then DimName = .Text_Name5.Text
            If .Option_Name6.Checked = True Then DimName = .Text_Name6.Text
            If .Option_Name7.Checked = True Then DimName = .Text_Name7.Text
            If .Option_Name8.Checked = True Then DimName = .Text_Name8.Text
            If .Option_Name9.Checked = True Then DimName = .Text_Name9.Text
            If .Option_Name10.Checked = True Then DimName = .Text_Name10.Text
            If .Option_Name11.Checked = True Then DimName = .Text_Name11.Text
            If .Option_Name12.Checked = True Then DimName = .Text_Name12.Text
            If .Option_Name13.Checked = True Then DimName = .Text_Name13.Text
            If .Option_Name14.Checked = True Then DimName = .Text_Name14.Text
            If .Option_Name15.Checked = True Then DimName = .Text_Name15.Text
Nazad:
            Sleep(0)
            'Единицы измерения
            Dim iLUnitsOrigVal As Short
            ' INSUNITS is read again on each pass, and the factors below treat 1 as inches, 4 as
            ' millimetres and 6 as metres.
            iLUnitsOrigVal = ThisDrawing.GetVariable("INSUNITS")
            Dim PromptStart As String = vbCrLf + "Enter the start point: "
            Dim PromptEnd As String = vbCrLf + "Enter the end point: "
            ReDim PointStart(2)
            ReDim PointEnd(2)
            ' The prompt repeats after any error except -2147352567, which ends the whole sub,
            ' including a multi-room run.
            Do
                Err.Clear()
                PointStart = ThisDrawing.Utility.GetPoint(, PromptStart)
                Application.DoEvents()
                Application.DoEvents()
                If Err.Number = -2147352567 Then
                    Err.Clear()
                    Exit Sub
                End If
            Loop Until Err.Number = 0
            Do
                Err.Clear()
                ' Passing PointStart as the base point makes AutoCAD draw a rubber-band line from
                ' it while the end point is picked.
                PointEnd = ThisDrawing.Utility.GetPoint(PointStart, PromptEnd)
                Application.DoEvents()
                Application.DoEvents()
                If Err.Number = -2147352567 Then
                    Err.Clear()
                    Exit Sub
                End If
            Loop Until Err.Number = 0
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Расчёты MM, M и INCH
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' coordinate shifts
            DX = PointEnd(0) - PointStart(0)
            DY = PointEnd(1) - PointStart(1)
            ' coordinates of a midpoint
            pointMidl(0) = PointStart(0) + (PointEnd(0) - PointStart(0)) / 2
            pointMidl(1) = PointStart(1) + (PointEnd(1) - PointStart(1)) / 2
            pointMidl(2) = 0
            'Начало формирования текста Дименшена
            Dim DimTextString As String
            ' \A1; is the MText code for middle vertical alignment, and each unit line added below
            ' starts with a \P paragraph break, so the name keeps the first line.
            DimTextString = "\A1;"
            'Если отмечено имя Дименшена
            If .Check_Name.Checked = True Then DimTextString = DimTextString & DimName
            'Если отмечено MM миллиметры
            If .Check_MM.Checked = True Then
                ' For an INSUNITS value other than 1, 4 or 6 no branch runs, so DXmm keeps 0 on
                ' the first pass or the previous room's value in multi mode.
                If iLUnitsOrigVal = 1 Then
                    DXmm = DX * 25.4
                    DYmm = DY * 25.4
                End If
                If iLUnitsOrigVal = 4 Then
                    DXmm = DX
                    DYmm = DY
                End If
                If iLUnitsOrigVal = 6 Then
                    DXmm = DX * 1000
                    DYmm = DY * 1000
                End If
                ' Math.Abs makes the size independent of pick direction; with INSUNITS 4, DX
                ' -4000, DY 3000, separator "x" and 0 decimals, this adds \P4000x3000.
                DimTextString = DimTextString & "\P" & ConvertZnakMM(Math.Abs(DXmm)) & DimSeparator _
                                    & ConvertZnakMM(Math.Abs(DYmm))
                'Если отмечено имя Дименшена
                If .Check_NameMM.Checked = True Then DimTextString = DimTextString & " " & .Check_NameMM.Text
            End If
            'Если отмечено M метры
            If .Check_M.Checked = True Then
                If iLUnitsOrigVal = 1 Then
                    ' Inches to metres: 100 in becomes 100*25.4/1000 = 2.54 m.
                    DXm = DX * 25.4 / 1000
                    DYm = DY * 25.4 / 1000
                End If
                If iLUnitsOrigVal = 4 Then
                    DXm = DX / 1000
                    DYm = DY / 1000
                End If
                If iLUnitsOrigVal = 6 Then
                    DXm = DX
                    DYm = DY
                End If
                DimTextString = DimTextString & "\P" & ConvertZnakM(Math.Abs(DXm)) & DimSeparator _
                                     & ConvertZnakM(Math.Abs(DYm))
                'Если отмечено имя Дименшена
                If .Check_NameM.Checked = True Then DimTextString = DimTextString & " " & .Check_NameM.Text
            End If
            'Если отмечено INCH Дюймы
            If .Check_Inch.Checked = True Then
                If iLUnitsOrigVal = 1 Then
                    DXInch = DX
                    DYInch = DY
                End If
                If iLUnitsOrigVal = 4 Then
                    DXInch = DX / 25.4
                    DYInch = DY / 25.4
                End If
                If iLUnitsOrigVal = 6 Then
                    ' Metres to inches: 3 m gives 3/25.4*1000, about 118.11 in, before
                    ' ConvertInchesToFeet formats it.
                    DXInch = DX / 25.4 * 1000
                    DYInch = DY / 25.4 * 1000
                End If
                DimTextString = DimTextString & "\P" & ConvertInchesToFeet(Math.Abs(DXInch)) & DimSeparator _
                                     & ConvertInchesToFeet(Math.Abs(DYInch))
                'Если отмечено имя Дименшена
                If .Check_NameInch.Checked = True Then DimTextString = DimTextString & " " & .Check_NameInch.Text
            End If
            'Добавление и устанавливаем текст
            DimText = ThisDrawing.ModelSpace.AddMText(pointMidl, Math.Abs(DX), DimTextString)
            ' Attachment point 5 is middle centre, so setting InsertionPoint again centres the
            ' whole text block on the midpoint.
            DimText.AttachmentPoint = 5
            DimText.InsertionPoint = pointMidl
            ' Without this check box, the text keeps the height AutoCAD gives new MText.
            If .Check_HeightText.Checked = True Then DimText.Height = DimHeight
            ' Regenerating the active viewport makes the new text show at once.
            ThisDrawing.Regen(0)
            ' Multi mode jumps back for the next room until a point prompt ends the sub.
            If .Check_Multi.Checked = True Then GoTo Nazad
        End With
    End Sub


    Function ConvertZnakMM(ByVal Cifra As Double) As String
        On Error Resume Next
        Dim NewSifra As Double
        ' SelectedIndex is used directly as the number of decimals: index 2 turns 1234.567 into
        ' "1234.57", and index 0 turns it into "1235".
        Dim ZnakMM As Integer = FOknoRoomDim.Combo_ZnakMM.SelectedIndex
        NewSifra = Math.Round(Cifra, ZnakMM)
        ConvertZnakMM = CStr(NewSifra)
    End Function

    Function ConvertZnakM(ByVal Cifra As Double) As String
        On Error Resume Next
        Dim NewSifra As Double
        ' This rounds the same way as ConvertZnakMM, but the metre combo box sets the decimals.
        Dim ZnakM As Integer = FOknoRoomDim.Combo_ZnakM.SelectedIndex
        NewSifra = Math.Round(Cifra, ZnakM)
        ConvertZnakM = CStr(NewSifra)
    End Function

    Public Function ConvertInchesToFeet(ByRef Inches As Double) As String
        On Error Resume Next
        Dim temp As String
        Do
            Err.Clear()
            ' Unit mode 4 is architectural feet-inches text such as 10'-6 1/4"; errors other than
            ' -2147352567 retry, and that one returns without a value.
            temp = ThisDrawing.Utility.RealToString(Inches, 4, 2)
            Application.DoEvents()
            Application.DoEvents()
            If Err.Number = -2147352567 Then
                Err.Clear()
                Exit Function
            End If
        Loop Until Err.Number = 0
        ' Feet-only text ends in an apostrophe, so 10' becomes 10'-0" and the result always
        ' carries an inch part.
        If (Right(temp, 1) = "'") Then
            temp = temp + "-0"""
        End If
        temp = ConvertDrob(temp)
        ConvertInchesToFeet = temp
    End Function

    ''' <summary>
    ''' Trace for 10'-6 1/4": the slash is at 8, the space before it at 6 and the quote after it at
    ''' 10, giving 10'-6{\H0.7x;\S1/4;}", a stacked fraction at 0.7 height; text without a slash
    ''' comes back unchanged.
    ''' </summary>
    Public Function ConvertDrob(ByRef RString As String) As String
        On Error Resume Next
        ConvertDrob = RString
        Dim i As Integer
        Dim KonecMe As String, NachaloMe As String, DrobMe As String
        Dim PSlesh = InStr(1, RString, "/", Microsoft.VisualBasic.CompareMethod.Text)
        Dim PNachalo As Integer, PKonec As Integer
        If PSlesh = 0 Then
            GoTo Nazad
        End If
        ' If no space comes before the slash, PNachalo stays 0 and the fraction starts at the
        ' first character.
        For i = PSlesh To 1 Step -1
            If Mid(RString, i, 1) = " " Then
                PNachalo = i 'Начало
                Exit For
            End If
        Next
        ' The fraction ends at the next space or double quote, and KonecMe keeps that character
        ' and what follows.
        For i = PSlesh To Len(RString)
            If Mid(RString, i, 1) = " " Or Mid(RString, i, 1) = ControlChars.Quote Then
                PKonec = i
                Exit For
            End If
        Next
        DrobMe = Mid(RString, PNachalo + 1, PKonec - PNachalo - 1)
        NachaloMe = Left(RString, PNachalo)
        KonecMe = Mid(RString, PKonec, Len(RString) - PSlesh - 1)
        ' Spaces are removed from both parts so the whole number sits directly against the stacked
        ' fraction.
        NachaloMe = Replace(NachaloMe, " ", "")
        KonecMe = Replace(KonecMe, " ", "")
        ConvertDrob = NachaloMe & "{\H0.7x;\S" & DrobMe & ";}" & KonecMe
Nazad:
    End Function
End Module
