' Gathers the text content of the active CAD drawing into the TranslatorTablica grid of the
' FOknoAutoRep form, one row per text item. SubGetViborTranslator builds layout and layer filters
' from the form, then runs one collector per ticked category: single-line text, multiline text,
' dimension overrides, multileaders, table cells, attributes, and texts inside block definitions.
' Each collector appends records to the shared ListTranslatorTablica array at index ItemObject.
' After each category, SubAddTablica copies those records into grid rows, strips MText formatting
' through TranslatorUnformatText, and tallies the per-type counters. The array and ItemObject are
' reset before each collector, and the sequence stops wherever PrervatProverka returns True.
Imports System.Text.RegularExpressions

Module ModulTranslatorGetStart

    ''' <summary>
    ''' Next free slot in ListTranslatorTablica, and so the number of records collected in the
    ''' current category. It is module-wide so the collectors, SubRasshiritSpisok and SubAddTablica
    ''' all share it. A value of -1 marks a run that ended before collection started.
    ''' </summary>
    Dim ItemObject As Integer = 0

    ''' <summary>
    ''' Holds the records of one category at a time. Slots 0 to ItemObject - 1 are filled; the rest
    ''' are spare capacity.
    ''' </summary>
    Public ListTranslatorTablica() As ParamTranslatorTablica
    ''' <summary>
    ''' Per-type totals for the current run. They are zeroed when collection starts, raised in
    ''' SubAddTablica according to each row's PoiskObject tag, and passed to SubPokazatItog at the
    ''' end.
    ''' </summary>
    Public TrCountDText, TrCountMText, TrCountDimText, TrCountMLeader, TrCountTableText, TrCountAttributText As Integer
    ''' <summary>
    ''' One collected text. Count is its own index in the array, and PoiskObject is a type tag that
    ''' the counters match. PoiskHandle is the entity handle, or for table cells the handle plus row
    ''' and column. PoiskBlock and PoiskTag hold the block name and attribute tag where they apply.
    ''' PoiskTEXT is the raw text with its formatting codes.
    ''' </summary>
    Structure ParamTranslatorTablica
        Dim Count As Integer
        Dim PoiskObject, PoiskHandle, PoiskBlock, PoiskTag, PoiskTEXT As String
    End Structure

    ''' <summary>
    ''' Button handler: collects the active drawing's texts into the grid. Mode 5 takes all, mode 1
    ''' the texts inside a window of two picked points.
    ''' </summary>
    Public Sub SubGetTextTranslator(ByVal Mode As Integer)
        ' With On Error Resume Next, a failing CAD call does not stop the handler; execution
        ' continues with the next line.
        On Error Resume Next
        ' Reset before the run so a stop left over from an earlier run does not cut this one
        ' short.
        PrervatObrabotka = False
        StartCAD(False)
        ' Without a CAD connection nothing is read and the grid keeps its old rows, because
        ' clearing happens later in SubGetViborTranslator.
        If AppCADPodklusen = False Then Exit Sub
        ThisDrawing = AppCAD.ActiveDocument
        ' ItemObject stays -1 when the collection stops before it starts, as on a cancelled pick.
        ItemObject = -1
        SubGetViborTranslator(Mode)
        ' The form is activated and the totals shown only when collection got far enough to set
        ' ItemObject to 0.
        If ItemObject = -1 Then Exit Sub
        SubActivationProgram(FOknoAutoRep)
        SubPokazatItog(TrCountDText, TrCountMText, TrCountDimText, TrCountMLeader, TrCountTableText, TrCountAttributText)
    End Sub

    ''' <summary>
    ''' Builds the filters, clears the grid and counters, and runs the category collectors in a
    ''' fixed order, moving each category's rows to the grid before the next starts. Mode goes to
    ''' SelectionSet.Select as its selection-mode argument, together with the two picked points only
    ''' when it is 1.
    ''' </summary>
    Public Sub SubGetViborTranslator(ByVal Mode As Integer)
        On Error Resume Next

        ' Three coordinates each, as GetPoint and GetCorner return. For modes other than 1 they
        ' stay at zero and are not handed to Select.
        Dim pt1(2) As Double
        Dim pt2(2) As Double
        Dim FormAuto As FOknoAutoRep = FOknoAutoRep

        ' An early stop here leaves ItemObject at -1, so the caller shows nothing.
        If PrervatProverka() Then Exit Sub

        ' Получаем координаты 1ой и 2ой прогрессивной точки для отбора текста методом штатной предварительной выборки

        If Mode = 1 Then
            Dim ZaprosStart As String = vbCrLf & "Enter the start point: "
            Dim ZaprosKonec As String = vbCrLf & "Enter the end point: "

' The labels form retry loops. One specific error code ends the whole collection with ItemObject
' still -1; any other error asks for the same point again.
GoGetStartPoint:
            Err.Clear()
            pt1 = ThisDrawing.Utility.GetPoint(, ZaprosStart)
            If Err.Number = -2147352567 Then
                Err.Clear()
                Exit Sub
            ElseIf Err.Number <> 0 Then
                GoTo GoGetStartPoint
            End If
            ' Repaint handlers that DoEvents runs clear Err, so it comes after the check.
            Application.DoEvents()
            Application.DoEvents()

