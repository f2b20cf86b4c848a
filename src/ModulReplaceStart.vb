''' <summary>
''' Drives a batch text replacement over the drawings listed in the form's file grid.
''' SubReplaceStart loads the search and replace rows once into ListTextTablica. For each file it
''' then opens the drawing into ThisDrawing, runs SubViborReplace, saves to the path from
''' FunctGetDocFullName, and can close and log it. SubViborReplace copies the match options into
''' module fields and calls the per-entity-type routines, which route their strings through
''' FunZamenitText. FunZamenitText applies the rows in order and raises the per-type counters, which
''' are reset for each drawing.
''' </summary>
Module ModulReplaceStart
    Private Declare Sub Sleep Lib "Kernel32" (ByVal dwMilliseconds As Integer)
    ''' <summary>
    ''' Filled by SubGetListTextTablica; every element carries the last index in Count, and
    ''' FunZamenitText reads it from element 0 as its loop bound.
    ''' </summary>
    Public ListTextTablica() As ParamTextTablica
    ''' <summary>
    ''' Per-drawing tallies, raised once for each entity and each row that matches it, and reset in
    ''' SubViborReplace.
    ''' </summary>
    Public CountDText, CountMText, CountDimText, CountMLeader, CountTableText, CountAttributText As Integer
    ''' <summary>
    ''' Set from the form in SubViborReplace and passed to ReplaceText for each row.
    ''' </summary>
    Private UseRegex, UseSlovoCeloe, UseRegistr As Boolean
    Structure ParamTextTablica
        Dim Count As Integer
        Dim PoiskTEXT, ZamenaTEXT, AtributTAG As String
    End Structure
    ''' <summary>
    ''' When True, FunZamenitText stops after the first row that matches a string.
    ''' </summary>
    Public OptionOdinStroka As Boolean
    ''' <summary>
    ''' Processes every row of the file grid in order. On Error Resume Next means a failed open,
    ''' replace or save does not stop the loop; a row whose file did not open is skipped, and only a
    ''' row whose drawing was saved is marked done below.
    ''' </summary>
    Public Sub SubReplaceStart(ByVal SaveAsVersia As Integer, ByVal SaveAsDWGorDXF As String)
        On Error Resume Next
        Dim EstPapkaLog As Boolean
        Dim NameFileLog As String = ""
        Dim NameFile, PutFileTecyshii As String
        Dim PoslednyaStroka As Integer
        Dim FileSoxr As String = ""
        Dim Forma As FOknoAutoRep = FOknoAutoRep

        ' Loaded once per batch, so edits to the text grid during the run do not reach later
        ' files.
        Call SubGetListTextTablica()

        If Forma.Check_LogFolder.Checked Then
            NameFileLog = FunctGetNameFileLog(EstPapkaLog)
        End If

        PoslednyaStroka = FOknoAutoRep.Tablica.RowCount - 1
        Forma.FileProgress.Minimum = 0
        FOknoAutoRep.FileProgress.Maximum = PoslednyaStroka
        For i As Integer = 0 To PoslednyaStroka
            FOknoAutoRep.FileProgress.Value = i + 1
            If PrervatProverka() Then Exit For
            ' Rows already marked in StolbecStart are skipped only when this option is set. Rows
            ' are marked after a successful save, so a rerun continues with the rest.
            If Forma.Option_RunOnlyNoCheckFiles.Checked Then
                If FOknoAutoRep.Tablica.Item(StolbecStart, i).Value = True Then
                    Continue For
                End If
            End If
            FOknoAutoRep.Tablica.CurrentCell = FOknoAutoRep.Tablica.Rows(i).Cells(StolbecName) ' чтобы прокручивалось
            NameFile = FOknoAutoRep.Tablica.Item(StolbecName, i).Value
            PutFileTecyshii = FOknoAutoRep.Tablica.Item(StolbecFullPut, i).Value
            AddProgressText("Open File ...")
            Application.DoEvents()
            Application.DoEvents()
            ' All replace routines work on ThisDrawing, so it must point at the file just opened;
            ' when the open fails, the row is skipped and no other drawing is saved under its path.
            ThisDrawing = Nothing
            ThisDrawing = AppCAD.Application.Documents.Open(PutFileTecyshii)
            If ThisDrawing Is Nothing Then Continue For

            Call SubViborReplace()
            Sleep(500)
            ' Пауза перед закрытием файла из настроек, чтобы можно было остановить процесс.
            If FOknoAutoRep.Check_StopCloseFile.Checked Then
                MsgBox(FOknoAutoRep.MSGStopAfterClose.Text, vbInformation + vbSystemModal, NamePrograma)
            End If
            ' FileSoxr keeps the last computed path after the loop, and the folder-opening step
            ' below selects it.
            FileSoxr = FunctGetDocFullName(NameFile, PutFileTecyshii, SaveAsDWGorDXF)
            AddProgressText("Save File ...")
            ' Clearing first makes Err.Number reflect only the save, since On Error Resume Next
            ' keeps earlier errors.
            Err.Clear()
            ThisDrawing.Saveas(FileSoxr, SaveAsVersia)
            Dim Sohranen As Boolean = (Err.Number = 0)

            If Forma.Check_ClosePosleStart.Checked Then
                AddProgressText("Close File ...")
                ' False discards changes on close; the drawing has already been written by SaveAs.
                ThisDrawing.Close(False)
            End If
            ' A drawing that was not saved stays unmarked, so a rerun of unmarked files tries it again.
            If Sohranen Then FOknoAutoRep.Tablica.Item(StolbecStart, i).Value = True
            If Forma.Check_LogFolder.Checked Then
                SubSaveLogStroka(NameFileLog, i)
            End If
            If PrervatProverka() Then
                Exit For
            End If
        Next

        If FOknoAutoRep.Check_OpenFolderPosleRun.Checked Then
            ' Explorer's /select switch opens the folder with the last computed save path
            ' highlighted.
            System.Diagnostics.Process.Start("explorer", "/select, " & FileSoxr)
        End If
        FOknoAutoRep.FileProgress.Value = 0
        AddProgressText("Ok")
        Forma = Nothing
    End Sub
    Public Sub SubGetListTextTablica()
        On Error Resume Next
        Dim Forma As FOknoAutoRep = FOknoAutoRep
        ' An empty table leaves one entry whose Count of -1 applies no row, not the previous run's list.
        ReDim ListTextTablica(0)
        ListTextTablica(0).Count = -1
        If Forma.TextTablica.Rows.Count = 0 Then Exit Sub
        Dim Count As Integer = Forma.TextTablica.RowCount - 1
        ' RowCount - 1 is the last index, so three rows give indices 0 to 2 and a Count of 2 in
        ' each element.
        ReDim ListTextTablica(Count)
        For i As Integer = 0 To Count
            ListTextTablica(i).Count = Count
            ListTextTablica(i).PoiskTEXT = Forma.TextTablica.Item("TextColumnShto", i).Value
            ListTextTablica(i).ZamenaTEXT = Forma.TextTablica.Item("TextColumnShem", i).Value
            ListTextTablica(i).AtributTAG = Forma.TextTablica.Item("TextColumnAtribut", i).Value
        Next
        Forma = Nothing
    End Sub
    Public Sub SubViborReplace()
        On Error Resume Next
        Dim Forma As FOknoAutoRep = FOknoAutoRep

        If PrervatProverka() Then Exit Sub
        ' Mode 11 replaces 5 for IntelliCAD and ProgeCAD; the chosen value is passed to every
        ' replace routine as the selection mode.
        Dim RezhimVibora As Integer = 5
        If AppCADMarka = "IntelliCAD" Or AppCADMarka = "ProgeCAD" Then RezhimVibora = 11
        Dim NameLayouts As String = ""
        If Forma.Option_OnlyLayouts.Checked Then NameLayouts = Forma.Text_NameLayouts.Text
        UseRegex = Forma.Check_UseRegex.Checked
        UseSlovoCeloe = Forma.Check_SlovoCeloe.Checked
        UseRegistr = Forma.Check_UchitivatRegistr.Checked

        Dim SloiLayer As String = ""
        ' An explicit layer list wins; otherwise, with the ignore option, the list is built from
        ' layers that are unlocked, on and thawed.
        If Forma.Check_OnlyLayer.CheckState = CheckState.Checked Then
            SloiLayer = Forma.Text_NameLayers.Text
        Else
            If Forma.Check_IgnorSloiZablokir.CheckState = CheckState.Checked Then
                For Each SloiItem As Object In ThisDrawing.Layers
                    If SloiItem.Lock = False Then
                        If SloiItem.LayerOn = True Then
                            If SloiItem.Freeze = False Then
                                SloiLayer = SloiLayer & "," & SloiItem.Name
                            End If
                        End If
                    End If
                Next
                ' Each name was prefixed with a comma, so Mid from position 2 drops the first one:
                ' layers 0 and A give ",0,A", then "0,A". If no layer qualifies, the result is
                ' empty, and SubReplaceDText then adds no layer filter.
                SloiLayer = Mid(SloiLayer, 2)
            End If
        End If
        ' The counters start at zero for each drawing because this routine runs once per opened
        ' file.
        CountDText = 0
        CountMText = 0
        CountDimText = 0
        CountMLeader = 0
        CountTableText = 0
        CountAttributText = 0
        If Forma.Option_OdinStroka.Checked Then
            OptionOdinStroka = True
        Else
            OptionOdinStroka = False
        End If

        ' A stop request is checked between entity types, so it takes effect after the current
        ' type finishes.
        If Forma.Check_OdnoStrokText.Checked Then Call SubReplaceDText(RezhimVibora, NameLayouts, SloiLayer)
        If PrervatProverka() Then Exit Sub
        If Forma.Check_MnogoStrokText.Checked Then Call SubReplaceMText(RezhimVibora, NameLayouts, SloiLayer)
        If PrervatProverka() Then Exit Sub
        If Forma.Check_RazmeriText.Checked Then Call SubReplaceDimText(RezhimVibora, NameLayouts, SloiLayer)
        If PrervatProverka() Then Exit Sub
        If Forma.Check_VinoskiText.Checked Then Call SubReplaceMLeader(RezhimVibora, NameLayouts, SloiLayer)
        If PrervatProverka() Then Exit Sub
        If Forma.Check_TabliciText.Checked Then Call SubReplaceTableText(RezhimVibora, NameLayouts, SloiLayer)
        If PrervatProverka() Then Exit Sub
        If Forma.Check_AtributiText.Checked Then Call SubReplaceAttributText(RezhimVibora, NameLayouts, SloiLayer)
        If PrervatProverka() Then Exit Sub
        If Forma.Check_VnutriBlock.Checked Then Call SubReplaceVBlockText(RezhimVibora, NameLayouts, SloiLayer)
        Forma = Nothing
    End Sub
    Public Function FunZamenitText(ByVal TextString As String, ByVal ShoZamena As String, ByVal AtributTAG As String, ByRef EstZamena As Boolean)
        On Error Resume Next
        Dim OtvetTextString As String = TextString
        Dim PoiskTEXT, ZamenaTEXT, AtributTAGStroki As String
        Dim BilaZamena As Boolean = False
        ' A Count of -1 from an empty grid makes the loop run zero times, and the text is returned
        ' unchanged.
        Dim Count As Integer = ListTextTablica(0).Count
        For i As Integer = 0 To Count
            ' EstZamena is reset for each row to detect that row's match. BilaZamena remembers any
            ' earlier match, so a later row without a match cannot hide it.
            EstZamena = False
            PoiskTEXT = ListTextTablica(i).PoiskTEXT
            ZamenaTEXT = ListTextTablica(i).ZamenaTEXT
            AtributTAGStroki = ListTextTablica(i).AtributTAG
            ' For attributes, a row with a tag applies only to attributes with that exact tag, and
            ' a row without a tag applies to all of them. Other types ignore the tag column.
            If ShoZamena = "AttributText" Then
                If AtributTAGStroki <> "" Then
                    If AtributTAGStroki = AtributTAG Then
                        OtvetTextString = ReplaceText(EstZamena, TextString, PoiskTEXT, ZamenaTEXT, UseRegex, UseSlovoCeloe, UseRegistr)
                    End If
                Else
                    OtvetTextString = ReplaceText(EstZamena, TextString, PoiskTEXT, ZamenaTEXT, UseRegex, UseSlovoCeloe, UseRegistr)
                End If
            Else
                OtvetTextString = ReplaceText(EstZamena, TextString, PoiskTEXT, ZamenaTEXT, UseRegex, UseSlovoCeloe, UseRegistr)
            End If
            If EstZamena Then
                If ShoZamena = "DText" Then CountDText = CountDText + 1
                If ShoZamena = "MText" Then CountMText = CountMText + 1
                If ShoZamena = "DimText" Then CountDimText = CountDimText + 1
                If ShoZamena = "MLeaderText" Then CountMLeader = CountMLeader + 1
                If ShoZamena = "TableText" Then CountTableText = CountTableText + 1
                If ShoZamena = "AttributText" Then CountAttributText = CountAttributText + 1
                If OptionOdinStroka Then Return OtvetTextString
                ' Feeding the result into the next row chains the rows: with rows A to B and then
                ' B to C, row 1 works on the output of row 0, unless OptionOdinStroka has already
                ' returned it.
                TextString = OtvetTextString
                BilaZamena = True
            End If
        Next
        If BilaZamena Then EstZamena = True
        Return OtvetTextString
    End Function
    Public Function FunctGetDocFullName(ByVal NameFile As String, ByVal PolniiPutFail As String, ByVal DWGDXF As String)
        On Error Resume Next
        Dim PapkaIshodnogoFaila As String = System.IO.Path.GetDirectoryName(PolniiPutFail)
        Dim NameFileWithoutExtension As String = System.IO.Path.GetFileNameWithoutExtension(NameFile)
        Dim Forma As FOknoAutoRep = FOknoAutoRep
        Dim PutFileTecyshii As String = PapkaIshodnogoFaila

        ' Select Case True takes the first checked option in the order listed; if none is checked,
        ' the source folder is used.
        Select Case True
            Case Forma.Option_SaveRadomSFailom.Checked
                PutFileTecyshii = PapkaIshodnogoFaila

            Case Forma.Option_SaveVPapku.Checked
                Dim PutPapka As String = Forma.Text_PutPapkaSaveVPapku.Text
                ' A missing target folder is created before the name is chosen in it.
                If Not UnicodeNaitiPapku(PutPapka) Then UnicodeSozdatFolder(PutPapka)
                PutFileTecyshii = PutPapka
            Case Forma.Option_SaveNewPapkaSave.Checked
                Dim NameNewPapka As String = Forma.Text_NameNewPapkaSave.Text
                PutFileTecyshii = PapkaIshodnogoFaila & "\" & NameNewPapka
                If Not UnicodeNaitiPapku(PutFileTecyshii) Then UnicodeSozdatFolder(PutFileTecyshii)

            Case Forma.Option_SaveZamenitFile.Checked
                AddProgressText("Save .bak file ...")
                Application.DoEvents()
                Application.DoEvents()
                ' The backup is named after the original with " - reserve.dwg" and is copied
                ' beside it before the caller's save overwrites the source.
                If FOknoNastrProgramm.Check_CreateReservFile.Checked Then
                    Dim PutReservFile As String = PapkaIshodnogoFaila & "\" & NameFileWithoutExtension & " - reserve.dwg"
                    UnicodeCopyFile(PolniiPutFail, PutReservFile)
                End If
                ' Returning the original path here skips ProverkaEstFileToNomer, so the save
                ' replaces the source file.
                Return PolniiPutFail
        End Select

        ' The folder, the base name and the DWG or DXF choice go to ProverkaEstFileToNomer, which
        ' returns the full save path.
        Return ProverkaEstFileToNomer(PutFileTecyshii, NameFileWithoutExtension, DWGDXF)
    End Function

End Module
