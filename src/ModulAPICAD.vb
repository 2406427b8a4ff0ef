''' <summary>
''' Wraps late-bound CAD automation calls in brand-specific branches, so the rest of the program can
''' activate windows, documents, layouts, layers and text styles, and adjust the model-space view,
''' without knowing which CAD product is attached. The routines share module-level state: the
''' connection flag AppCADPodklusen, the application object AppCAD, the brand string AppCADMarka,
''' the version number AppCADVersia and the current document ThisDrawing. FunctionActivateDoc is the
''' routine here that assigns ThisDrawing, so it has to run first for the layout, layer, style and
''' view routines to act on the intended drawing. Every routine uses On Error Resume Next, so a
''' failure shows only as a False result or an unchanged drawing. Most changes are followed by
''' DoEvents calls that let pending window messages run before control returns.
''' </summary>
Module ModulAPICAD

    'АКТИВИЗАЦИЯ ЧЕРТЕЖА
    Sub SubActivateCAD()
        ' Errors are ignored, so a window whose caption has changed since AppCAD was read simply
        ' stays in the background.
        On Error Resume Next
        If AppCADPodklusen = False Then Exit Sub
        Windows.Forms.Application.DoEvents()
        ' The window is activated twice, with message pumping before and after each call, to bring
        ' the CAD window to the front by its caption.
        AppActivate(AppCAD.Caption)
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
        AppActivate(AppCAD.Caption)
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
    End Sub

    '**************************************** ДОКУМИНТЫ - ПРОСТРАНСТВА ******************************************
    Function FunctionActivateDoc(ByVal NameDukument As String, ByVal DukumentPolniiPut As String) As Boolean
        ' The result stays False unless a matching document is found and activated, because the
        ' function's return value is never assigned otherwise.
        On Error Resume Next
        Dim DukumentPutLocal As String = ""
        Dim AppCADDucument

        If AppCADPodklusen = False Then Exit Function

        ' A document matches only when both its name and its normalized folder path equal the
        ' arguments, so two open drawings with the same file name in different folders are told
        ' apart.
        For Each AppCADDucument In AppCAD.Documents
            If AppCADDucument.Name = NameDukument Then
                DukumentPutLocal = AppCADDucument.Path
                Select Case AppCADMarka
                    Case "AutoCAD"
                        DukumentPutLocal = DukumentPutLocal

                    Case "nanoCAD"
                        ' Older nanoCAD builds (AppCADVersia below 100) report Path with the file
                        ' name included, so the directory part is cut off to make it comparable
                        ' with a plain folder path.
                        If AppCADVersia < 100 Then
                            If InStr(1, DukumentPutLocal, ".dwg", CompareMethod.Text) <> 0 Then
                                DukumentPutLocal = System.IO.Path.GetDirectoryName(DukumentPutLocal)
                            End If
                        End If

                    Case "ZWCAD"
                        DukumentPutLocal = DukumentPutLocal

                    Case "BricsCAD"
                        Dim PositionSlesh As Integer
                        ' BricsCAD's path is cut back to its last folder: for "C:\Proj\a.dwg" the
                        ' reversed string "gwd.a\jorP\:C" has its first backslash at 6, Mid from 7
                        ' gives "jorP\:C", and reversing gives "C:\Proj"; with no backslash InStr
                        ' returns 0 and the whole string is kept.
                        PositionSlesh = InStr(1, StrReverse(DukumentPutLocal), "\", CompareMethod.Text)
                        DukumentPutLocal = StrReverse(Mid(StrReverse(DukumentPutLocal), PositionSlesh + 1))

                    Case Else
                        DukumentPutLocal = DukumentPutLocal

                End Select

                ' The comparison is an exact string match, so the caller's folder path must use
                ' the same casing and have no trailing backslash.
                If DukumentPutLocal = DukumentPolniiPut Then
                    ' Storing the matched document in ThisDrawing redirects every other routine in
                    ' this module to this drawing from now on.
                    ThisDrawing = AppCADDucument
                    ThisDrawing.Activate()
                    FunctionActivateDoc = True
                    Exit For
                End If

            End If
        Next
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()

    End Function

    'АКТИВИЗАЦИЯ ВКЛАДКИ
    Function FunctionActivateLayout(ByVal NameVkladka As String) As Boolean
        On Error Resume Next
        Dim AppCADVkladka

        If AppCADPodklusen = False Then Exit Function

        ' Only layouts of ThisDrawing are searched; if no name matches, the active layout is left
        ' unchanged and False is returned.
        For Each AppCADVkladka In ThisDrawing.Layouts
            If AppCADVkladka.Name = NameVkladka Then
                ' ActiveLayout is set through reflection on the COM object, passing the found
                ' layout as the single property value.
                ThisDrawing.GetType.InvokeMember("ActiveLayout", System.Reflection.BindingFlags.SetProperty, Nothing, ThisDrawing, New Object() {AppCADVkladka})
                FunctionActivateLayout = True
                Exit For
            End If
        Next
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
    End Function

    'ДОБОВЛЕНИЕ ВКЛАДКИ
    Sub SubAddLayout(ByVal NameVkladka As String)
        On Error Resume Next
        Dim NewVkladka

        If AppCADPodklusen = False Then Exit Sub
        ' The returned layout is not used and is released at once; an add that fails, for example
        ' on a name already taken, is swallowed by the error handler.
        NewVkladka = ThisDrawing.Layouts.add(NameVkladka)
        NewVkladka = Nothing
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
    End Sub

    'УДАЛЕНИЕ ВКЛАДКИ
    Sub SubDeleteLayout(ByVal NameVkladka As String)
        On Error Resume Next
        Dim AppCADVkladka

        If AppCADPodklusen = False Then Exit Sub

        ' For nanoCAD the layouts are first searched by index from Count down to 1 and the first
        ' match is deleted.
        If AppCADMarka = "nanoCAD" Then
            Dim iiLayouts, iLayouts As Integer
            iiLayouts = ThisDrawing.Layouts.Count
            For iLayouts = iiLayouts To 1 Step -1
                If ThisDrawing.Layouts(iLayouts).Name = NameVkladka Then
                    ThisDrawing.Layouts(iLayouts).Delete()
                    Exit For
                End If
            Next iLayouts
        End If

        ' This pass runs for every brand; when the nanoCAD pass has already removed the layout, no
        ' name matches here and nothing more is deleted.
        For Each AppCADVkladka In ThisDrawing.Layouts
            If AppCADVkladka.Name = NameVkladka Then
                AppCADVkladka.Delete()
                Exit For
            End If
        Next
        AppCADVkladka = Nothing
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
    End Sub

    '**************************************** СЛОИ ******************************************
    'ДОБАВЛЕНИЕ СЛОЯ
    Sub SubAddLayer(ByVal NameSloi As String)
        On Error Resume Next
        Dim NewLayers

        If AppCADPodklusen = False Then Exit Sub
        ' The object returned by Layers.Add has its lock cleared, so drawing on the layer or
        ' erasing from it is not blocked.
        NewLayers = ThisDrawing.Layers.add(NameSloi)
        NewLayers.Lock = False
        ' The freeze flag is cleared only when the layer is not the current one, so the active
        ' layer's freeze state is never touched.
        If ThisDrawing.ActiveLayer.Name <> NameSloi Then NewLayers.Freeze = False
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
    End Sub

    'АКТИВИЗАЦИЯ СЛОЯ
    Sub SubActivateLayer(ByVal NameSloi As String)
        On Error Resume Next
        Dim NewLayers
        If AppCADPodklusen = False Then Exit Sub
        ' Same add, unlock and thaw steps as SubAddLayer, then the layer is made current through a
        ' reflection property set.
        NewLayers = ThisDrawing.Layers.add(NameSloi)
        NewLayers.Lock = False
        If ThisDrawing.ActiveLayer.Name <> NameSloi Then NewLayers.Freeze = False
        ThisDrawing.GetType.InvokeMember("ActiveLayer", System.Reflection.BindingFlags.SetProperty, Nothing, ThisDrawing, New Object() {NewLayers})
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
    End Sub

    'УДАЛЕНИЕ СЛОЯ c ЕГО ВКЛАДКАМИ
    Sub SubDeleteLayer(ByVal NameSloi As String)
        On Error Resume Next
        Dim AppCADSloi
        Dim Selection
        Dim SelectionType() As Short
        Dim SelectionData()
        Dim SelectionSet As Integer

        If AppCADPodklusen = False Then Exit Sub

        ' The layer is unlocked first so that its objects can be erased by the selection below.
        For Each AppCADSloi In ThisDrawing.Layers
            If AppCADSloi.Name = NameSloi Then
                AppCADSloi.Lock = False
                Exit For
            End If
        Next
        ' Any selection set left over under the same name is removed first, because the set is
        ' then added again by that fixed name.
        SubDelSelectionSets("NaborSloy")
        Selection = ThisDrawing.SelectionSets.add("NaborSloy")
        ReDim SelectionType(0)
        ReDim SelectionData(0)
        ' DXF group code 8 filters by layer name, so the selection holds every object on the
        ' layer.
        SelectionType(0) = 8
        SelectionData(0) = NameSloi
        ' Mode 5 is passed to Select; IntelliCAD and ProgeCAD get mode 11 instead, with the same
        ' filter.
        SelectionSet = 5
        If AppCADMarka = "IntelliCAD" Or AppCADMarka = "ProgeCAD" Then
            SelectionSet = 11
        End If
        Selection.Select(SelectionSet, , , SelectionType, SelectionData)
        ' Erase is called only when the selection holds at least one object (Count - 1 is -1
        ' exactly when Count is 0).
        If Selection.Count - 1 <> -1 Then Selection.Erase()
        Selection = Nothing
        ' If the layer being removed is current, layer "0" is made current first, because the
        ' current layer cannot be deleted.
        If ThisDrawing.ActiveLayer.Name = NameSloi Then SubActivateLayer("0")

        For Each AppCADSloi In ThisDrawing.Layers
            If AppCADSloi.Name = NameSloi Then
                AppCADSloi.Delete()
                Exit For
            End If
        Next
        AppCADSloi = Nothing
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Erases every object on the given layer with the same filtered selection as SubDeleteLayer,
    ''' but leaves the layer itself, its lock state and the current layer as they are.
    ''' </summary>
    Sub SubDeleteObjectLayer(ByVal NameSloi As String)
        On Error Resume Next
        Dim Selection
        Dim SelectionType() As Short
        Dim SelectionData()
        Dim SelectionSet As Integer

        SubDelSelectionSets("NaborSloy")
        Selection = ThisDrawing.SelectionSets.add("NaborSloy")
        ReDim SelectionType(0)
        ReDim SelectionData(0)
        SelectionType(0) = 8
        SelectionData(0) = NameSloi
        SelectionSet = 5
        If AppCADMarka = "IntelliCAD" Or AppCADMarka = "ProgeCAD" Then
            SelectionSet = 11
        End If
        Selection.Select(SelectionSet, , , SelectionType, SelectionData)
        If Selection.Count - 1 <> -1 Then Selection.Erase()
        Selection = Nothing
    End Sub

    ''' <summary>
    ''' Erases only the objects that are on both the given layer and the given layout, by combining
    ''' two filter conditions in one selection.
    ''' </summary>
    Sub SubDeleteObjectSloiVkladka(ByVal NameVkladka As String, ByVal NameSloi As String)
        On Error Resume Next
        Dim Selection
        Dim SelectionType() As Short
        Dim SelectionData()
        Dim SelectionSet As Integer
        SubDelSelectionSets("NaborSloy")
        Selection = ThisDrawing.SelectionSets.add("NaborSloy")
        ReDim SelectionType(1)
        ReDim SelectionData(1)
        SelectionType(0) = 8
        SelectionData(0) = NameSloi
        ' DXF group code 410 filters by layout name; with group 8 in the same arrays both
        ' conditions apply together.
        SelectionType(1) = 410
        SelectionData(1) = NameVkladka
        SelectionSet = 5
        If AppCADMarka = "IntelliCAD" Or AppCADMarka = "ProgeCAD" Then
            SelectionSet = 11
        End If
        Selection.Select(SelectionSet, , , SelectionType, SelectionData)
        If Selection.Count - 1 <> -1 Then Selection.Erase()
    End Sub


    '**************************************** ШРИФТЫ ******************************************
    'ДОБОВЛЕНИЕ  ШРИФТА
    Sub SubAddTextStyles(ByVal NameTextStyles As String, ByVal NameTextFont As String, ByVal Bold As Boolean, ByVal Italic As Boolean, ByVal charSet As Integer, ByVal PitchandFamily As Integer)
        On Error Resume Next
        Dim NewTextStyles = Nothing
        If AppCADPodklusen = False Then Exit Sub

        ' The style object comes from TextStyles.Add, and its font is set only when a font name is
        ' supplied, so an empty name leaves the style's font untouched.
        NewTextStyles = ThisDrawing.TextStyles.add(NameTextStyles)
        If NameTextFont <> "" Then
            NewTextStyles.SetFont(NameTextFont, Bold, Italic, charSet, PitchandFamily)
            If AppCADMarka = "nanoCAD" And NameTextFont = "ISOCPEUR" Then NewTextStyles.SetFont("Arial", Bold, Italic, charSet, PitchandFamily) 'при захвате сетями этого шрифта Автокад глючит, заменяем его на стандартный шриф.
        End If
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
    End Sub

    'АКТИВИЗАЦИЯ ШРИФТА
    Sub SubActivateTextStylesTextFont(ByVal NameTextStyles As String, ByVal NameTextFont As String)
        On Error Resume Next
        Dim NewTextStyles = Nothing
        Dim NameShrift As String = ""
        Dim NameShriftBold As Boolean = False
        Dim NameShriftItalic As Boolean = False
        ' Fixed font options are used for every style set here: not bold, not italic, character
        ' set 1 and pitch-and-family 0.
        Dim NameShriftcharSet As Integer = 1
        Dim NameShriftPitchandFamily As Integer = 0

        If AppCADPodklusen = False Then Exit Sub
        Select Case AppCADMarka

            Case "AutoCAD" 'Autocad   'вылетает при вызове в nanoCAD
                ' For AutoCAD the style is made current through the TEXTSTYLE system variable
                ' rather than through a document property.
                NewTextStyles = ThisDrawing.TextStyles.add(NameTextStyles)
                ThisDrawing.SetVariable("TEXTSTYLE", NameTextStyles)

            Case "ZWCAD" 'ZWCAD
                NewTextStyles = ThisDrawing.TextStyles.add(NameTextStyles)
                ' ZWCAD fetches the style again by name through Item before making it current.
                NewTextStyles = ThisDrawing.TextStyles.item(NameTextStyles)
                ThisDrawing.GetType.InvokeMember("ActiveTextStyle", System.Reflection.BindingFlags.SetProperty, Nothing, ThisDrawing, New Object() {NewTextStyles})

            Case "BricsCAD" 'BricsCUD
                NewTextStyles = ThisDrawing.TextStyles.add(NameTextStyles)
                ThisDrawing.GetType.InvokeMember("ActiveTextStyle", System.Reflection.BindingFlags.SetProperty, Nothing, ThisDrawing, New Object() {NewTextStyles})

            Case "GstarCAD" 'gstarcad 'вылетает в AutoCAD
                NewTextStyles = ThisDrawing.TextStyles.add(NameTextStyles)
                ThisDrawing.GetType.InvokeMember("ActiveTextStyle", System.Reflection.BindingFlags.SetProperty, Nothing, ThisDrawing, New Object() {NewTextStyles})

            Case Else
                NewTextStyles = ThisDrawing.TextStyles.add(NameTextStyles)
                ' Brands with no case of their own get a direct late-bound property assignment.
                ThisDrawing.ActiveTextStyle = NewTextStyles
        End Select


        ' The font is applied after the style is made current, to the style object obtained in
        ' whichever branch ran.
        If NameTextFont <> "" Then
            NewTextStyles.SetFont(NameTextFont, NameShriftBold, NameShriftItalic, NameShriftcharSet, NameShriftPitchandFamily)
            If AppCADMarka = "nanoCAD" And NameTextFont = "ISOCPEUR" Then NewTextStyles.SetFont("Arial", NameShriftBold, NameShriftItalic, NameShriftcharSet, NameShriftPitchandFamily) 'при захвате сетями этого шрифта Автокад глючит, заменяем его на стандартный шриф.

        End If

        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Removes a named selection set so a caller can add a new set under the same name without a
    ''' name clash.
    ''' </summary>
    Sub SubDelSelectionSets(ByVal NameSelectionSets As String)
        On Error Resume Next
        Dim Selection
        Dim SelectionVrem

        If AppCADPodklusen = False Then Exit Sub
        SelectionVrem = ThisDrawing.SelectionSets

        Select Case AppCADMarka
            Case "GstarCAD" 'GstarCAD
                On Error Resume Next
                ' For GstarCAD the set is looked up directly by name; when the lookup result
                ' equals -1 the set is deleted and the sub returns, otherwise error trapping is
                ' switched off for the rest of the routine.
                Dim SelectionItem = ThisDrawing.SelectionSets.Item(NameSelectionSets)
                If SelectionItem = -1 Then
                    ThisDrawing.SelectionSets.Item(NameSelectionSets).Delete()
                    Exit Sub
                Else
                    On Error GoTo 0
                End If
            Case Else
                ' Other brands scan the collection by name, delete the first match and stop.
                For Each Selection In SelectionVrem
                    If Selection.Name = NameSelectionSets Then
                        ThisDrawing.SelectionSets.Item(NameSelectionSets).Delete()
                        Exit For 'выходим из цикла
                    End If
                Next
        End Select
        ' Any error left by the lookup or delete is cleared, so the caller does not see it in Err.
        Err.Clear()
    End Sub
    '**************************************** РАЗРЕШЕНИЯ ******************************************
    'ПЕРЕХОД В РАЗРЕШЕНИЯ В ПЛАН
    Sub SubSetActiveVidTOP()
        On Error Resume Next
        Dim TileMode As Integer
        Dim DirectionVector(2) As Double
        DirectionVector(0) = 0.0
        DirectionVector(1) = 0.0
        DirectionVector(2) = 1.0

        ' Only model space (TILEMODE 1) is handled; on a paper-space layout nothing changes.
        TileMode = ThisDrawing.GetVariable("TILEMODE")

        If TileMode = 1 Then
            Select Case AppCADMarka

                Case "AutoCAD"
                    Dim ViewDirStart
                    Dim Act_Viewport
                    ViewDirStart = ThisDrawing.GetVariable("VIEWDIR")
                    ' The view is changed only when VIEWDIR differs from (0, 0, 1), the plan view
                    ' looking down the Z axis.
                    If ViewDirStart(0) <> 0 Or ViewDirStart(1) <> 0 Or ViewDirStart(2) <> 1 Then
                        Act_Viewport = ThisDrawing.ActiveViewport
                        Act_Viewport.Direction = DirectionVector
                        ' Assigning the viewport back to ActiveViewport makes the new Direction
                        ' take effect on screen.
                        ThisDrawing.GetType.InvokeMember("ActiveViewport", System.Reflection.BindingFlags.SetProperty, Nothing, ThisDrawing, New Object() {Act_Viewport})
                    End If

                Case "nanoCAD"
                    Dim ViewDirStart
                    Dim Act_Viewport
                    ViewDirStart = ThisDrawing.GetVariable("VIEWDIR")
                    If ViewDirStart(0) <> 0 Or ViewDirStart(1) <> 0 Or ViewDirStart(2) <> 1 Then
                        Act_Viewport = ThisDrawing.ActiveViewport
                        Act_Viewport.Direction = DirectionVector
                        ThisDrawing.GetType.InvokeMember("ActiveViewport", System.Reflection.BindingFlags.SetProperty, Nothing, ThisDrawing, New Object() {Act_Viewport})
                    End If

                Case "ZWCAD"
                    ' ZWCAD and unlisted brands set the direction without first reading VIEWDIR,
                    ' then reassign the active viewport to apply it.
                    ThisDrawing.ActiveViewport.Direction = DirectionVector
                    ThisDrawing.ActiveViewport = ThisDrawing.ActiveViewport

                Case "BricsCAD"
                    Dim ViewDirStart
                    Dim Act_Viewport
                    ViewDirStart = ThisDrawing.GetVariable("VIEWDIR")
                    If ViewDirStart(0) <> 0 Or ViewDirStart(1) <> 0 Or ViewDirStart(2) <> 1 Then
                        Act_Viewport = ThisDrawing.ActiveViewport
                        Act_Viewport.Direction = DirectionVector
                        ThisDrawing.GetType.InvokeMember("ActiveViewport", System.Reflection.BindingFlags.SetProperty, Nothing, ThisDrawing, New Object() {Act_Viewport})
                    End If

                Case "GstarCAD"
                    Dim ViewDirStart
                    Dim Act_Viewport
                    ViewDirStart = ThisDrawing.GetVariable("VIEWDIR")
                    If ViewDirStart(0) <> 0 Or ViewDirStart(1) <> 0 Or ViewDirStart(2) <> 1 Then
                        Act_Viewport = ThisDrawing.ActiveViewport
                        Act_Viewport.Direction = DirectionVector
                        ThisDrawing.GetType.InvokeMember("ActiveViewport", System.Reflection.BindingFlags.SetProperty, Nothing, ThisDrawing, New Object() {Act_Viewport})
                    End If

                ' ProgeCAD is left as it is: no view change is made for it.
                Case "ProgeCAD"

                Case Else
                    ThisDrawing.ActiveViewport.Direction = DirectionVector
                    ThisDrawing.ActiveViewport = ThisDrawing.ActiveViewport

            End Select
        End If
    End Sub

    'ПЕРЕХОД В СООТВЕТСТВИЕ  МСК
    Sub SubSetActiveUcs()
        On Error Resume Next
        Dim TileMode As Integer
        TileMode = ThisDrawing.GetVariable("TILEMODE")
        ' Only model space is handled; WORLDUCS not equal to 1 means the current UCS differs from
        ' the world system, and the UCS command is sent with the World option.
        If TileMode = 1 Then
            Select Case AppCADMarka
                Case "AutoCAD"
                    ' Each brand branch sends the same command string.
                    If ThisDrawing.GetVariable("WORLDUCS") <> 1 Then ThisDrawing.SendCommand("_UCS" & vbCr & "_World" & vbCr)
                Case "ZWCAD"
                    If ThisDrawing.GetVariable("WORLDUCS") <> 1 Then ThisDrawing.SendCommand("_UCS" & vbCr & "_World" & vbCr)
                Case "GstarCAD"
                    If ThisDrawing.GetVariable("WORLDUCS") <> 1 Then ThisDrawing.SendCommand("_UCS" & vbCr & "_World" & vbCr)
                Case Else
                    If ThisDrawing.GetVariable("WORLDUCS") <> 1 Then ThisDrawing.SendCommand("_UCS" & vbCr & "_World" & vbCr)
            End Select
        End If
    End Sub
    '**************************************** ТОЧКА ЦЗ (ТАРГЕТ) ******************************************
    'ПЕРЕХОД ТОЧКА ЦЗ (ТАРГЕТ) В НОЛЬ
    Sub SubSetTARGET()
        On Error Resume Next
        Dim TileMode As Integer
        Dim Target
        Dim TranslateCoordinates
        Dim Act_Viewport
        Dim TochkaNol(2) As Double

        TileMode = ThisDrawing.GetVariable("TILEMODE")
        If TileMode = 1 Then
            If AppCADMarka = "AutoCAD" Then
                Target = ThisDrawing.GetVariable("TARGET")
                ' The TARGET value is passed through TranslateCoordinates with both the from and
                ' to codes at 0, and only its X and Y are then tested against zero.
                TranslateCoordinates = ThisDrawing.Utility.TranslateCoordinates(Target, 0, 0, False)
                If TranslateCoordinates(0) <> 0.0 Or TranslateCoordinates(1) <> 0.0 Then
                    Act_Viewport = ThisDrawing.ActiveViewport
                    TochkaNol(0) = 0.0
                    TochkaNol(1) = 0.0
                    TochkaNol(2) = 0.0
                    ' Target is set to the origin (0, 0, 0) and the viewport reassigned so the
                    ' change takes effect.
                    Act_Viewport.Target = TochkaNol
                    ThisDrawing.GetType.InvokeMember("ActiveViewport", System.Reflection.BindingFlags.SetProperty, Nothing, ThisDrawing, New Object() {Act_Viewport})
                End If
            Else
                ' Brands other than AutoCAD have the target reset to the origin without checking
                ' the current value.
                Act_Viewport = ThisDrawing.ActiveViewport
                TochkaNol(0) = 0.0
                TochkaNol(1) = 0.0
                TochkaNol(2) = 0.0
                Act_Viewport.Target = TochkaNol
                ThisDrawing.GetType.InvokeMember("ActiveViewport", System.Reflection.BindingFlags.SetProperty, Nothing, ThisDrawing, New Object() {Act_Viewport})
            End If
        End If
        Windows.Forms.Application.DoEvents()
        Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Returns the folder of ThisDrawing, applying the same brand-specific trimming that
    ''' FunctionActivateDoc uses, so its result can be passed back as that function's path argument.
    ''' </summary>
    Function FunctionGetDrawingPath() As String
        On Error Resume Next
        Dim DukumentPutLocal As String = ThisDrawing.Path
        Select Case AppCADMarka
            Case "AutoCAD"
                Return DukumentPutLocal

            Case "nanoCAD"
                ' As in FunctionActivateDoc, nanoCAD builds below version 100 have the file name
                ' removed when the path contains ".dwg".
                If AppCADVersia < 100 Then
                    If InStr(1, DukumentPutLocal, ".dwg", CompareMethod.Text) <> 0 Then
                        DukumentPutLocal = System.IO.Path.GetDirectoryName(DukumentPutLocal)
                    End If
                End If
                Return DukumentPutLocal

            Case "ZWCAD"
                Return DukumentPutLocal

            Case "BricsCAD"
                Dim PositionSlesh As Integer
                ' BricsCAD's path is cut at its last backslash, so "C:\Proj\a.dwg" becomes
                ' "C:\Proj"; a path without a backslash comes back unchanged.
                PositionSlesh = InStr(1, StrReverse(DukumentPutLocal), "\", CompareMethod.Text)
                DukumentPutLocal = StrReverse(Mid(StrReverse(DukumentPutLocal), PositionSlesh + 1))
                Return DukumentPutLocal

            Case Else
                Return DukumentPutLocal

        End Select
    End Function
End Module
