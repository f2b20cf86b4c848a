Module ModulReplaceTableText
	Public Sub SubReplaceTableText(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String)
		On Error Resume Next
		Dim Forma As FOknoAutoRep = FOknoAutoRep
		AddProgressText("Replace in Table TEXT...")
		Application.DoEvents()
		'Delete Set Exact
		ModulAPICAD.SubDelSelectionSets("SS1")
		Dim SSSearchE As Object = ThisDrawing.SelectionSets.add("SS1")
		'Filters
		Dim FltTypRazm(0) As Short, FltDataRazm(0) As Object
		FltTypRazm(0) = 0 : FltDataRazm(0) = "ACAD_TABLE"
		If VkladkaPoisk <> "" Then
			ReDim Preserve FltTypRazm(UBound(FltTypRazm) + 1)
			ReDim Preserve FltDataRazm(UBound(FltDataRazm) + 1)
			FltTypRazm(UBound(FltTypRazm)) = 410 : FltDataRazm(UBound(FltDataRazm)) = VkladkaPoisk
		End If
		If SpisokSloev <> "" Then
			ReDim Preserve FltTypRazm(UBound(FltTypRazm) + 1)
			ReDim Preserve FltDataRazm(UBound(FltDataRazm) + 1)
			FltTypRazm(UBound(FltTypRazm)) = 8 : FltDataRazm(UBound(FltDataRazm)) = SpisokSloev
		End If
		SSSearchE.Select(Mode, , , FltTypRazm, FltDataRazm)
		Dim CheckZamena As Boolean
		' When no tables are found, it returns before the nanoCAD window state is changed.
		If (SSSearchE.Count - 1) = -1 Then Exit Sub
		'To Nano
		If AppCADMarka = "nanoCAD" Then ThisDrawing.Application.WindowState = 2
		'Replace
		For Each CADDimension In SSSearchE
			Dim OneCADDimension As Object = CADDimension
			If AppCADMarka = "AutoCAD" Then OneCADDimension.RegenerateTableSuppressed = True
			Dim TableRows As Integer = OneCADDimension.Rows
			Dim TableColumns As Integer = OneCADDimension.Columns
			Dim ColumnIndex As Integer
			For r As Integer = 0 To TableRows - 1
				For ColumnIndex = 0 To TableColumns - 1
					Dim strTOldText As String = OneCADDimension.GetText(r, ColumnIndex)
					CheckZamena = False
					If strTOldText <> "" Then
						strTOldText = FunZamenitText(strTOldText, "TableText", "", CheckZamena)
						If CheckZamena Then OneCADDimension.SetText(r, ColumnIndex, strTOldText)
					End If
				Next ColumnIndex
			Next r
			If AppCADMarka = "AutoCAD" Then OneCADDimension.RegenerateTableSuppressed = False
		Next CADDimension
		'To AutoCAD
		SSSearchE.Delete()
		SSSearchE = Nothing
		If AppCADMarka = "nanoCAD" Then ThisDrawing.Application.WindowState = 3
		Forma = Nothing
	End Sub
End Module
