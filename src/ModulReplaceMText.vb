''' <summary>
''' Collects the MTEXT entities of the active drawing, optionally limited to one layout and to the
''' given layers, and passes each non-empty text to FunZamenitText, writing it back only when that
''' call reports a replacement. The SS1 selection set is removed and created anew on each run.
''' </summary>
Module ModulReplaceMText

    Public Sub SubReplaceMText(Mode As Integer, VkladkaPoisk As String, SpisokSloev As String)
        On Error Resume Next

        FOknoAutoRepModul.AddProgressText("Replace in MTEXT...")
        Application.DoEvents()

        SubDelSelectionSets("SS1")

        Dim SS1 As Object = ThisDrawing.SelectionSets.add("SS1")

        ' Filter codes and values go in parallel arrays grown together: DXF group code 0 picks the
        ' entity type, 410 the layout and 8 the layer, each added only when its argument is
        ' non-empty.
        Dim FType(0) As Short, FData(0) As Object
        FType(0) = 0 : FData(0) = "MTEXT"

        If VkladkaPoisk <> "" Then
            ReDim Preserve FType(UBound(FType) + 1)
            ReDim Preserve FData(UBound(FData) + 1)

            FType(UBound(FType)) = 410
            FData(UBound(FData)) = VkladkaPoisk
        End If

        If SpisokSloev <> "" Then
            ReDim Preserve FType(UBound(FType) + 1)
            ReDim Preserve FData(UBound(FData) + 1)

            FType(UBound(FType)) = 8
            FData(UBound(FData)) = SpisokSloev
        End If

        SS1.Select(Mode, , , FType, FData)

        If SS1.Count - 1 = -1 Then Exit Sub

        Dim ss1ent As Object
        Dim Ent As Object
        For Each ss1ent In SS1
            Ent = ss1ent
            Dim TextString As String
            TextString = Ent.TextString
            Dim EstZamena As Boolean
            EstZamena = False
            If TextString <> "" Then
                TextString = FunZamenitText(TextString, "MText", "", EstZamena)
                If EstZamena = True Then Ent.TextString = TextString
            End If
        Next

        SS1.Delete()
        SS1 = Nothing
    End Sub

End Module
