''' <summary>
''' Replaces text inside the override strings of dimensions. A selection set named SS1 is filtered
''' by entity type DIMENSION, and also by layout (group code 410) and layer (group code 8) when
''' those arguments are not empty. The set is then filled using Mode. Each dimension with a
''' non-empty TextOverride goes through FunZamenitText, and the override is written back only when
''' that call reports a change. Dimensions with an empty override, which show only their measured
''' value, are left untouched.
''' </summary>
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

            ' Any earlier set named SS1 is removed first, because adding a selection set under a
            ' name already in use fails.
            SubDelSelectionSets("SS1")
            Dim Select1 As Object
            Select1 = ThisDrawing.SelectionSets.add("SS1")
            Dim GroupCode(0) As Short
            Dim ValueCode(0) As Object

            GroupCode(0) = 0
            ValueCode(0) = "DIMENSION"

            If VkladkaPoisk <> "" Then
                ' GroupCode and ValueCode grow together by one slot for each filter, so that index
                ' i of one always matches index i of the other.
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
            'Выборка объектов
            Select1.Select(Mode, , , GroupCode, ValueCode)
            ' With nothing selected the routine ends before the loop and the delete.
            If Select1.Count - 1 = -1 Then Exit Sub
            For Each Entity In Select1
                Tip = Entity
                textnew = Tip.TextOverride
                VnesenaZamena = False
                If textnew <> "" Then
                    textnew = FunZamenitText(textnew, "DimText", "", VnesenaZamena)
                    If VnesenaZamena = True Then Tip.TextOverride = textnew
                End If
            Next
            Select1.Delete()
            Select1 = Nothing
        End With
    End Sub
End Module
