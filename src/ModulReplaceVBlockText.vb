''' <summary>
''' Runs text find-and-replace over the contents of block definitions in the current drawing.
''' SubReplaceVBlockText walks ThisDrawing.Blocks and skips names that begin with "*". When the name
''' filter is on, it also skips names that ProverkaBlockVSpiske rejects, then hands each remaining
''' definition to SubVnutriBloka. That routine switches on each entity's ObjectName and, for each
''' type whose checkbox on the shared FOknoAutoRep form is ticked, passes its text to FunZamenitText
''' with a type label. It writes the text back only when the returned flag is True. Both routines
''' use On Error Resume Next, so a failing call skips that statement and processing goes on.
''' </summary>
Module ModulReplaceVBlockText
	Public Sub SubReplaceVBlockText(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String)
		On Error Resume Next
		Dim Forma As FOknoAutoRep = FOknoAutoRep
		AddProgressText("Replace in Block TEXT...")
		' DoEvents lets the form repaint the progress message before the loop over all blocks
		' starts.
		Application.DoEvents()
		'Перебираем все блоки
		For Each CADBlock In ThisDrawing.Blocks
			' Definitions whose name starts with "*" are left out of the replacement entirely.
			If Left(CADBlock.name, 1) <> "*" Then
				'Проверка имени блока
				If Forma.Check_NameBlock.Checked Then
					' A block definition has a Name and no EffectiveName.
					If Not ProverkaBlockVSpiske(Forma.Text_NameBlock.Text, CADBlock.Name) Then Continue For
				End If
				SubVnutriBloka(CADBlock)
			End If
		Next CADBlock
		Forma = Nothing
	End Sub

	Private Sub SubVnutriBloka(objBlockVnutri As Object)
		On Error Resume Next
		Dim Forma As FOknoAutoRep = FOknoAutoRep
		' The bar counts the entities of this one block, so it restarts from zero for every
		' definition.
		Forma.TextProgress.Maximum = objBlockVnutri.Count
		Forma.TextProgress.Value = 0
		Forma.TextProgress.Visible = True
		'Перебираем содержание блока
		For Each CADEnt In objBlockVnutri
			' Checked once per entity so a stop request takes effect inside a large block; the
			' progress bar is still hidden below.
			If PrervatProverka() Then Exit For
			Forma.TextProgress.Value += 1
			' Entities of any type not listed below are passed over untouched.
			Select Case CADEnt.ObjectName
				Case "AcDbText"
					'DTEXT
					If Forma.Check_OdnoStrokText.Checked Then
						AddProgressText("Replace in Block - DTEXT...")
						Dim strDOldText As String = CADEnt.TextString
						' The flag starts False and empty text is never sent, so an unchanged or
						' empty string is not written back.
						Dim CheckDZamena As Boolean = False
						If strDOldText <> "" Then
							strDOldText = FunZamenitText(strDOldText, "DText", "", CheckDZamena)
							If CheckDZamena Then
								CADEnt.TextString = strDOldText
							End If
						End If
					End If
				Case "AcDbMText"
					'MTEXT
					If Forma.Check_MnogoStrokText.Checked Then
						AddProgressText("Replace in Block - MTEXT...")
						Dim strMOldText As String = CADEnt.TextString
						Dim CheckMZamena As Boolean = False
						If strMOldText <> "" Then
							strMOldText = FunZamenitText(strMOldText, "MText", "", CheckMZamena)
							If CheckMZamena Then
								CADEnt.TextString = strMOldText
							End If
						End If
					End If
				Case "AcDbRotatedDimension", "AcDbAlignedDimension", "AcDbDiametricDimension", "AcDb2LineAngularDimension", "AcDbRadialDimension"
					'DIMENSION
					If Forma.Check_RazmeriText.Checked Then
						' TextOverride is read rather than the measured value, so a dimension with
						' no override (empty string) is left alone.
						Dim strROldText As String = CADEnt.TextOverride
						AddProgressText("Replace in Block - DIMENSION TEXT...")
						Dim CheckZamena As Boolean = False
						If strROldText <> "" Then
							strROldText = FunZamenitText(strROldText, "DimText", "", CheckZamena)
							If CheckZamena Then
								CADEnt.TextOverride = strROldText
								' Update refreshes the dimension so the changed override is shown.
								CADEnt.Update()
							End If
						End If
					End If
				Case "AcDbMLeader"
					'MULTILEADER
					If Forma.Check_VinoskiText.Checked Then
						AddProgressText("Replace in Block - MLeader...")
						Dim ML_OldText As String = CADEnt.TextString
						Dim CheckMLZamena As Boolean = False
						If ML_OldText <> "" Then
							ML_OldText = FunZamenitText(ML_OldText, "MLeaderText", "", CheckMLZamena)
							If CheckMLZamena Then
								CADEnt.TextString = ML_OldText
							End If
						End If
					End If
				Case "AcDbTable"
					'TABLE
					If Forma.Check_TabliciText.Checked Then
						AddProgressText("Replace in Block - Table TEXT...")
						' Only when AppCADMarka is "AutoCAD" is regeneration suppressed while
						' cells are edited; it is switched back on after the cell loop.
						If AppCADMarka = "AutoCAD" Then
							CADEnt.RegenerateTableSuppressed = True
						End If
						Dim TableRows As Integer = CADEnt.Rows
						Dim TableColumns As Integer = CADEnt.Columns
						Dim ColumnIndex As Integer
						' Cells are visited row by row; a 2-row, 3-column table calls GetText six
						' times, from (0,0) through (1,2).
						For r As Integer = 0 To TableRows - 1
							For ColumnIndex = 0 To TableColumns - 1
								Dim strTOldText As String = CADEnt.GetText(r, ColumnIndex)
								Dim CheckTZamena As Boolean = False
								If strTOldText <> "" Then
									strTOldText = FunZamenitText(strTOldText, "TableText", "", CheckTZamena)
									If CheckTZamena Then
										CADEnt.SetText(r, ColumnIndex, strTOldText)
									End If
								End If
							Next ColumnIndex
						Next r
						If AppCADMarka = "AutoCAD" Then
							CADEnt.RegenerateTableSuppressed = False
						End If
					End If
				Case "AcDbBlockReference"
					'ATRIBUTES
					If Forma.Check_AtributiText.Checked Then
						If CADEnt.HasAttributes = True Then
							AddProgressText("Replace in Block - Attributes Text...")
							Dim myAttributes As Object = CADEnt.GetAttributes
							' An empty attribute array has UBound -1, so no attribute is visited.
							If UBound(myAttributes) > -1 Then
								For i As Integer = 0 To UBound(myAttributes)
									Dim strAOldText As String = myAttributes(i).TextString
									Dim ATtag As String = myAttributes(i).TagString
									Dim CheckAZamena As Boolean = False
									' The attribute's tag goes in the third argument, which every
									' other entity type leaves empty.
									strAOldText = FunZamenitText(strAOldText, "AttributText", ATtag, CheckAZamena)
									If CheckAZamena Then
										myAttributes(i).TextString = strAOldText
									End If
								Next i
							End If
							' Constant attributes are not returned by GetAttributes, so they are
							' fetched and handled separately.
							Dim myConstantAttrib As Object = CADEnt.GetConstantAttributes
							If UBound(myConstantAttrib) > -1 Then
								For i As Integer = 0 To UBound(myConstantAttrib)
									Dim strAOldText As String = myConstantAttrib(i).TextString
									Dim strAOldTag As String = myConstantAttrib(i).TagString
									Dim CheckConstAZamena As Boolean = False
									If strAOldText <> "" Then
										strAOldText = FunZamenitText(strAOldText, "AttributText", strAOldTag, CheckConstAZamena)
										If CheckConstAZamena Then
											myConstantAttrib(i).TextString = strAOldText
										End If
									End If
								Next i
							End If
						End If
					End If
			End Select
		Next CADEnt
		' The bar is reset and hidden so the next block's pass starts from zero.
		Forma.TextProgress.Value = 0
		Forma.TextProgress.Visible = False
		Forma = Nothing
	End Sub
End Module
