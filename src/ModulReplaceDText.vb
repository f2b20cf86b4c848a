''' <summary>
''' Replaces text in single-line text entities of ThisDrawing using the shared replacement list. It
''' builds a DXF filter from the entity type plus optional layout and layer values, selects matching
''' entities with the given mode, and passes each non-empty string through FunZamenitText, writing
''' it back only when a row matched.
''' </summary>
Module ModulReplaceDText
    Public Sub SubReplaceDText(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String)
        On Error Resume Next
        AddProgressText("Replace in DTEXT...")
        Application.DoEvents()
        ' A set named SS1 left from an earlier call is deleted first so the add below does not
        ' clash with it.
        SubDelSelectionSets("SS1")
        Dim SourceSelSetObj As Object = ThisDrawing.SelectionSets.add("SS1")
        Dim GroupCode(0) As Short     ' Creates an array
        Dim ValueCode(0) As Object
        ' These are DXF group GroupCode. 0 is the entity type, 410 the layout and 8 the layer. Both
        ' arrays grow together so each code stays paired with its value.
        GroupCode(0) = 0
        ValueCode(0) = "TEXT"

        If VkladkaPoisk <> "" Then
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

        SourceSelSetObj.Select(Mode, , , GroupCode, ValueCode)

        ' With no match the routine returns at once; the next call removes the set by name.
        If SourceSelSetObj.Count - 1 = -1 Then Exit Sub
        Dim EstZamena As Boolean
        For Each ItemEntity As Object In SourceSelSetObj
            Dim Entity As Object
            Entity = ItemEntity
            Dim TextString As String
            TextString = Entity.TextString
            EstZamena = False
            If TextString <> "" Then
                TextString = FunZamenitText(TextString, "DText", "", EstZamena)
                ' Writing back only on a match leaves entities without a match unmodified.
                If EstZamena Then
                    Entity.TextString = TextString
                End If
            End If
        Next
        SourceSelSetObj.Delete()
        SourceSelSetObj = Nothing
    End Sub
End Module
