''' <summary>
''' Main fixes the program identity, then reads the language from Lang.ini in the settings folder.
''' It sets the UI culture and the comma-separator flag, activates the CAD library, and loads and
''' starts the main form before entering the message loop. StartCAD reads the CAD brand and version
''' chosen in that form's combo boxes. It attaches to a running CAD through DLLKDM by ProgID, or
''' offers to launch one, optionally takes its active document, and derives a numeric version.
''' Callers see the result only through the shared fields AppCAD, ThisDrawing, AppCADMarka,
''' AppCADVersia and AppCADPodklusen.
''' </summary>
Module ModulStart

    ''' <summary>
    ''' Late-bound Object fields, so the same member calls (Visible, ActiveDocument, Version) work
    ''' against whichever CAD's COM object was obtained.
    ''' </summary>
    Public AppCAD: Public ThisDrawing        'Практические все CAD
    Public AppCADMarka As String = ""
    Public AppCADVersia As Integer = 0

    ''' <summary>
    ''' StartCAD sets this to False on entry and to True only on its last line, so each early Exit
    ''' Sub leaves it False.
    ''' </summary>
    Public AppCADPodklusen As Boolean = False

    'Запуск программы
    <STAThread()>
    Sub Main()
        ' NamePrograma is reused below as the title of every message box.
        NamePrograma = "RoomDim"
        VersionPrograma = My.Application.Info.Version.ToString
        NomerVersionPrograma = VersionPrograma
        SaitPrograma = "https://example.com/roomdim"
        EmailPrograma = "roomdim@example.com"
        PutFileVersionSite = "https://example.com/roomdim/version.txt"
        NamePapkaINISaveOpen = "RoomDim"
        ' Called before the Lang.ini path is built from PutPapkaSaveOpenINI on the next line.
        PutiFailovSohranenia()
        FilePolniiPutLang = PutPapkaSaveOpenINI & "\Lang.ini"
        ' "en" is passed as the fallback language for when Lang.ini gives no value.
        ActivLang = UniGetINI(FilePolniiPutLang, "Lang", "Lang", "en")
        ' Only exactly "ru" selects Rus; any other code, e.g. "de", gives Eng here while the
        ' culture below still uses "de".
        If ActivLang = "ru" Then LangPrograma = "Rus" Else LangPrograma = "Eng"
        ' Main has no error handler, so a language value that is not a valid culture name throws
        ' here.
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(ActivLang)
        ' True when the UI culture writes decimals with a comma, e.g. "ru" gives True and "en"
        ' gives False.
        RazdelitelTochZapiat = (Threading.Thread.CurrentThread.CurrentUICulture.NumberFormat.NumberDecimalSeparator = ",")
        ' Library activation runs before the form's settings are loaded and the form is started.
        GetLib()
        SubPoluchitINIFOknoRoomDim()
        FOknoRoomDim.SubStartFormRoomDim()
        ZapuskProgrammi = True
        StartNews()
        StartUpdate()
        ' Blocks until the main form closes.
        Application.Run(FOknoRoomDim)
    End Sub

    ''' <summary>
    ''' ProverkaOpenDoc True also requires an open drawing, which is stored in ThisDrawing.
    ''' </summary>
    Sub StartCAD(ByVal ProverkaOpenDoc As Boolean)

        ' Every failing COM call only sets Err and continues, so the code checks Err.Number at
        ' fixed points instead of catching exceptions.
        On Error Resume Next    'пропуск ошибок

        Dim CADName As String = FOknoRoomDim.Combo_VersiaCAD.Text 'выбор САПР
        Dim CADVerName As String = FOknoRoomDim.Combo_NomerAutoCAD.Text 'версия автокада

        ' The reset ensures a failed attempt never leaves an earlier connection looking valid.
        AppCADPodklusen = False
        AppCAD = Nothing

        ' Stale errors are cleared so the check after the attach step sees only errors from this
        ' attempt.
        Err.Clear()

        Select Case CADName 'Варианты переменых

            Case "AutoCAD", "" 'автокад

                ' A blank or "Auto" choice uses the version-independent ProgID, and each year maps
                ' to a versioned one, e.g. "2019" gives "AutoCAD.Application.23". A year with no
                ' line here, e.g. "2008", leaves AppCAD as Nothing without setting Err, so no
                ' launch prompt is offered.
                If ((CADVerName = "") Or (CADVerName = "Auto")) Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application")

                If (CADVerName = "2009") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.17.2")
                If (CADVerName = "2010") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.18")
                If (CADVerName = "2011") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.18.1")
                If (CADVerName = "2012") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.18.2")
                If (CADVerName = "2013") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.19")
                If (CADVerName = "2014") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.19.1")
                If (CADVerName = "2015") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.20")
                If (CADVerName = "2016") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.20.1")
                If (CADVerName = "2017") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.21")
                If (CADVerName = "2018") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.22")
                If (CADVerName = "2019") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.23")
                If (CADVerName = "2020") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.23.1")
                If (CADVerName = "2021") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.24")
                If (CADVerName = "2022") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.24.1")
                If (CADVerName = "2023") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.25")
                If (CADVerName = "2024") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.25.1")
                If (CADVerName = "2025") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.26")
                If (CADVerName = "2026") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.26.1")
                If (CADVerName = "2027") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.27")
                If (CADVerName = "2028") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.27.1")
                If (CADVerName = "2029") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.28")
                If (CADVerName = "2030") Then AppCAD = DLLKDM.GetObjectCAD("AutoCAD.Application.28.1")

                ' The brand label is set whether or not the attach succeeded.
                AppCADMarka = "AutoCAD"

            Case "nanoCAD" 'нанокад

                AppCAD = DLLKDM.GetObjectCAD("nanoCAD.Application")

                AppCADMarka = "nanoCAD"

            Case "ZWCAD" 'зверокад

                AppCAD = DLLKDM.GetObjectCAD("ZWCAD.Application")
                AppCADMarka = "ZWCAD"

                ' If ZWCAD is not found, the error is cleared before trying ZWCAD+, so a
                ' successful second attempt does not trigger the launch prompt.
                If (AppCAD Is Nothing) Then
                    Err.Clear()
                    AppCAD = DLLKDM.GetObjectCAD("ZWcad+.Application")
                    AppCADMarka = "ZWCAD+"
                End If

            Case "BricsCAD" 'брикскад

                AppCAD = DLLKDM.GetObjectCAD("BricscadApp.AcadApplication")
                AppCADMarka = "BricsCAD"

            Case "GstarCAD" 'гстар

                AppCAD = DLLKDM.GetObjectCAD("GCAD.Application")
                AppCADMarka = "GstarCAD"

            Case "ProgeCAD" 'прогекад

                ' ProgeCAD and IntelliCAD use the same ProgID; only the brand label differs.
                AppCAD = DLLKDM.GetObjectCAD("Icad.Application")
                AppCADMarka = "ProgeCAD"

            Case "IntelliCAD" 'интеликад

                AppCAD = DLLKDM.GetObjectCAD("Icad.Application")
                AppCADMarka = "IntelliCAD"

        End Select

        ' Any error from the attach step leads here, and the user is asked whether to start a new
        ' CAD instance.
        If (Err.Number <> 0) Then 'произошла ошибка при запуске приложения

            Dim ZapustitCAD As Boolean = False

            If (MsgBox(FOknoRoomDim.MSG0001.Text + vbCrLf + vbCrLf + FOknoRoomDim.MSG0002.Text, vbQuestion + vbYesNo, NamePrograma) = vbYes) Then ZapustitCAD = True

            If ((ZapustitCAD = True)) Then
                Err.Clear()

                Select Case CADName 'Варианты переменых

                    Case "AutoCAD", "" 'автокад

                        ' Launching always uses the unversioned AutoCAD ProgID, even when a
                        ' specific year was chosen.
                        AppCAD = DLLKDM.CreateObjectCAD("AutoCAD.Application")
                        AppCADMarka = "AutoCAD"

                    Case "nanoCAD" 'нанокад

                        AppCAD = DLLKDM.CreateObjectCAD("nanoCAD.Application")
                        AppCADMarka = "nanoCAD"

                    Case "ZWCAD" 'зверокад

                        AppCAD = DLLKDM.CreateObjectCAD("ZWCAD.Application")
                        AppCADMarka = "ZWCAD"

                        If (AppCAD Is Nothing) Then
                            AppCAD = DLLKDM.CreateObjectCAD("ZWcad+.Application")
                            AppCADMarka = "ZWCAD+"
                        End If

                    Case "BricsCAD" 'брикскад

                        AppCAD = DLLKDM.CreateObjectCAD("BricscadApp.AcadApplication")
                        AppCADMarka = "BricsCAD"

                    Case "GstarCAD" 'гстар

                        AppCAD = DLLKDM.CreateObjectCAD("GCAD.Application")
                        AppCADMarka = "GstarCAD"

                    Case "ProgeCAD" 'прогекад

                        AppCAD = DLLKDM.CreateObjectCAD("Icad.Application")
                        AppCADMarka = "ProgeCAD"

                    Case "IntelliCAD" 'интеликад

                        AppCAD = DLLKDM.CreateObjectCAD("Icad.Application")
                        AppCADMarka = "IntelliCAD"

                End Select

                ' If creation failed, AppCAD is Nothing and this line raises an error, which the
                ' check below catches together with any creation error.
                AppCAD.Visible = True

                If ((Err.Number <> 0)) Then
                    MsgBox(FOknoRoomDim.MSG0003.Text, vbCritical, NamePrograma)
                    Exit Sub
                End If

            Else
                ' Declining clears the error and leaves with AppCADPodklusen still False.
                Err.Clear()
                Exit Sub
            End If

        End If

        If (AppCADMarka = "AutoCAD") Then
        End If

        ' Without this flag, ThisDrawing keeps whatever value it held before.
        If (ProverkaOpenDoc = True) Then
            ThisDrawing = AppCAD.ActiveDocument

            ' An error here, e.g. when no drawing is open, stops the method before the connection
            ' is flagged.
            If (Err.Number <> 0) Then
                MsgBox(FOknoRoomDim.MSG0005.Text, vbCritical, NamePrograma)
                Err.Clear()
                Exit Sub
            End If
        End If


        ' This starting value stays whenever no branch below assigns another, e.g. for ZWCAD or an
        ' unlisted AutoCAD version.
        AppCADVersia = 2050

        'для каких CAD требуется выбор версии
        Select Case AppCADMarka 'Варианты переменых

            Case "AutoCAD"

                Dim KadVersia As String = AppCAD.Version
                ' Only the first four characters are kept, e.g. "24.1s" gives "24.1" and then
                ' 2022. A shorter string makes Substring fail; the assignment is then skipped, the
                ' full string matches nothing, and 2050 stays.
                KadVersia = KadVersia.Substring(0, 4)

                If (KadVersia = "17.2") Then AppCADVersia = 2009
                If (KadVersia = "18.0") Then AppCADVersia = 2010
                If (KadVersia = "18.1") Then AppCADVersia = 2011
                If (KadVersia = "18.2") Then AppCADVersia = 2012
                If (KadVersia = "19.0") Then AppCADVersia = 2013
                If (KadVersia = "19.1") Then AppCADVersia = 2014
                If (KadVersia = "20.0") Then AppCADVersia = 2015
                If (KadVersia = "20.1") Then AppCADVersia = 2016
                If (KadVersia = "21.0") Then AppCADVersia = 2017
                If (KadVersia = "22.0") Then AppCADVersia = 2018
                If (KadVersia = "23.0") Then AppCADVersia = 2019
                If (KadVersia = "23.1") Then AppCADVersia = 2020
                If (KadVersia = "24.0") Then AppCADVersia = 2021
                If (KadVersia = "24.1") Then AppCADVersia = 2022
                If (KadVersia = "25.0") Then AppCADVersia = 2023
                If (KadVersia = "25.1") Then AppCADVersia = 2024
                If (KadVersia = "26.0") Then AppCADVersia = 2025
                If (KadVersia = "26.1") Then AppCADVersia = 2026
                If (KadVersia = "27.0") Then AppCADVersia = 2027
                If (KadVersia = "27.1") Then AppCADVersia = 2028
                If (KadVersia = "28.0") Then AppCADVersia = 2029
                If (KadVersia = "28.1") Then AppCADVersia = 2030

            Case "nanoCAD"

                If (AppCADMarka = "nanoCAD") Then

                    Dim KadVersia As String = AppCAD.Version

                    ' A version containing "5.1" anywhere gives 51. Otherwise the first two dot
                    ' parts are joined and converted, e.g. "21.0.1234" gives "210" and then 210. A
                    ' version without a dot fails on ChastiVersii(1) and leaves 2050.
                    If (InStr(1, KadVersia, "5.1", vbTextCompare) <> 0) Then
                        AppCADVersia = 51
                    Else
                        Dim ChastiVersii: ChastiVersii = Split(KadVersia, ".")
                        AppCADVersia = ChastiVersii(0) & ChastiVersii(1) 'склеиваем
                    End If

                End If

            Case "ZWCAD" 'зверокад

                AppCADVersia = 2050

            Case "BricsCAD" 'брикс кад

                Dim KadVersia As String = AppCAD.Version
                Dim ChastiVersii() As String = Split(KadVersia, ".")
                ' Only the major part is kept, e.g. "23.2.06" gives 23; a non-numeric part fails
                ' the conversion and leaves 2050.
                AppCADVersia = ChastiVersii(0)

            Case "GstarCAD" 'ГстарКад

                Dim KadVersia As String = AppCAD.Version
                Dim ChastiVersii: ChastiVersii = Split(KadVersia, ".")
                ' The first two parts are joined as for nanoCAD, e.g. "12.3" gives 123.
                AppCADVersia = ChastiVersii(0) & ChastiVersii(1) 'склеиваем

            Case Else 'другой кад

                AppCADVersia = 2050

        End Select

        ' Errors from version parsing are cleared, so the connection still counts as made even
        ' when the version stayed at its default.
        Err.Clear()

        AppCADPodklusen = True

    End Sub

End Module