GoGetEndPoint:
            Err.Clear()
            ' GetCorner draws the rectangle from pt1, so the two points are opposite corners of
            ' the box given to Select.
            pt2 = ThisDrawing.Utility.GetCorner(pt1, ZaprosKonec)
            If Err.Number = -2147352567 Then
                Err.Clear()
                Exit Sub
            ElseIf Err.Number <> 0 Then
                GoTo GoGetEndPoint
            End If
            Application.DoEvents()
            Application.DoEvents()
        End If

        ' Returns focus to the CAD window through its caption after the picks.
        If Mode = 1 Then
            Application.DoEvents()
            Application.DoEvents()
            AppActivate(AppCAD.Caption)
            Application.DoEvents()
            Application.DoEvents()
        End If

        ' For IntelliCAD and ProgeCAD a take-all request goes to Select as 11 instead of 5. Mode 1
        ' is never changed.
        If Mode = 5 Then
            If AppCADMarka = "IntelliCAD" Or AppCADMarka = "ProgeCAD" Then
                Mode = 11
            End If
        End If



        Dim NameLayouts As String = ""
        ' The layout filter is used only when the layouts option is chosen. Otherwise NameLayouts
        ' stays empty and no 410 filter is added.
        If FormAuto.Option_OnlyLayouts.Checked Then NameLayouts = FormAuto.Text_NameLayouts.Text

        ' Layer filter string for group code 8. Names are comma-separated, which the selection
        ' filter reads as alternatives. Left empty, it adds no layer condition, so all layers are
        ' searched.
        Dim SpisokSloev As String = ""


        ' A layer list typed in the form takes precedence over the computed one and is passed
        ' exactly as typed.
        If FormAuto.Check_OnlyLayer.CheckState = CheckState.Checked Then
            SpisokSloev = FormAuto.Text_NameLayers.Text
        Else


            If FormAuto.Check_IgnorSloiZablokir.CheckState = CheckState.Checked Then
                ' Only layers that are unlocked, on and thawed go into the list, so texts on
                ' locked, off or frozen layers are not selected.
                For Each objSloi In ThisDrawing.Layers
                    If objSloi.Lock = False Then
                        If objSloi.LayerOn = True Then
                            If objSloi.Freeze = False Then
                                SpisokSloev = SpisokSloev & "," & objSloi.Name
                            End If
                        End If
                    End If
                Next
                ' Drops the leading comma: layers 0 and Walls build ",0,Walls", which becomes
                ' "0,Walls". If no layer qualifies, the list is empty and no layer filter is
                ' applied at all.
                SpisokSloev = Mid(SpisokSloev, 2)
            End If

        End If

        ' Counters start from zero on each run because SubAddTablica only ever adds to them.
        TrCountDText = 0
        TrCountMText = 0
        TrCountDimText = 0
        TrCountMLeader = 0
        TrCountTableText = 0
        TrCountAttributText = 0
        ItemObject = 0
        ' Rows from an earlier run are removed; SubAddTablica then places new rows starting from
        ' the current row count.
        FormAuto.TranslatorTablica.Rows.Clear()

        ' This re-dimension gives slots 0 to 10000 for one category, grown by SubRasshiritSpisok
        ' when a category has more. Entries from the previous category are discarded, since
        ' SubAddTablica has already moved them to the grid.
        ReDim ListTranslatorTablica(10000)
        ItemObject = 0
        ' Each block below follows the same pattern: reset the array and ItemObject, collect if
        ' the category is ticked, and move records to the grid only when at least one exists,
        ' since SubAddTablica reads the record at ItemObject - 1.
        If FormAuto.Check_OdnoStrokText.Checked Then
            Call SubGetDText(Mode, NameLayouts, SpisokSloev, pt1, pt2)
            If ItemObject > 0 Then Call SubAddTablica()
        End If

        ' Checked between categories, so a stop keeps the rows already added but skips the
        ' remaining categories and the renumbering.
        If PrervatProverka() Then Exit Sub
        ReDim ListTranslatorTablica(10000)
        ItemObject = 0
        If FormAuto.Check_MnogoStrokText.Checked Then
            Call SubGetMText(Mode, NameLayouts, SpisokSloev, pt1, pt2)
            If ItemObject > 0 Then Call SubAddTablica()
        End If

        If PrervatProverka() Then Exit Sub
        ReDim ListTranslatorTablica(10000)
        ItemObject = 0
        If FormAuto.Check_RazmeriText.Checked Then
            Call SubGetDimText(Mode, NameLayouts, SpisokSloev, pt1, pt2)
            If ItemObject > 0 Then Call SubAddTablica()
        End If

        If PrervatProverka() Then Exit Sub
        ReDim ListTranslatorTablica(10000)
        ItemObject = 0
        If FormAuto.Check_VinoskiText.Checked Then
            Call SubGetMLeader(Mode, NameLayouts, SpisokSloev, pt1, pt2)
            If ItemObject > 0 Then Call SubAddTablica()
        End If


        If PrervatProverka() Then Exit Sub
        ReDim ListTranslatorTablica(10000)
        ItemObject = 0
        If FormAuto.Check_TabliciText.Checked Then
            Call SubGetTableText(Mode, NameLayouts, SpisokSloev, pt1, pt2)
            If ItemObject > 0 Then Call SubAddTablica()
        End If

        If PrervatProverka() Then Exit Sub
        ReDim ListTranslatorTablica(10000)
        ItemObject = 0
        If FormAuto.Check_AtributiText.Checked Then
            Call SubGetAttributText(Mode, NameLayouts, SpisokSloev, pt1, pt2)
            If ItemObject > 0 Then Call SubAddTablica()
        End If

        If PrervatProverka() Then Exit Sub
        ReDim ListTranslatorTablica(10000)
        ItemObject = 0
        If FormAuto.Check_VnutriBlock.Checked Then
            ' Block definitions are walked without the picked points, so a window pick does not
            ' limit this category.
            Call SubGetVBlockText(Mode, NameLayouts, SpisokSloev)
            If ItemObject > 0 Then Call SubAddTablica()
        End If

        ' Renumbers the number column once, after every category is in the grid.
        SubPereNumerovatStolbec(FormAuto.TranslatorTablica, FormAuto.TranslatorTablica.Columns("ColumnTranslatorNomer").Index)

        FormAuto = Nothing
    End Sub

    ''' <summary>
    ''' Selects TEXT entities with the shared filters and stores each non-empty TextString with the
    ''' tag AcDbText. SubGetMText, SubGetDimText and SubGetMLeader follow the same steps for other
    ''' entity types.
    ''' </summary>
    Private Sub SubGetDText(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String, ByVal pt1() As Double, ByVal pt2() As Double)
        On Error Resume Next

        Dim FormAuto As FOknoAutoRep = FOknoAutoRep
        AddProgressText("Get in DTEXT...")
        Application.DoEvents()

        ' Removes any set named SS1 left by a previous collector, since SelectionSets.Add fails on
        ' a name already in use.
        Call SubDelSelectionSets("SS1")
        Dim oSelectionSet = ThisDrawing.SelectionSets.add("SS1")

        Dim FilterType(0) As Short
        Dim FilterData(0) As Object
        ' Group code 0 filters by entity type. Each optional condition grows both arrays by one
        ' slot and fills the new last one, so the arrays stay the same length. With a layout and a
        ' layer list, the codes are 0, 410 and 8.
        FilterType(0) = 0
        FilterData(0) = "TEXT"
        ' Code 410 limits the search to the named layout.
        If VkladkaPoisk <> "" Then
            ReDim Preserve FilterType(1 + UBound(FilterType))
            ReDim Preserve FilterData(1 + UBound(FilterData))
            FilterType(UBound(FilterType)) = 410
            FilterData(UBound(FilterData)) = VkladkaPoisk
        End If
        ' Code 8 limits the search to the listed layers.
        If SpisokSloev <> "" Then
            ReDim Preserve FilterType(1 + UBound(FilterType))
            ReDim Preserve FilterData(1 + UBound(FilterData))
            FilterType(UBound(FilterType)) = 8
            FilterData(UBound(FilterData)) = SpisokSloev
        End If

        If Mode = 1 Then
            oSelectionSet.Select(Mode, pt1, pt2, FilterType, FilterData)
        Else
            oSelectionSet.Select(Mode, , , FilterType, FilterData)

        End If

        ' Nothing matched, so this category adds no records and ItemObject stays 0.
        If oSelectionSet.Count - 1 = -1 Then Exit Sub

        ' The progress bar counts selected entities, one step per entity whether or not its text
        ' is kept.
        FormAuto.TranslatorProgress.Maximum = oSelectionSet.Count
        FormAuto.TranslatorProgress.Value = 0
        FormAuto.TranslatorProgress.Visible = True

        For Each oText In oSelectionSet

            FormAuto.TranslatorProgress.Value += 1

            Dim objText As Object = oText

            Dim ObjectTextString As String = objText.TextString
            ' Empty texts are skipped, so an entity without text leaves no gap in the array.
            If ObjectTextString <> "" Then
                Dim ObjectObject As String = "AcDbText"
                Dim ObjectHandle As String = objText.Handle


                ' Count stores the record's own index; SubAddTablica reads the Count of the last
                ' record to know where to stop.
                ListTranslatorTablica(ItemObject).Count = ItemObject
                ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                ListTranslatorTablica(ItemObject).PoiskBlock = ""
                ListTranslatorTablica(ItemObject).PoiskTag = ""
                ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                ItemObject += 1
                ' Called after the increment so the slot the next record writes to already exists.
                SubRasshiritSpisok()
            End If
        Next

        FormAuto.TranslatorProgress.Visible = False

        ' The set is deleted once its entities are read, freeing the name for the next collector.
        oSelectionSet.Delete()
        oSelectionSet = Nothing

        FormAuto = Nothing

    End Sub

    ''' <summary>
    ''' Same flow as SubGetDText for MTEXT. The stored TextString keeps its MText formatting codes;
    ''' they are stripped only in the grid copy made by SubAddTablica.
    ''' </summary>
    Private Sub SubGetMText(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String, ByVal pt1() As Double, ByVal pt2() As Double)
        On Error Resume Next

        Dim FormAuto As FOknoAutoRep = FOknoAutoRep
        AddProgressText("Get in MTEXT...")
        Application.DoEvents()

        Call SubDelSelectionSets("SS1")
        Dim oSelectionSet = ThisDrawing.SelectionSets.add("SS1")

        Dim FilterType(0) As Short
        Dim FilterData(0) As Object

        FilterType(0) = 0
        FilterData(0) = "MTEXT"
        If VkladkaPoisk <> "" Then
            ReDim Preserve FilterType(1 + UBound(FilterType))
            ReDim Preserve FilterData(1 + UBound(FilterData))
            FilterType(UBound(FilterType)) = 410
            FilterData(UBound(FilterData)) = VkladkaPoisk
        End If

        If SpisokSloev <> "" Then
            ReDim Preserve FilterType(1 + UBound(FilterType))
            ReDim Preserve FilterData(1 + UBound(FilterData))
            FilterType(UBound(FilterType)) = 8
            FilterData(UBound(FilterData)) = SpisokSloev
        End If

        If Mode = 1 Then
            oSelectionSet.Select(Mode, pt1, pt2, FilterType, FilterData)
        Else
            oSelectionSet.Select(Mode, , , FilterType, FilterData)
        End If

        If oSelectionSet.Count - 1 = -1 Then Exit Sub

        FormAuto.TranslatorProgress.Maximum = oSelectionSet.Count
        FormAuto.TranslatorProgress.Value = 0
        FormAuto.TranslatorProgress.Visible = True

        For Each oText In oSelectionSet

            FormAuto.TranslatorProgress.Value += 1

            Dim objText As Object = oText

            Dim ObjectTextString As String = objText.TextString
            If ObjectTextString <> "" Then
                Dim ObjectObject As String = "AcDbMText"
                Dim ObjectHandle As String = objText.Handle

                ListTranslatorTablica(ItemObject).Count = ItemObject
                ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                ListTranslatorTablica(ItemObject).PoiskBlock = ""
                ListTranslatorTablica(ItemObject).PoiskTag = ""
                ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                ItemObject += 1
                SubRasshiritSpisok()
            End If
        Next

        FormAuto.TranslatorProgress.Visible = False

        oSelectionSet.Delete()
        oSelectionSet = Nothing

        FormAuto = Nothing

    End Sub

    ''' <summary>
    ''' Same flow for DIMENSION entities, but the text is read from TextOverride.
    ''' </summary>
    Private Sub SubGetDimText(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String, ByVal pt1() As Double, ByVal pt2() As Double)
        On Error Resume Next

        Dim FormAuto As FOknoAutoRep = FOknoAutoRep
        AddProgressText("Get in DIMENSION TEXT...")
        Application.DoEvents()


        Call SubDelSelectionSets("SS1")
        Dim oSelectionSet = ThisDrawing.SelectionSets.add("SS1")

        Dim FilterType(0) As Short
        Dim FilterData(0) As Object

        FilterType(0) = 0
        FilterData(0) = "DIMENSION"
        If VkladkaPoisk <> "" Then
            ReDim Preserve FilterType(1 + UBound(FilterType))
            ReDim Preserve FilterData(1 + UBound(FilterData))
            FilterType(UBound(FilterType)) = 410
            FilterData(UBound(FilterData)) = VkladkaPoisk
        End If

        If SpisokSloev <> "" Then
            ReDim Preserve FilterType(1 + UBound(FilterType))
            ReDim Preserve FilterData(1 + UBound(FilterData))
            FilterType(UBound(FilterType)) = 8
            FilterData(UBound(FilterData)) = SpisokSloev
        End If

        If Mode = 1 Then
            oSelectionSet.Select(Mode, pt1, pt2, FilterType, FilterData)
        Else
            oSelectionSet.Select(Mode, , , FilterType, FilterData)
        End If

        If oSelectionSet.Count - 1 = -1 Then Exit Sub

        FormAuto.TranslatorProgress.Maximum = oSelectionSet.Count
        FormAuto.TranslatorProgress.Value = 0
        FormAuto.TranslatorProgress.Visible = True

        For Each oText In oSelectionSet

            FormAuto.TranslatorProgress.Value += 1

            Dim objText As Object = oText

            ' TextOverride is empty when a dimension shows its measured value, so only dimensions
            ' with overridden text are collected.
            Dim ObjectTextString As String = objText.TextOverride
            If ObjectTextString <> "" Then
                Dim ObjectObject As String = "AcDbDimension"
                Dim ObjectHandle As String = objText.Handle

                ListTranslatorTablica(ItemObject).Count = ItemObject
                ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                ListTranslatorTablica(ItemObject).PoiskBlock = ""
                ListTranslatorTablica(ItemObject).PoiskTag = ""
                ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                ItemObject += 1
                SubRasshiritSpisok()
            End If
        Next

        FormAuto.TranslatorProgress.Visible = False

        oSelectionSet.Delete()
        oSelectionSet = Nothing

        FormAuto = Nothing

    End Sub
    ''' <summary>
    ''' Same flow for MULTILEADER entities, reading the leader's TextString.
    ''' </summary>
    Private Sub SubGetMLeader(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String, ByVal pt1() As Double, ByVal pt2() As Double)
        On Error Resume Next

        Dim FormAuto As FOknoAutoRep = FOknoAutoRep
        AddProgressText("Get in MLeader...")
        Application.DoEvents()


        Call SubDelSelectionSets("SS1")
        Dim oSelectionSet = ThisDrawing.SelectionSets.add("SS1")

        Dim FilterType(0) As Short
        Dim FilterData(0) As Object

        FilterType(0) = 0
        FilterData(0) = "MULTILEADER"
        If VkladkaPoisk <> "" Then
            ReDim Preserve FilterType(1 + UBound(FilterType))
            ReDim Preserve FilterData(1 + UBound(FilterData))
            FilterType(UBound(FilterType)) = 410
            FilterData(UBound(FilterData)) = VkladkaPoisk
        End If

        If SpisokSloev <> "" Then
            ReDim Preserve FilterType(1 + UBound(FilterType))
            ReDim Preserve FilterData(1 + UBound(FilterData))
            FilterType(UBound(FilterType)) = 8
            FilterData(UBound(FilterData)) = SpisokSloev
        End If

        If Mode = 1 Then
            oSelectionSet.Select(Mode, pt1, pt2, FilterType, FilterData)
        Else
            oSelectionSet.Select(Mode, , , FilterType, FilterData)
        End If

        If oSelectionSet.Count - 1 = -1 Then Exit Sub

        FormAuto.TranslatorProgress.Maximum = oSelectionSet.Count
        FormAuto.TranslatorProgress.Value = 0
        FormAuto.TranslatorProgress.Visible = True

        For Each oText In oSelectionSet

            FormAuto.TranslatorProgress.Value += 1

            Dim objText As Object = oText

            Dim ObjectTextString As String = objText.TextString
            If ObjectTextString <> "" Then
                Dim ObjectObject As String = "AcDbMLeader"
                Dim ObjectHandle As String = objText.Handle

                ListTranslatorTablica(ItemObject).Count = ItemObject
                ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                ListTranslatorTablica(ItemObject).PoiskBlock = ""
                ListTranslatorTablica(ItemObject).PoiskTag = ""
                ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                ItemObject += 1
                SubRasshiritSpisok()
            End If
        Next

        FormAuto.TranslatorProgress.Visible = False

        oSelectionSet.Delete()
        oSelectionSet = Nothing

        FormAuto = Nothing

    End Sub

    ''' <summary>
    ''' Collects every non-empty cell of each selected table as its own record, encoding the cell
    ''' position in the handle.
    ''' </summary>
    Private Sub SubGetTableText(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String, ByVal pt1() As Double, ByVal pt2() As Double)
        On Error Resume Next

        Dim FormAuto As FOknoAutoRep = FOknoAutoRep
        AddProgressText("Get in Table TEXT...")
        Application.DoEvents()


        Call SubDelSelectionSets("SS1")
        Dim oSelectionSet = ThisDrawing.SelectionSets.add("SS1")

        Dim FilterType(0) As Short
        Dim FilterData(0) As Object

        FilterType(0) = 0
        FilterData(0) = "ACAD_TABLE"
        If VkladkaPoisk <> "" Then
            ReDim Preserve FilterType(1 + UBound(FilterType))
            ReDim Preserve FilterData(1 + UBound(FilterData))
            FilterType(UBound(FilterType)) = 410
            FilterData(UBound(FilterData)) = VkladkaPoisk
        End If

        If SpisokSloev <> "" Then
            ReDim Preserve FilterType(1 + UBound(FilterType))
            ReDim Preserve FilterData(1 + UBound(FilterData))
            FilterType(UBound(FilterType)) = 8
            FilterData(UBound(FilterData)) = SpisokSloev
        End If

        If Mode = 1 Then
            oSelectionSet.Select(Mode, pt1, pt2, FilterType, FilterData)
        Else
            oSelectionSet.Select(Mode, , , FilterType, FilterData)
        End If

        If oSelectionSet.Count - 1 = -1 Then Exit Sub

        ' Under nanoCAD the application window state is set to 2 while tables are read and back to
        ' 3 afterwards.
        If AppCADMarka = "nanoCAD" Then ThisDrawing.Application.WindowState = 2

        For Each oText In oSelectionSet

            Dim objText As Object = oText

            ' Under AutoCAD, table regeneration is switched off while the cells are read and
            ' switched back on after each table.
            If AppCADMarka = "AutoCAD" Then
                objText.RegenerateTableSuppressed = True
            End If

            Dim tableRowCount As Integer = objText.Rows

            Dim tableColumnCount As Integer = objText.Columns
            Dim TableHandle As String = objText.Handle

            ' Here the progress bar restarts for each table and counts its rows rather than the
            ' selected entities.
            FormAuto.TranslatorProgress.Maximum = tableRowCount
            FormAuto.TranslatorProgress.Value = 0
            FormAuto.TranslatorProgress.Visible = True

            For y As Integer = 0 To tableRowCount - 1

                FormAuto.TranslatorProgress.Value += 1

                For x As Integer = 0 To tableColumnCount - 1

                    Dim ObjectTextString As String = objText.GetText(y, x)
                    If ObjectTextString <> "" Then

                        Dim ObjectObject As String = "AcDbTable"
                        ' Handle, row and column are joined by ";:;". A table with handle 2A and
                        ' text in row 1, column 3 gives "2A;:;1;:;3". Rows and columns count from
                        ' 0.
                        Dim ObjectHandle As String = TableHandle & ";:;" & CStr(y) & ";:;" & CStr(x)

                        ListTranslatorTablica(ItemObject).Count = ItemObject
                        ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                        ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                        ListTranslatorTablica(ItemObject).PoiskBlock = ""
                        ListTranslatorTablica(ItemObject).PoiskTag = ""
                        ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                        ItemObject += 1
                        SubRasshiritSpisok()
                    End If

                Next
            Next

            If AppCADMarka = "AutoCAD" Then
                objText.RegenerateTableSuppressed = False
            End If


        Next

        FormAuto.TranslatorProgress.Visible = False

        oSelectionSet.Delete()
        oSelectionSet = Nothing
        If AppCADMarka = "nanoCAD" Then ThisDrawing.Application.WindowState = 3

        FormAuto = Nothing

    End Sub

    ''' <summary>
    ''' Selects block references that carry attributes and stores every attribute, variable and
    ''' constant, together with the block name and tag.
    ''' </summary>
    Private Sub SubGetAttributText(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String, ByVal pt1() As Double, ByVal pt2() As Double)
        On Error Resume Next

        Dim FormAuto As FOknoAutoRep = FOknoAutoRep
        AddProgressText("Get in Attributes Text...")
        Application.DoEvents()


        Call SubDelSelectionSets("SS1")
        Dim oSelectionSet = ThisDrawing.SelectionSets.add("SS1")

        Dim FilterType(1) As Short
        Dim FilterData(1) As Object

        FilterType(0) = 0
        FilterData(0) = "INSERT"
        ' Code 66 set to 1 keeps only inserts that have attributes following them.
        FilterType(1) = 66
        FilterData(1) = 1

        If VkladkaPoisk <> "" Then
            ReDim Preserve FilterType(1 + UBound(FilterType))
            ReDim Preserve FilterData(1 + UBound(FilterData))
            FilterType(UBound(FilterType)) = 410
            FilterData(UBound(FilterData)) = VkladkaPoisk
        End If
        If SpisokSloev <> "" Then
            ReDim Preserve FilterType(1 + UBound(FilterType))
            ReDim Preserve FilterData(1 + UBound(FilterData))
            FilterType(UBound(FilterType)) = 8
            FilterData(UBound(FilterData)) = SpisokSloev
        End If

        If Mode = 1 Then
            oSelectionSet.Select(Mode, pt1, pt2, FilterType, FilterData)
        Else
            oSelectionSet.Select(Mode, , , FilterType, FilterData)
        End If

        If oSelectionSet.Count - 1 = -1 Then Exit Sub

        FormAuto.TranslatorProgress.Maximum = oSelectionSet.Count
        FormAuto.TranslatorProgress.Value = 0
        FormAuto.TranslatorProgress.Visible = True

        For Each oText In oSelectionSet

            ' Checked for each insert, so a stop ends this loop midway rather than after the whole
            ' selection.
            If PrervatProverka() Then Exit Sub
            Dim objText As Object = oText

            ' EffectiveName gives a dynamic block's definition name rather than its anonymous
            ' name, so the block-name filter matches the name the user sees.
            Dim NameBlock As String = objText.EffectiveName

            FormAuto.TranslatorProgress.Value += 1

            If FormAuto.Check_NameBlock.Checked Then
                ' With the block-name option on, inserts whose name ProverkaBlockVSpiske rejects
                ' are skipped without any record.
                If Not ProverkaBlockVSpiske(FormAuto.Text_NameBlock.Text, NameBlock) Then Continue For
            End If

            Dim attribValues = objText.GetAttributes

            ' An upper bound of -1 means the array is empty, so the loop is skipped.
            If UBound(attribValues, 1) > -1 Then
                For i As Integer = 0 To UBound(attribValues, 1)

                    ' Empty attribute values are kept here, and SubAddTablica writes them as empty
                    ' cells.
                    Dim ObjectTextString As String = attribValues(i).TextString
                    Dim ObjectTag As String = attribValues(i).TagString

                    Dim ObjectObject As String = "AcDbAttribut"
                    Dim ObjectHandle As String = attribValues(i).Handle


                    ListTranslatorTablica(ItemObject).Count = ItemObject
                    ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                    ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                    ListTranslatorTablica(ItemObject).PoiskBlock = NameBlock
                    ListTranslatorTablica(ItemObject).PoiskTag = ObjectTag
                    ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                    ItemObject += 1
                    SubRasshiritSpisok()

                Next
            End If

            ' Constant attributes are not returned by GetAttributes, so they come from a separate
            ' call and are tagged the same way.
            Dim attribValuesConstant = objText.GetConstantAttributes

            If UBound(attribValuesConstant, 1) > -1 Then
                For i As Integer = 0 To UBound(attribValuesConstant, 1)

                    Dim ObjectTextString As String = attribValuesConstant(i).TextString
                    Dim ObjectTag As String = attribValuesConstant(i).TagString

                    Dim ObjectObject As String = "AcDbAttribut"
                    Dim ObjectHandle As String = attribValuesConstant(i).Handle

                    ListTranslatorTablica(ItemObject).Count = ItemObject
                    ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                    ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                    ListTranslatorTablica(ItemObject).PoiskBlock = NameBlock
                    ListTranslatorTablica(ItemObject).PoiskTag = ObjectTag
                    ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                    ItemObject += 1
                    SubRasshiritSpisok()

                Next
            End If

        Next

        FormAuto.TranslatorProgress.Visible = False

        oSelectionSet.Delete()
        oSelectionSet = Nothing

        FormAuto = Nothing

    End Sub
    ''' <summary>
    ''' Walks every block definition and hands each one that passes the block-name filter to
    ''' SubGetVnutriBloka.
    ''' </summary>
    Private Sub SubGetVBlockText(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String)
        On Error Resume Next

        Dim FormAuto As FOknoAutoRep = FOknoAutoRep
        AddProgressText("Get in Block TEXT...")
        Application.DoEvents()

        For Each objBlockVnutri In ThisDrawing.Blocks

            Dim NameBlock As String = objBlockVnutri.name

            ' Names beginning with * are skipped; these include the model space, paper space and
            ' anonymous blocks.
            If Left(NameBlock, 1) = "*" Then Continue For

            If FormAuto.Check_NameBlock.Checked Then
                ' A block definition has a Name and no EffectiveName.
                If Not ProverkaBlockVSpiske(FormAuto.Text_NameBlock.Text, NameBlock) Then Continue For
            End If

            Call SubGetVnutriBloka(objBlockVnutri, NameBlock)
        Next

        FormAuto = Nothing
    End Sub

    ''' <summary>
    ''' Reads the entities of one block definition and stores the texts of each category ticked in
    ''' the form. ObjectName picks the branch, and NameBlock is recorded on every record.
    ''' </summary>
    Private Sub SubGetVnutriBloka(ByVal objBlockVnutri As Object, ByVal NameBlock As String)
        On Error Resume Next

        Dim FormAuto As FOknoAutoRep = FOknoAutoRep

        ' The progress bar restarts for each block and counts its entities.
        FormAuto.TranslatorProgress.Maximum = objBlockVnutri.Count
        FormAuto.TranslatorProgress.Value = 0
        FormAuto.TranslatorProgress.Visible = True

        For Each objVnutri In objBlockVnutri

            If PrervatProverka() Then Exit Sub

            FormAuto.TranslatorProgress.Value += 1

            ' ObjectName decides the branch; entities of any other type are passed over.
            Dim objVnutriName = objVnutri.ObjectName

            If objVnutriName = "AcDbText" Then
                If FormAuto.Check_OdnoStrokText.Checked Then
                    AddProgressText("Get in Block - DTEXT...")
                    Dim ObjectTextString As String = objVnutri.TextString
                    If ObjectTextString <> "" Then

                        ' For single-line text, multiline text and multileaders, the ObjectName
                        ' itself is the tag, matching the strings SubAddTablica counts.
                        Dim ObjectObject As String = objVnutriName
                        Dim ObjectHandle As String = objVnutri.Handle

                        ListTranslatorTablica(ItemObject).Count = ItemObject
                        ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                        ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                        ListTranslatorTablica(ItemObject).PoiskBlock = NameBlock
                        ListTranslatorTablica(ItemObject).PoiskTag = ""
                        ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                        ItemObject += 1
                        SubRasshiritSpisok()
                    End If
                End If
            End If

            If objVnutriName = "AcDbMText" Then
                If FormAuto.Check_MnogoStrokText.Checked Then
                    AddProgressText("Get in Block - MTEXT...")
                    Dim ObjectTextString As String = objVnutri.TextString
                    If ObjectTextString <> "" Then

                        Dim ObjectObject As String = objVnutriName
                        Dim ObjectHandle As String = objVnutri.Handle

                        ListTranslatorTablica(ItemObject).Count = ItemObject
                        ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                        ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                        ListTranslatorTablica(ItemObject).PoiskBlock = NameBlock
                        ListTranslatorTablica(ItemObject).PoiskTag = ""
                        ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                        ItemObject += 1
                        SubRasshiritSpisok()
                    End If
                End If
            End If

            ' The five dimension class names are all stored as AcDbDimension so they add to the
            ' one dimension counter. As in SubGetDimText, only an overridden text is taken.
            If objVnutriName = "AcDbRotatedDimension" Or objVnutriName = "AcDbAlignedDimension" Or objVnutriName = "AcDbDiametricDimension" Or objVnutriName = "AcDb2LineAngularDimension" Or objVnutriName = "AcDbRadialDimension" Then

                If FormAuto.Check_RazmeriText.Checked Then
                    Dim ObjectTextString As String = objVnutri.TextOverride
                    AddProgressText("Get in Block - DIMENSION TEXT...")
                    If ObjectTextString <> "" Then

                        Dim ObjectObject As String = "AcDbDimension"
                        Dim ObjectHandle As String = objVnutri.Handle

                        ListTranslatorTablica(ItemObject).Count = ItemObject
                        ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                        ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                        ListTranslatorTablica(ItemObject).PoiskBlock = NameBlock
                        ListTranslatorTablica(ItemObject).PoiskTag = ""
                        ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                        ItemObject += 1
                        SubRasshiritSpisok()
                    End If
                End If

            End If


            If objVnutriName = "AcDbMLeader" Then

                If FormAuto.Check_VinoskiText.Checked Then

                    AddProgressText("Get in Block - MLeader...")
                    Dim ObjectTextString As String = objVnutri.TextString
                    If ObjectTextString <> "" Then

                        Dim ObjectObject As String = objVnutriName
                        Dim ObjectHandle As String = objVnutri.Handle

                        ListTranslatorTablica(ItemObject).Count = ItemObject
                        ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                        ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                        ListTranslatorTablica(ItemObject).PoiskBlock = NameBlock
                        ListTranslatorTablica(ItemObject).PoiskTag = ""
                        ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                        ItemObject += 1
                        SubRasshiritSpisok()
                    End If
                End If
            End If

            ' Tables inside blocks use the same handle;:;row;:;column encoding as SubGetTableText,
            ' without per-row progress.
            If objVnutriName = "AcDbTable" Then

                If FormAuto.Check_TabliciText.Checked Then


                    AddProgressText("Get in Block - Table TEXT...")
                    If AppCADMarka = "AutoCAD" Then
                        objVnutri.RegenerateTableSuppressed = True
                    End If

                    Dim tableRowCount As Integer = objVnutri.Rows

                    Dim tableColumnCount As Integer = objVnutri.Columns
                    Dim TableHandle As String = objVnutri.Handle

                    For y As Integer = 0 To tableRowCount - 1
                        For x As Integer = 0 To tableColumnCount - 1

                            Dim ObjectTextString As String = objVnutri.GetText(y, x)
                            If ObjectTextString <> "" Then

                                Dim ObjectObject As String = "AcDbTable"
                                Dim ObjectHandle As String = TableHandle & ";:;" & CStr(y) & ";:;" & CStr(x)

                                ListTranslatorTablica(ItemObject).Count = ItemObject
                                ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                                ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                                ListTranslatorTablica(ItemObject).PoiskBlock = NameBlock
                                ListTranslatorTablica(ItemObject).PoiskTag = ""
                                ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                                ItemObject += 1
                                SubRasshiritSpisok()
                            End If

                        Next
                    Next
                    If AppCADMarka = "AutoCAD" Then
                        objVnutri.RegenerateTableSuppressed = False
                    End If
                End If
            End If


            ' Nested block references contribute their attributes, but NameBlock here is the name
            ' of the containing definition, not of the nested insert.
            If objVnutriName = "AcDbBlockReference" Then

                If FormAuto.Check_AtributiText.Checked Then
                    ' HasAttributes guards the calls below, so references without attributes add
                    ' nothing.
                    Dim EstAtributy = objVnutri.HasAttributes
                    If EstAtributy = True Then

                        AddProgressText("Get in Block - Attributes Text...")

                        Dim attribValues = objVnutri.GetAttributes

                        If UBound(attribValues, 1) > -1 Then
                            For i As Integer = 0 To UBound(attribValues, 1)

                                Dim ObjectTextString As String = attribValues(i).TextString
                                Dim ObjectTag As String = attribValues(i).TagString

                                ' Unlike SubGetAttributText, this branch skips empty attribute
                                ' values.
                                If ObjectTextString <> "" Then

                                    Dim ObjectObject As String = "AcDbAttribut"
                                    Dim ObjectHandle As String = attribValues(i).Handle

                                    ListTranslatorTablica(ItemObject).Count = ItemObject
                                    ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                                    ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                                    ListTranslatorTablica(ItemObject).PoiskBlock = NameBlock
                                    ListTranslatorTablica(ItemObject).PoiskTag = ObjectTag
                                    ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                                    ItemObject += 1
                                    SubRasshiritSpisok()

                                End If
                            Next
                        End If

                        Dim attribValuesConstant = objVnutri.GetConstantAttributes

                        If UBound(attribValuesConstant, 1) > -1 Then
                            For i As Integer = 0 To UBound(attribValuesConstant, 1)

                                Dim ObjectTextString As String = attribValuesConstant(i).TextString
                                Dim ObjectTag As String = attribValuesConstant(i).TagString

                                If ObjectTextString <> "" Then

                                    Dim ObjectObject As String = "AcDbAttribut"
                                    Dim ObjectHandle As String = attribValuesConstant(i).Handle

                                    ListTranslatorTablica(ItemObject).Count = ItemObject
                                    ListTranslatorTablica(ItemObject).PoiskObject = ObjectObject
                                    ListTranslatorTablica(ItemObject).PoiskHandle = ObjectHandle
                                    ListTranslatorTablica(ItemObject).PoiskBlock = NameBlock
                                    ListTranslatorTablica(ItemObject).PoiskTag = ObjectTag
                                    ListTranslatorTablica(ItemObject).PoiskTEXT = ObjectTextString
                                    ItemObject += 1
                                    SubRasshiritSpisok()

                                End If

                            Next
                        End If
                    End If
                End If

            End If

        Next

        ' The bar is reset and hidden after each block, so the next block's progress starts empty.
        FormAuto.TranslatorProgress.Value = 0
        FormAuto.TranslatorProgress.Visible = False

        FormAuto = Nothing

    End Sub

    ''' <summary>
    ''' Doubles ListTranslatorTablica once ItemObject has passed its last slot, so a category with
    ''' more texts than the 10001 slots it starts with loses none.
    ''' </summary>
    Private Sub SubRasshiritSpisok()
        ' Example: after the 10001st record, ItemObject is 10001, past the upper bound of 10000,
        ' so the array is redimensioned to 20002 while keeping the stored records.
        If ItemObject > UBound(ListTranslatorTablica) Then ReDim Preserve ListTranslatorTablica(2 * ItemObject)
    End Sub

    ''' <summary>
    ''' Copies records 0 to ItemObject - 1 into new grid rows after any existing ones. Each row
    ''' shows a formatting-free copy of the text, and each record raises its type counter.
    ''' </summary>
    Private Sub SubAddTablica()
        On Error Resume Next

        Dim FormAuto As FOknoAutoRep = FOknoAutoRep


        ' On a stop, this category's records are not moved to the grid.
        If PrervatProverka() Then Exit Sub

        ' New rows follow those added by earlier categories, so RowItem is the index that the next
        ' Rows.Add creates.
        Dim RowItem As Integer = FormAuto.TranslatorTablica.Rows.Count

        FormAuto.TranslatorProgress.Maximum = ListTranslatorTablica(ItemObject - 1).Count
        FormAuto.TranslatorProgress.Value = 0
        FormAuto.TranslatorProgress.Visible = True

        With FormAuto
            ' The bound is the Count of the last record, which equals ItemObject - 1 because every
            ' collector stores the index in Count. So records 0 to ItemObject - 1 are copied.
            For i As Integer = 0 To ListTranslatorTablica(ItemObject - 1).Count
                .TranslatorProgress.Value += 1

                Dim ObjectObject As String = ListTranslatorTablica(i).PoiskObject
                Dim ObjectHandle As String = ListTranslatorTablica(i).PoiskHandle
                Dim ObjectBlock As String = ListTranslatorTablica(i).PoiskBlock
                Dim ObjectTag As String = ListTranslatorTablica(i).PoiskTag
                Dim ObjectTextString As String = ListTranslatorTablica(i).PoiskTEXT

                Dim ObjectTextOutString As String
                ' Only non-empty text goes through the unformatting.
                If ObjectTextString = "" Then
                    ObjectTextOutString = ""
                Else
                    ObjectTextOutString = TranslatorUnformatText(ObjectTextString)
                End If

                .TranslatorTablica.Rows.Add()
                .TranslatorTablica.Item("ColumnTranslatorObject", RowItem).Value = ObjectObject
                .TranslatorTablica.Item("ColumnTranslatorHandle", RowItem).Value = ObjectHandle
                .TranslatorTablica.Item("ColumnTranslatorBlock", RowItem).Value = ObjectBlock
                .TranslatorTablica.Item("ColumnTranslatorTag", RowItem).Value = ObjectTag
                .TranslatorTablica.Item("ColumnTranslatorTEXT", RowItem).Value = ObjectTextOutString

                ' Every collector stores one of these six tags, so each row raises exactly one
                ' counter.
                If ObjectObject = "AcDbText" Then TrCountDText += 1
                If ObjectObject = "AcDbMText" Then TrCountMText += 1
                If ObjectObject = "AcDbDimension" Then TrCountDimText += 1
                If ObjectObject = "AcDbMLeader" Then TrCountMLeader += 1
                If ObjectObject = "AcDbTable" Then TrCountTableText += 1
                If ObjectObject = "AcDbAttribut" Then TrCountAttributText += 1

                RowItem += 1
            Next
        End With

        FormAuto.TranslatorProgress.Visible = False

        FormAuto = Nothing

    End Sub

    ''' <summary>
    ''' Turns MText content into plain text for display. Escaped characters are hidden behind
    ''' placeholders, paragraph breaks become CRLF, formatting codes and grouping braces are
    ''' removed, stacked text becomes a/b, and the placeholders turn back into literal characters.
    ''' Example: "{\C1;Red}\PA\S1#2;" gives "Red", a line break, then "A1/2".
    ''' </summary>
    Private Function TranslatorUnformatText(ByVal PoiskTextString As String) As String
        On Error Resume Next

        Dim ResultTextString As String = PoiskTextString

        ' Escaped backslashes and braces are swapped for placeholders first, so later steps
        ' neither read them as codes nor strip them. Backslashes go first, so in \\{ the brace
        ' stays a grouping brace.
        ResultTextString = Replace(ResultTextString, "\\", "@~")
        ResultTextString = Replace(ResultTextString, "\{", "`~")
        ResultTextString = Replace(ResultTextString, "\}", "~`")

        ' Paragraph breaks \P become CRLF. Running this after the backslash swap keeps an escaped
        ' backslash followed by P as plain text.
        ResultTextString = UnReplace(vbCrLf, "\\P", ResultTextString)

        ' Removes the \A, \C, \c, \F, \f, \H, \L, \l, \O, \o, \p, \Q, \T and \W codes, the ones
        ' with an argument together with it up to the closing ";"; \L, \l, \O and \o take none,
        ' so a ";" after them is text. This must run before the stacking step, so a font argument
        ' such as "Arial|b0;" is not mistaken for stacked text.
        ResultTextString = UnReplace("$1", "\\(\\[ACcFfHLlOopQTW])|\\[ACcFfHpQTW][^\\;]*;|\\[ACcFfHLlOopQTW]", ResultTextString)

        ' Stacked text \S with /, # or ^ as the separator becomes a/b, keeping the character
        ' before it: A\S1#2; gives A1/2.
        ResultTextString = UnReplace("$1$2/$3", "([^\\])\\S([^;]*)[/#\^]([^;]*);", ResultTextString)

        ' Removes closing grouping braces; an escaped \} was already turned into a placeholder and
        ' survives.
        ResultTextString = UnReplace("$1$2", "\\(\\S)|[\\](})|}", ResultTextString)

        ' Removes opening grouping braces the same way.
        ResultTextString = UnReplace("$1", "[\\]({)|{", ResultTextString)

        ' Any code letter or brace still present at this point gets an extra backslash in front,
        ' because the replacement is a literal backslash followed by the captured text.
        ResultTextString = UnReplace("\$1$2$3", "(\\[ACcFfHLlOoPpQSTW])|({)|(})", ResultTextString)

        ' The placeholders become literal characters: an escaped backslash shows as one backslash,
        ' and escaped braces as plain braces.
        ResultTextString = Replace(ResultTextString, "@~", "\")
        ResultTextString = Replace(ResultTextString, "`~", "{")
        ResultTextString = Replace(ResultTextString, "~`", "}")

        Return ResultTextString
    End Function

    ''' <summary>
    ''' Regex replacement with arguments in the order replacement, pattern, input. The pattern is
    ''' compiled on each call with default options, so matching is case-sensitive.
    ''' </summary>
    Private Function UnReplace(ByVal Newstr As String, ByVal Pat As String, ByVal SString As String) As String
        On Error Resume Next

        Dim Replacer As New Regex(Pat)
        Return Replacer.Replace(SString, Newstr)
    End Function

End Module
