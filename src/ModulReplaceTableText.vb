''' <summary>
''' Finds table entities in the drawing and rewrites their cell text through FunZamenitText. A
''' selection set named SS1 is filtered to ACAD_TABLE, and optionally to a layout (group code 410)
''' and a layer list (group code 8). Each cell of each table is then visited, and only changed text
''' is written back. On AutoCAD, table regeneration is paused during the edits, and on nanoCAD the
''' window state is switched around the loop.
''' </summary>
Module ModulReplaceTableText
	Public Sub SubReplaceTableText(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String)
		' Any failing call is skipped rather than stopping the replacement.
		On Error Resume Next
		AddProgressText("Replace in Table TEXT...")
		Application.DoEvents()
		'Delete Set Exact
		ModulAPICAD.SubDelSelectionSets("SS1")
		Dim SSSearchE As Object = ThisDrawing.SelectionSets.add("SS1")
		'Filters
		Dim FltTyp(0) As Short, FltData(0) As Object
		FltTyp(0) = 0 : FltData(0) = "ACAD_TABLE"
		If VkladkaPoisk <> "" Then
			' The filter arrays grow in step, so with both arguments set they end as codes {0,
			' 410, 8} with matching values.
			ReDim Preserve FltTyp(UBound(FltTyp) + 1)
			ReDim Preserve FltData(UBound(FltData) + 1)
			FltTyp(UBound(FltTyp)) = 410 : FltData(UBound(FltData)) = VkladkaPoisk
		End If
		If SpisokSloev <> "" Then
			ReDim Preserve FltTyp(UBound(FltTyp) + 1)
			ReDim Preserve FltData(UBound(FltData) + 1)
			FltTyp(UBound(FltTyp)) = 8 : FltData(UBound(FltData)) = SpisokSloev
		End If
		SSSearchE.Select(Mode, , , FltTyp, FltData)
		Dim CheckZamena As Boolean
		' When no tables are found, it returns before the nanoCAD window state is changed.
		If (SSSearchE.Count - 1) = -1 Then Exit Sub
		'To Nano
		If AppCADMarka = "nanoCAD" Then ThisDrawing.Application.WindowState = 2
		'Replace
		For Each CADTable In SSSearchE
			Dim OneCADTable As Object = CADTable
			If AppCADMarka = "AutoCAD" Then OneCADTable.RegenerateTableSuppressed = True
			Dim TableRows As Integer = OneCADTable.Rows
			Dim TableColumns As Integer = OneCADTable.Columns
			Dim ColumnIndex As Integer
			For r As Integer = 0 To TableRows - 1
				For ColumnIndex = 0 To TableColumns - 1
					Dim strTOldText As String = OneCADTable.GetText(r, ColumnIndex)
					' The flag is reset for each cell, so one cell's change cannot trigger a write
					' to the next.
					CheckZamena = False
					If strTOldText <> "" Then
						strTOldText = FunZamenitText(strTOldText, "TableText", "", CheckZamena)
						' Only text that FunZamenitText reports as changed is written back.
						If CheckZamena Then OneCADTable.SetText(r, ColumnIndex, strTOldText)
					End If
				Next ColumnIndex
			Next r
			If AppCADMarka = "AutoCAD" Then OneCADTable.RegenerateTableSuppressed = False
		Next CADTable
		'To AutoCAD
		SSSearchE.Delete()
		SSSearchE = Nothing
		If AppCADMarka = "nanoCAD" Then ThisDrawing.Application.WindowState = 3
	End Sub
End Module
