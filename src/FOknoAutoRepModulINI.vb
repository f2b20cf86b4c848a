' Saves the FOknoAutoRep window's options and its three grids to FormAutoRep.ini in the profile
' folder, restores them from that file, and records a chosen language in the file named by
' FilePolniiPutLang. The save writes options to section FormAutoRep and each grid to its own
' section (FleList, TextList, TranslatorList) as a Count key plus keys "0" to Count-1, each value
' being the row's cells joined with ";:;". The load reads back the same sections, keys and
' separator, so any renamed key, section or column order must be changed in both routines
' together. During load, each control's current value serves as the default, so a key missing from
' the file leaves that control as it was. Both routines run under On Error Resume Next, so a
' failing statement is skipped and the rest still runs.
Option Compare Text
Module FOknoAutoRepModulINI
    ''' <summary>
    ''' Full path of the language file written by SubIzmenitLang; nothing in this module assigns it,
    ''' so it must be set before that call.
    ''' </summary>
    Public FilePolniiPutLang As String

    ''' <summary>
    ''' Writes every option, then each grid's rows; an empty grid writes Count "0". Only keys up to
    ''' the current row count are written, so numbered keys left over from a longer earlier list
    ''' stay in the file but are never read back.
    ''' </summary>
    Public Sub SubSohranitINIFOknoAutoRep()
        ' Any failing write is skipped and the remaining keys are still written, so a save can end
        ' up partial without any error being reported.
        On Error Resume Next

        ' The loader builds this same path; the two strings must stay identical or settings are
        ' saved to one file and read from another.
        Dim PolniiPutIniFile As String = PutPapkaProfil & "\FormAutoRep.ini"

        ' Creates the file when it does not exist yet, before the first key is written to it.
        If UnicodeNaitiFail(PolniiPutIniFile) = False Then UnicodeSozdatFile(PolniiPutIniFile)

        Dim NameSekcii As String = "FormAutoRep"
        With FOknoAutoRep
            ' Converting a CheckState enum to String gives its numeric value, so Checked is stored
            ' as "1", Unchecked as "0" and Indeterminate as "2"; the loader casts that digit back
            ' to CheckState.
            UniWriteINI(PolniiPutIniFile, NameSekcii, "MnuSaveOkno", CType(.MnuSaveOkno.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "ComboVersiaCAD", .Combo_VersiaCAD.Text)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "ComboNomerVersiaCAD", .Combo_NomerAutoCAD.Text)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckOdnoStrokText", CType(.Check_OdnoStrokText.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckMnogoStrokText", CType(.Check_MnogoStrokText.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckRazmeriText", CType(.Check_RazmeriText.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckVinoskiText", CType(.Check_VinoskiText.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckAtributiText", CType(.Check_AtributiText.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckTabliciText", CType(.Check_TabliciText.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckVnutriBlock", CType(.Check_VnutriBlock.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckNameBlock", CType(.Check_NameBlock.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "TextNameBlock", .Text_NameBlock.Text)
            ' The Boolean Checked value is passed directly, so its string form, "True" or "False",
            ' is what ends up in the file and what the loader must convert back.
            UniWriteINI(PolniiPutIniFile, NameSekcii, "OptionAllVkladki", .Option_AllVkladki.Checked)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "OptionOnlyLayouts", .Option_OnlyLayouts.Checked)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "TextNameLayouts", .Text_NameLayouts.Text)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckOnlyLayer", CType(.Check_OnlyLayer.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckIgnorSloiZablokir", CType(.Check_IgnorSloiZablokir.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "TextNameLayers", .Text_NameLayers.Text)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckUchitivatRegistr", CType(.Check_UchitivatRegistr.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckSlovoCeloe", CType(.Check_SlovoCeloe.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckUseRegex", CType(.Check_UseRegex.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "OptionOdinStroka", .Option_OdinStroka.Checked)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "OptionAllStroki", .Option_AllStroki.Checked)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "OptionActiveDoc", .Option_ActiveDoc.Checked)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "OptionViborDoc", .Option_ViborDoc.Checked)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "ComboSaveVersia", .Combo_SaveVersia.Text)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "OptionSaveRadomSFailom", .Option_SaveRadomSFailom.Checked)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "OptionSaveVPapku", .Option_SaveVPapku.Checked)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "TextPutPapkaSaveVPapku", .Text_PutPapkaSaveVPapku.Text)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "OptionSaveNewPapkaSave", .Option_SaveNewPapkaSave.Checked)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "TextNameNewPapkaSave", .Text_NameNewPapkaSave.Text)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "OptionSaveZamenitFile", .Option_SaveZamenitFile.Checked)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckOpenFolderPosleRun", CType(.Check_OpenFolderPosleRun.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckClosePosleStart", CType(.Check_ClosePosleStart.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckStopCloseFile", CType(.Check_StopCloseFile.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "OptionRunAllFiles", .Option_RunAllFiles.Checked)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "OptionRunOnlyNoCheckFiles", .Option_RunOnlyNoCheckFiles.Checked)
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckVlozeniiPapki", CType(.Check_VlozeniiPapki.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "CheckLogFolder", CType(.Check_LogFolder.CheckState, String))
            UniWriteINI(PolniiPutIniFile, NameSekcii, "TextLogFolder", .Text_LogFolder.Text)
        End With

        With FOknoAutoRep.Tablica
            ' A grid with no rows writes only Count "0", so the rows of an earlier save are not
            ' loaded back.
            If .RowCount > 0 Then
                ' Section name must match the one the loader reads for Tablica.
                Dim NameSekciiFaili As String = "FleList"
                Dim CountStroki As Integer = .RowCount
                UniWriteINI(PolniiPutIniFile, NameSekciiFaili, "Count", CStr(CountStroki))
                For irow As Integer = 0 To CountStroki - 1
                    Dim StrokaZapis As String = ""
                    For icolumn As Integer = 0 To .Columns.Count - 1
                        If icolumn = 0 Then
                            ' The first cell is added without a separator, so three cells "a",
                            ' "b", "c" become "a;:;b;:;c". An empty cell (Nothing) adds an empty
                            ' field, which keeps every column in its position.
                            StrokaZapis = StrokaZapis & .Item(icolumn, irow).Value
                        Else
                            StrokaZapis = StrokaZapis & ";:;" & .Item(icolumn, irow).Value
                        End If
                    Next
                    ' Keys are zero-based row indexes, so a three-row grid writes keys "0", "1"
                    ' and "2" after Count "3".
                    UniWriteINI(PolniiPutIniFile, NameSekciiFaili, CStr(irow), StrokaZapis)
                Next
            Else
                UniWriteINI(PolniiPutIniFile, "FleList", "Count", "0")
            End If
        End With

        ' TextTablica uses the same Count-plus-numbered-keys scheme, but under section TextList.
        With FOknoAutoRep.TextTablica
            If .RowCount > 0 Then
                Dim NameSekciiText As String = "TextList"
                Dim CountStroki As Integer = .RowCount
                UniWriteINI(PolniiPutIniFile, NameSekciiText, "Count", CStr(CountStroki))
                For irow As Integer = 0 To CountStroki - 1
                    Dim StrokaZapis As String = ""
                    For icolumn As Integer = 0 To .Columns.Count - 1
                        If icolumn = 0 Then
                            StrokaZapis = StrokaZapis & .Item(icolumn, irow).Value
                        Else
                            StrokaZapis = StrokaZapis & ";:;" & .Item(icolumn, irow).Value
                        End If
                    Next
                    UniWriteINI(PolniiPutIniFile, NameSekciiText, CStr(irow), StrokaZapis)
                Next
            Else
                UniWriteINI(PolniiPutIniFile, "TextList", "Count", "0")
            End If
        End With

        ' Translator rows are joined the same way, but the loader splits them with
        ' FunctRazbitStrokuTranslator rather than Split.
        With FOknoAutoRep.TranslatorTablica
            If .RowCount > 0 Then
                Dim NameSekciiTranslator As String = "TranslatorList"
                Dim CountStroki As Integer = .RowCount
                UniWriteINI(PolniiPutIniFile, NameSekciiTranslator, "Count", CStr(CountStroki))
                For irow As Integer = 0 To CountStroki - 1
                    Dim StrokaZapis As String = ""
                    For icolumn As Integer = 0 To .Columns.Count - 1
                        If icolumn = 0 Then
                            StrokaZapis = StrokaZapis & .Item(icolumn, irow).Value
                        Else
                            StrokaZapis = StrokaZapis & ";:;" & .Item(icolumn, irow).Value
                        End If
                    Next
                    UniWriteINI(PolniiPutIniFile, NameSekciiTranslator, CStr(irow), StrokaZapis)
                Next
            Else
                UniWriteINI(PolniiPutIniFile, "TranslatorList", "Count", "0")
            End If
        End With
    End Sub

    Public Sub SubPoluchitINIFOknoAutoRep()
        ' A value that cannot be converted, such as non-numeric text for a CheckState, skips only
        ' that assignment and leaves the control unchanged.
        On Error Resume Next

        ' Unlike the save, this routine does not create the file when it is absent.
        Dim PolniiPutIniFile As String = PutPapkaProfil & "\FormAutoRep.ini"

        Dim NameSekcii As String = "FormAutoRep"
        With FOknoAutoRep
            ' This key alone defaults to "1" (Checked) rather than to the control's current state,
            ' so the menu item comes up checked when the key is missing.
            .MnuSaveOkno.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "MnuSaveOkno", "1"), CheckState)
            ' Passing the control's current text as the default means a missing key keeps whatever
            ' the control already shows.
            .Combo_VersiaCAD.Text = UniGetINI(PolniiPutIniFile, NameSekcii, "ComboVersiaCAD", .Combo_VersiaCAD.Text)
            .Combo_NomerAutoCAD.Text = UniGetINI(PolniiPutIniFile, NameSekcii, "ComboNomerVersiaCAD", .Combo_NomerAutoCAD.Text)
            ' The stored digit is cast back to the enum: "0" gives Unchecked, "1" gives Checked
            ' and "2" gives Indeterminate.
            .Check_OdnoStrokText.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckOdnoStrokText", .Check_OdnoStrokText.CheckState), CheckState)
            .Check_MnogoStrokText.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckMnogoStrokText", .Check_MnogoStrokText.CheckState), CheckState)
            .Check_RazmeriText.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckRazmeriText", .Check_RazmeriText.CheckState), CheckState)
            .Check_VinoskiText.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckVinoskiText", .Check_VinoskiText.CheckState), CheckState)
            .Check_AtributiText.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckAtributiText", .Check_AtributiText.CheckState), CheckState)
            .Check_TabliciText.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckTabliciText", .Check_TabliciText.CheckState), CheckState)
            .Check_VnutriBlock.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckVnutriBlock", .Check_VnutriBlock.CheckState), CheckState)
            .Check_NameBlock.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckNameBlock", .Check_NameBlock.CheckState), CheckState)
            .Text_NameBlock.Text = UniGetINI(PolniiPutIniFile, NameSekcii, "TextNameBlock", .Text_NameBlock.Text)
            ' The returned text ("True" or "False" as the save wrote it) is converted implicitly
            ' to Boolean when it is assigned.
            .Option_AllVkladki.Checked = UniGetINI(PolniiPutIniFile, NameSekcii, "OptionAllVkladki", .Option_AllVkladki.Checked)
            .Option_OnlyLayouts.Checked = UniGetINI(PolniiPutIniFile, NameSekcii, "OptionOnlyLayouts", .Option_OnlyLayouts.Checked)
            .Text_NameLayouts.Text = UniGetINI(PolniiPutIniFile, NameSekcii, "TextNameLayouts", .Text_NameLayouts.Text)
            .Check_OnlyLayer.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckOnlyLayer", .Check_OnlyLayer.CheckState), CheckState)
            .Check_IgnorSloiZablokir.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckIgnorSloiZablokir", .Check_IgnorSloiZablokir.CheckState), CheckState)
            .Text_NameLayers.Text = UniGetINI(PolniiPutIniFile, NameSekcii, "TextNameLayers", .Text_NameLayers.Text)
            .Check_UchitivatRegistr.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckUchitivatRegistr", .Check_UchitivatRegistr.CheckState), CheckState)
            .Check_SlovoCeloe.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckSlovoCeloe", .Check_SlovoCeloe.CheckState), CheckState)
            .Check_UseRegex.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckUseRegex", .Check_UseRegex.CheckState), CheckState)
            .Option_OdinStroka.Checked = UniGetINI(PolniiPutIniFile, NameSekcii, "OptionOdinStroka", .Option_OdinStroka.Checked)
            .Option_AllStroki.Checked = UniGetINI(PolniiPutIniFile, NameSekcii, "OptionAllStroki", .Option_AllStroki.Checked)
            .Option_ActiveDoc.Checked = UniGetINI(PolniiPutIniFile, NameSekcii, "OptionActiveDoc", .Option_ActiveDoc.Checked)
            .Option_ViborDoc.Checked = UniGetINI(PolniiPutIniFile, NameSekcii, "OptionViborDoc", .Option_ViborDoc.Checked)
            .Combo_SaveVersia.Text = UniGetINI(PolniiPutIniFile, NameSekcii, "ComboSaveVersia", .Combo_SaveVersia.Text)
            .Option_SaveRadomSFailom.Checked = UniGetINI(PolniiPutIniFile, NameSekcii, "OptionSaveRadomSFailom", .Option_SaveRadomSFailom.Checked)
            .Option_SaveVPapku.Checked = UniGetINI(PolniiPutIniFile, NameSekcii, "OptionSaveVPapku", .Option_SaveVPapku.Checked)
            .Text_PutPapkaSaveVPapku.Text = UniGetINI(PolniiPutIniFile, NameSekcii, "TextPutPapkaSaveVPapku", .Text_PutPapkaSaveVPapku.Text)
            .Option_SaveNewPapkaSave.Checked = UniGetINI(PolniiPutIniFile, NameSekcii, "OptionSaveNewPapkaSave", .Option_SaveNewPapkaSave.Checked)
            .Text_NameNewPapkaSave.Text = UniGetINI(PolniiPutIniFile, NameSekcii, "TextNameNewPapkaSave", .Text_NameNewPapkaSave.Text)
            .Option_SaveZamenitFile.Checked = UniGetINI(PolniiPutIniFile, NameSekcii, "OptionSaveZamenitFile", .Option_SaveZamenitFile.Checked)
            .Check_OpenFolderPosleRun.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckOpenFolderPosleRun", .Check_OpenFolderPosleRun.CheckState), CheckState)
            .Check_ClosePosleStart.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckClosePosleStart", .Check_ClosePosleStart.CheckState), CheckState)
            .Check_StopCloseFile.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckStopCloseFile", .Check_StopCloseFile.CheckState), CheckState)
            .Option_RunAllFiles.Checked = UniGetINI(PolniiPutIniFile, NameSekcii, "OptionRunAllFiles", .Option_RunAllFiles.Checked)
            .Option_RunOnlyNoCheckFiles.Checked = UniGetINI(PolniiPutIniFile, NameSekcii, "OptionRunOnlyNoCheckFiles", .Option_RunOnlyNoCheckFiles.Checked)
            .Check_VlozeniiPapki.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckVlozeniiPapki", .Check_VlozeniiPapki.CheckState), CheckState)
            .Check_LogFolder.CheckState = CType(UniGetINI(PolniiPutIniFile, NameSekcii, "CheckLogFolder", .Check_LogFolder.CheckState), CheckState)
            .Text_LogFolder.Text = UniGetINI(PolniiPutIniFile, NameSekcii, "TextLogFolder", .Text_LogFolder.Text)
        End With

        With FOknoAutoRep.Tablica
            ' Clearing first makes the loaded rows replace the grid's contents instead of being
            ' appended; iRow then tracks the index of the next row to fill.
            .Rows.Clear()
            Dim NameSekciiFaili As String = "FleList"
            Dim iRow = 0
            ' A missing Count defaults to "0", so no rows are loaded; if the text cannot be
            ' converted, the failing declaration is skipped and CountStroki stays 0.
            Dim CountStroki As Integer = CType(UniGetINI(PolniiPutIniFile, NameSekciiFaili, "Count", "0"), Integer)
            If CountStroki > 0 Then
                For i As Integer = 0 To CountStroki - 1
                    Dim StrokaPeredachi As String = UniGetINI(PolniiPutIniFile, NameSekciiFaili, CStr(i), "")
                    ' A key with no separator is skipped, and that includes a missing key, which
                    ' comes back as "". Because iRow advances only for rows actually added, no
                    ' gaps appear: with Count 3 and key "1" missing, keys "0" and "2" become rows
                    ' 0 and 1.
                    If InStr(1, StrokaPeredachi, ";:;") <> 0 Then
                        .Rows.Add()
                        Dim MasZn
                        MasZn = Split(StrokaPeredachi, ";:;")
                        For iColumn = 0 To .Columns.Count - 1
                            ' A line with fewer fields than the grid has columns leaves the
                            ' trailing cells empty, and fields beyond the last column are ignored.
                            If iColumn <= UBound(MasZn) Then
                                ' Only the column whose index equals StolbecStart is filled with a
                                ' Boolean, so the text "True" becomes True there; every other
                                ' column gets the field as a string. If that field is not Boolean
                                ' text, CBool fails and the cell is left unset.
                                .Item(iColumn, iRow).Value = If(iColumn = StolbecStart, CObj(CBool(MasZn(iColumn))), CStr(MasZn(iColumn)))
                            End If
                        Next
                        iRow = iRow + 1
                    End If
                Next
            End If
        End With

        With FOknoAutoRep.TextTablica
            .Rows.Clear()
            Dim NameSekciiText As String = "TextList"
            Dim iRow = 0
            Dim CountStroki As Integer = CType(UniGetINI(PolniiPutIniFile, NameSekciiText, "Count", "0"), Integer)
            If CountStroki > 0 Then
                For i As Integer = 0 To CountStroki - 1
                    Dim StrokaPeredachi As String = UniGetINI(PolniiPutIniFile, NameSekciiText, CStr(i), "")
                    If InStr(1, StrokaPeredachi, ";:;") <> 0 Then
                        .Rows.Add()
                        Dim MasZn
                        MasZn = Split(StrokaPeredachi, ";:;")
                        For iColumn = 0 To .Columns.Count - 1
                            If iColumn <= UBound(MasZn) Then
                                ' Every column of this grid is filled as a string, and none is
                                ' converted to Boolean.
                                .Item(iColumn, iRow).Value = CStr(MasZn(iColumn))
                            End If
                        Next
                        iRow = iRow + 1
                    End If
                Next
            End If
        End With

        With FOknoAutoRep.TranslatorTablica
            .Rows.Clear()
            Dim NameSekciiTranslator As String = "TranslatorList"
            Dim iRow = 0
            Dim CountStroki As Integer = CType(UniGetINI(PolniiPutIniFile, NameSekciiTranslator, "Count", "0"), Integer)
            If CountStroki > 0 Then
                For i As Integer = 0 To CountStroki - 1
                    Dim StrokaPeredachi As String = UniGetINI(PolniiPutIniFile, NameSekciiTranslator, CStr(i), "")
                    If InStr(1, StrokaPeredachi, ";:;") <> 0 Then
                        .Rows.Add()
                        Dim MasZn
                        ' The row is split by FunctRazbitStrokuTranslator rather than Split; its
                        ' result is indexed with UBound below, so it must be an array.
                        MasZn = FunctRazbitStrokuTranslator(StrokaPeredachi)
                        For iColumn = 0 To .Columns.Count - 1
                            If iColumn <= UBound(MasZn) Then
                                .Item(iColumn, iRow).Value = CStr(MasZn(iColumn))
                            End If
                        Next
                        iRow = iRow + 1
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stores NewLang under section Lang, key Lang, of the file at FilePolniiPutLang, creating that
    ''' file first if it is absent; errors are ignored.
    ''' </summary>
    Public Sub SubIzmenitLang(ByVal NewLang As String)
        On Error Resume Next
        If UnicodeNaitiFail(FilePolniiPutLang) = False Then UnicodeSozdatFile(FilePolniiPutLang)
        UniWriteINI(FilePolniiPutLang, "Lang", "Lang", NewLang)
    End Sub

End Module
