''' <summary>
''' Replaces text in multileaders, using the same "SS1" selection approach with optional layout and
''' layer filters. Each multileader's TextString goes through FunZamenitText in "MLeaderText" mode
''' with an empty tag and is written back only when a change is reported. There is no progress bar,
''' no interruption check and no block-name filter.
''' </summary>
Module ModulReplaceMLeader
    Public Sub SubReplaceMLeader(ByVal Mode As Integer, ByVal VkladkaPoisk As String, ByVal SpisokSloev As String)
        On Error Resume Next
        AddProgressText("Replace in MLeader...")
        Application.DoEvents()
        SubDelSelectionSets("SS1")
        Dim objSelectionSet = ThisDrawing.SelectionSets().add("SS1")
        ' Only the entity type is fixed here, so the arrays start with a single slot and optional
        ' codes are appended after it.
        Dim GroupCode(0) As Short
        Dim ValueCode(0) As Object
        GroupCode(0) = 0
        ValueCode(0) = "MULTILEADER"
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
        objSelectionSet.Select(Mode, , , GroupCode, ValueCode)
        If objSelectionSet.Count - 1 = -1 Then Exit Sub
        For Each oEntity As Object In objSelectionSet
            Dim oNewEntity As Object = oEntity

            'Замена "MLeaderText"
            Dim OldString As String = oNewEntity.TextString
            Dim Zamena As Boolean = False
            ' Multileaders with empty text are skipped without calling FunZamenitText.
            If OldString <> "" Then
                Dim NewString As String = FunZamenitText(OldString, "MLeaderText", "", Zamena)
                If Zamena = True Then
                    oNewEntity.TextString = NewString
                End If
            End If

        Next
        ' Removing the set lets the next routine create "SS1" again.
        objSelectionSet.Delete()
        objSelectionSet = Nothing
    End Sub
End Module
