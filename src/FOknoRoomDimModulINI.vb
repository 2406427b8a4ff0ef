''' <summary>
''' Stores the state of the FOknoRoomDim form's controls in an INI file and puts it back later, and
''' separately records the chosen interface language. Saving writes combo texts, check states and
''' text-box contents as keys of the section "FormRoomDim" in FormRoomDim.ini, inside the folder
''' held by PutPapkaSaveOpenINI. Loading reads the same keys from the same path into the same
''' controls, so the two key lists must stay in step. The language routine writes to whatever path
''' FilePolniiPutLang holds, so that field must be set first. Each routine resumes past runtime
''' errors, so no failure propagates to the caller.
''' </summary>
Module FOknoRoomDimModulINI

    ''' <summary>
    ''' Full path of the language file, set outside this module and only read here by
    ''' SubIzmenitLang.
    ''' </summary>
    Public FilePolniiPutLang As String

    ''' <summary>
    ''' Writes one key per control, in the same key order that SubPoluchitINIFOknoRoomDim reads them
    ''' back.
    ''' </summary>
    Public Sub SubSohranitINIFOknoRoomDim()
        ' A failing write is skipped and the next one still runs, so a partial save is possible
        ' and goes unreported.
        On Error Resume Next

        ' The load routine builds this path the same way; if the two ever differ, saved settings
        ' are not found on load.
        Dim FilePolniiPutINI As String = PutPapkaSaveOpenINI & "\FormRoomDim.ini"
        ' The file is created only when the existence check returns False, so an existing file is
        ' reused and its other keys are kept.
        If UnicodeNaitiFail(FilePolniiPutINI) = False Then UnicodeSozdatFile(FilePolniiPutINI)

        With FOknoRoomDim

            Dim NazvanieRazdela As String = "FormRoomDim"
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "ComboVersiaCAD", .Combo_VersiaCAD.Text)
            ' The key name differs from the control name (Combo_NomerAutoCAD); the load routine
            ' must use this exact key.
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "ComboNomerVersiaCAD", .Combo_NomerAutoCAD.Text)
            ' Each Boolean Checked value is implicitly converted to a string when it is passed as
            ' the value.
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName1", .Option_Name1.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName2", .Option_Name2.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName3", .Option_Name3.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName4", .Option_Name4.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName5", .Option_Name5.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName6", .Option_Name6.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName7", .Option_Name7.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName8", .Option_Name8.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName9", .Option_Name9.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName10", .Option_Name10.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName11", .Option_Name11.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName12", .Option_Name12.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName13", .Option_Name13.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName14", .Option_Name14.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "OptionName15", .Option_Name15.Checked)
            ' The text boxes are saved verbatim, including empty text.
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName1", .Text_Name1.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName2", .Text_Name2.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName3", .Text_Name3.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName4", .Text_Name4.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName5", .Text_Name5.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName6", .Text_Name6.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName7", .Text_Name7.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName8", .Text_Name8.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName9", .Text_Name9.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName10", .Text_Name10.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName11", .Text_Name11.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName12", .Text_Name12.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName13", .Text_Name13.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName14", .Text_Name14.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextName15", .Text_Name15.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "CheckHeightText", .Check_HeightText.Checked)
            ' The height is stored as raw text, not as a number, so any format the user typed is
            ' kept as is.
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextHeight", .Text_Height.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "TextSeparator", .Text_Separator.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "CheckName", .Check_Name.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "CheckMM", .Check_MM.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "CheckM", .Check_M.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "CheckInch", .Check_Inch.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "ComboZnakMM", .Combo_ZnakMM.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "ComboZnakM", .Combo_ZnakM.Text)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "CheckNameMM", .Check_NameMM.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "CheckNameM", .Check_NameM.Checked)
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "CheckNameInch", .Check_NameInch.Checked)
            ' This is the last key written; a new control needs a matching line here and in the
            ' load routine.
            UniWriteINI(FilePolniiPutINI, NazvanieRazdela, "CheckMulti", .Check_Multi.Checked)

        End With

    End Sub

    ''' <summary>
    ''' Unlike saving, this routine does not create the file; it only reads whatever keys exist at
    ''' the same path.
    ''' </summary>
    Public Sub SubPoluchitINIFOknoRoomDim()
        ' If a stored string cannot be converted to Boolean for a Checked property, that
        ' assignment fails and is skipped, and the control keeps its previous state.
        On Error Resume Next

        Dim FilePolniiPutINI As String = PutPapkaSaveOpenINI & "\FormRoomDim.ini"

        With FOknoRoomDim

            Dim NazvanieRazdela As String = "FormRoomDim"
            ' Both CAD combos get fixed literals as the fourth argument, "AutoCAD" and "Auto",
            ' rather than their current text, unlike most other controls here.
            .Combo_VersiaCAD.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "ComboVersiaCAD", "AutoCAD")
            .Combo_NomerAutoCAD.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "ComboNomerVersiaCAD", "Auto")
            ' The fourth argument is the control's own current state, so the value passed along is
            ' whatever the form already shows at load time.
            .Option_Name1.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName1", .Option_Name1.Checked)
            .Option_Name2.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName2", .Option_Name2.Checked)
            .Option_Name3.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName3", .Option_Name3.Checked)
            .Option_Name4.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName4", .Option_Name4.Checked)
            .Option_Name5.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName5", .Option_Name5.Checked)
            .Option_Name6.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName6", .Option_Name6.Checked)
            .Option_Name7.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName7", .Option_Name7.Checked)
            .Option_Name8.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName8", .Option_Name8.Checked)
            .Option_Name9.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName9", .Option_Name9.Checked)
            .Option_Name10.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName10", .Option_Name10.Checked)
            .Option_Name11.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName11", .Option_Name11.Checked)
            .Option_Name12.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName12", .Option_Name12.Checked)
            .Option_Name13.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName13", .Option_Name13.Checked)
            .Option_Name14.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName14", .Option_Name14.Checked)
            .Option_Name15.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "OptionName15", .Option_Name15.Checked)
            ' The text boxes follow the same pattern: their current text is passed as the fourth
            ' argument.
            .Text_Name1.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName1", .Text_Name1.Text)
            .Text_Name2.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName2", .Text_Name2.Text)
            .Text_Name3.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName3", .Text_Name3.Text)
            .Text_Name4.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName4", .Text_Name4.Text)
            .Text_Name5.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName5", .Text_Name5.Text)
            .Text_Name6.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName6", .Text_Name6.Text)
            .Text_Name7.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName7", .Text_Name7.Text)
            .Text_Name8.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName8", .Text_Name8.Text)
            .Text_Name9.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName9", .Text_Name9.Text)
            .Text_Name10.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName10", .Text_Name10.Text)
            .Text_Name11.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName11", .Text_Name11.Text)
            .Text_Name12.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName12", .Text_Name12.Text)
            .Text_Name13.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName13", .Text_Name13.Text)
            .Text_Name14.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName14", .Text_Name14.Text)
            .Text_Name15.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextName15", .Text_Name15.Text)
            ' The check boxes are written from Checked as "True"/"False" and read back into Checked.
            .Check_HeightText.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "CheckHeightText", .Check_HeightText.Checked)
            ' The height text is read back as a plain string and is not checked for being a
            ' number.
            .Text_Height.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextHeight", .Text_Height.Text)
            .Text_Separator.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "TextSeparator", .Text_Separator.Text)
            .Check_Name.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "CheckName", .Check_Name.Checked)
            .Check_MM.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "CheckMM", .Check_MM.Checked)
            .Check_M.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "CheckM", .Check_M.Checked)
            .Check_Inch.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "CheckInch", .Check_Inch.Checked)
            ' Both sign combos are given the literal "0" as the fourth argument, not their current
            ' text.
            .Combo_ZnakMM.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "ComboZnakMM", "0")
            .Combo_ZnakM.Text = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "ComboZnakM", "0")
            .Check_NameMM.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "CheckNameMM", .Check_NameMM.Checked)
            .Check_NameM.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "CheckNameM", .Check_NameM.Checked)
            .Check_NameInch.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "CheckNameInch", .Check_NameInch.Checked)
            ' The reads run in the same order as the writes in the save routine, which makes it
            ' easy to check the two lists against each other.
            .Check_Multi.Checked = UniGetINI(FilePolniiPutINI, NazvanieRazdela, "CheckMulti", .Check_Multi.Checked)

        End With

    End Sub

    ''' <summary>
    ''' Stores ActivLang under section "Lang", key "Lang", in the file at FilePolniiPutLang,
    ''' overwriting any earlier value for that key.
    ''' </summary>
    Public Sub SubIzmenitLang(ByVal ActivLang As String)
        ' Errors are resumed, so a bad or unset path produces no error for the caller.
        On Error Resume Next

        ' The file is created first when the check returns False, in the same way as the save
        ' routine does for FormRoomDim.ini.
        If UnicodeNaitiFail(FilePolniiPutLang) = False Then UnicodeSozdatFile(FilePolniiPutLang)
        UniWriteINI(FilePolniiPutLang, "Lang", "Lang", ActivLang)

    End Sub

End Module
