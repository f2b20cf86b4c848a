''' <summary>
''' Finds block references that carry attributes in the current AutoCAD drawing and rewrites their
''' attribute texts through FunZamenitText in its "AttributText" mode. It fills a temporary
''' selection set named "SS1" using a DXF filter that can be narrowed to a layout and a layer.
''' Blocks may be skipped by name, and the loop can be interrupted through PrervatProverka. The
''' form's progress bar tracks the blocks, and the set is deleted at the end so the name can be
''' reused.
''' </summary>
Module ModulReplaceAttributText
    Public Sub SubReplaceAttributText(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String)
        On Error Resume Next
        Dim oForm As FOknoAutoRep = FOknoAutoRep
        AddProgressText("Replace in Attributes Text...")
        Application.DoEvents()
        ' SelectionSets.Add fails when the name already exists, so any leftover "SS1" is removed
        ' first.
        SubDelSelectionSets("SS1")
        Dim objSelectionSet = ThisDrawing.SelectionSets().add("SS1")
        Dim GroupCode(1) As Short
        Dim ValueCode(1) As Object
        GroupCode(0) = 0
        ValueCode(0) = "INSERT"
        ' DXF code 66 with value 1 keeps only inserts whose attributes-follow flag is set.
        GroupCode(1) = 66
        ValueCode(1) = 1
        If VkladkaPoisk <> "" Then
            ' Both arrays grow together so that each group code stays at the same index as its
            ' value.
            ReDim Preserve GroupCode(UBound(GroupCode) + 1)
            ReDim Preserve ValueCode(UBound(ValueCode) + 1)
            GroupCode(UBound(GroupCode)) = 410
            ValueCode(UBound(ValueCode)) = VkladkaPoisk
        End If
        If SpisokSloev <> "" Then
            ReDim Preserve GroupCode(UBound(GroupCode) + 1)
            ReDim Preserve ValueCode(UBound(ValueCode) + 1)
            GroupCode(UBound(GroupCode)) = 8
            ValueCode(UBound(ValueCode)) = SpisokSloev
        End If
        ' Mode is passed straight through as the selection mode, with no points given.
        objSelectionSet.Select(Mode, , , GroupCode, ValueCode)
        If objSelectionSet.Count - 1 = -1 Then Exit Sub
        ' The maximum equals the block count because the bar advances by one for every block,
        ' reaching the maximum after the last one.
        oForm.TextProgress.Maximum = objSelectionSet.Count
        oForm.TextProgress.Value = 0
        oForm.TextProgress.Visible = True
        For Each oEntity As Object In objSelectionSet
            ' Checked once per block; True leaves before this block is changed, and the progress bar
            ' is still hidden below.
            If PrervatProverka() = True Then Exit For
            Dim oNewEntity As Object = oEntity

            ' The bar advances before the name filter, so blocks skipped by name still count
            ' toward the maximum.
            oForm.TextProgress.Value += 1

            If oForm.Check_NameBlock.Checked = True Then
                ' EffectiveName gives the definition name even for dynamic blocks, whose plain
                ' Name can be anonymous.
                Dim nameB As String = oNewEntity.EffectiveName
                If Not ProverkaBlockVSpiske(oForm.Text_NameBlock.Text, nameB) Then Continue For
            End If

            'создаем массивы
            Dim arrAttributes As Object = oNewEntity.GetAttributes
            'Замена "AttributText"
            If UBound(arrAttributes) > -1 Then
                For Iter = 0 To UBound(arrAttributes)
                    Dim OldString As String = arrAttributes(Iter).TextString
                    Dim AttTag As String = arrAttributes(Iter).TagString
                    Dim Zamena As Boolean = False
                    ' The attribute is only rewritten when Zamena is True after this call, so
                    ' unchanged texts are left untouched.
                    Dim NewString As String = FunZamenitText(OldString, "AttributText", AttTag, Zamena)
                    If Zamena = True Then
                        arrAttributes(Iter).TextString = NewString
                    End If
                Next
            End If

            ' Constant attributes are handled in the same way, passing their own tag to
            ' FunZamenitText.
            Dim arrConstantAttributes As Object = oNewEntity.GetConstantAttributes
            If UBound(arrConstantAttributes) > -1 Then
                For Iter = 0 To UBound(arrConstantAttributes)
                    Dim OldString As String = arrConstantAttributes(Iter).TextString
                    Dim AttTag As String = arrConstantAttributes(Iter).TagString
                    Dim Zamena As Boolean = False
                    Dim NewString As String = FunZamenitText(OldString, "AttributText", AttTag, Zamena)
                    If Zamena = True Then
                        arrConstantAttributes(Iter).TextString = NewString
                    End If
                Next
            End If

        Next
        oForm.TextProgress.Visible = False
        ' Deleting the set frees the "SS1" name for the other replace routines.
        objSelectionSet.Delete()
        objSelectionSet = Nothing
        oForm = Nothing
    End Sub
End Module
