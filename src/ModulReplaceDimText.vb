Module ModulReplaceDimText
    Sub SubReplaceDimText(Mode As Integer, VkladkaPoisk As String, SpisokSloev As String)
        On Error Resume Next
        With FOknoAutoRep
            Dim Entity As Object
            Dim Tip As Object
            Dim textnew As String
            Dim VnesenaZamena As Boolean

            AddProgressText("Replace in DIMENSION TEXT...")
            Application.DoEvents()

            ' An earlier "SS1" is removed first, since adding a duplicate selection set name
            ' fails.
            SubDelSelectionSets("SS1")
            Dim Select1 As Object
            Select1 = ThisDrawing.SelectionSets.add("SS1")
            ' The two arrays are parallel filter pairs. Code 0 is the entity type, 410 the layout
            ' and 8 the layer, and an empty layout or layer string adds no pair.
            Dim GroupCod1(0) As Short
            Dim GroupSear1(0) As Object

            GroupCod1(0) = 0
            GroupSear1(0) = "DIMENSION"

            If VkladkaPoisk <> "" Then
                ReDim Preserve GroupCod1(UBound(GroupCod1) + 1)
                ReDim Preserve GroupSear1(UBound(GroupSear1) + 1)
                GroupCod1(UBound(GroupCod1)) = 410
                GroupSear1(UBound(GroupSear1)) = VkladkaPoisk
            End If
            If SpisokSloev <> "" Then
                ReDim Preserve GroupCod1(UBound(GroupCod1) + 1)
                ReDim Preserve GroupSear1(UBound(GroupSear1) + 1)
                GroupCod1(UBound(GroupCod1)) = 8
                GroupSear1(UBound(GroupSear1)) = SpisokSloev
            End If
            'Выборка объектов
            Select1.Select(Mode, , , GroupCod1, GroupSear1)
            If Select1.Count - 1 = -1 Then Exit Sub
            For Each Entity In Select1
                Tip = Entity
                textnew = Tip.TextOverride
                VnesenaZamena = False
                ' Only override text is processed. An empty override shows the measured value and
                ' is left as it is.
                If textnew <> "" Then
                    textnew = FunZamenitText(textnew, "DimText", "", VnesenaZamena)
                    ' The entity is written only when a replacement actually happened.
                    If VnesenaZamena = True Then Tip.TextOverride = textnew
                End If
            Next
            Select1.Delete()
            Select1 = Nothing
        End With
    End Sub
End Module
