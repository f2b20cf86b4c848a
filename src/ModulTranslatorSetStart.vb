''' <summary>
''' Writes the translated texts from the translator grid back into the active drawing, matching each
''' object by handle. The button handler connects to the CAD application, then SubSetStart resets
''' the six per-type counters and walks the grid rows, passing each row's object type, handle and
''' text to SubVpisat. SubVpisat finds the object, sets its text and counts each successful write.
''' The counters are module-level state that SubPokazatItog reads afterwards for the summary.
''' PrervatProverka is checked before each row and each write, after PrervatObrabotka is cleared at
''' the start.
''' </summary>
Module ModulTranslatorSetStart
    ''' <summary>
    ''' Button handler: writes the grid's texts back into the active drawing by handle.
    ''' </summary>
    Sub SubSetTextTranslator()
        On Error Resume Next
        PrervatObrabotka = False
        StartCAD(False)
        ' Nothing is written without a connected CAD application; ThisDrawing must be set before
        ' SubSetStart, since SubVpisat resolves handles through it.
        If AppCADPodklusen = False Then Exit Sub
        ThisDrawing = AppCAD.ActiveDocument
        SubSetStart()
        ' Redraws the drawing so the edited texts are shown.
        ThisDrawing.SendCommand("_REDRAW" & vbCr)
        SubActivationProgram(FOknoAutoRep)
        SubPokazatItog(TrCountDText, TrCountMText, TrCountDimText, TrCountMLeader, TrCountTableText, TrCountAttributText)
    End Sub

    Sub SubSetStart()
        On Error Resume Next


        Dim PoiskObject, PoiskHandle, PoiskTEXT As String


        Dim Form As FOknoAutoRep = FOknoAutoRep

        ' The counters are reset so that the totals cover only this run.
        TrCountDText = 0
        TrCountMText = 0
        TrCountDimText = 0
        TrCountMLeader = 0
        TrCountTableText = 0
        TrCountAttributText = 0

        If Form.TranslatorTablica.Rows.Count = 0 Then Exit Sub

        ' i is the last row index, e.g. five rows give i = 4 and u runs from 0 to 4.
        Dim i As Integer = Form.TranslatorTablica.RowCount - 1

        Form.TranslatorProgress.Maximum = i
        Form.TranslatorProgress.Value = 0
        Form.TranslatorProgress.Visible = True

        ListTextTablica = New ParamTextTablica(i) {}

        For u As Integer = 0 To i

            If PrervatProverka() Then Exit Sub

            Form.TranslatorProgress.Value += 1

            ' The columns are read by their names, so reordering the grid columns does not matter
            ' here.
            PoiskObject = Form.TranslatorTablica("ColumnTranslatorObject", u).Value
            PoiskHandle = Form.TranslatorTablica("ColumnTranslatorHandle", u).Value
            PoiskTEXT = Form.TranslatorTablica("ColumnTranslatorTEXT", u).Value

            SubVpisat(PoiskObject, PoiskHandle, PoiskTEXT)

        Next
        Form.TranslatorProgress.Visible = False

        Form = Nothing

    End Sub

    Private Sub SubVpisat(ByVal PoiskObject As String, ByVal PoiskHandle As String, ByVal PoiskTEXT As String)
        On Error Resume Next

        If PrervatProverka() Then Exit Sub

        Dim Obj

        ' Each counter grows only when nothing failed since here, so a handle that is gone from
        ' the drawing is not counted as an edit.
        Err.Clear()
        ' Table rows carry a composite handle, which is resolved in the table branch below.
        If PoiskObject <> "AcDbTable" Then Obj = ThisDrawing.HandleToObject(PoiskHandle)


        'AcDbText
        If PoiskObject = "AcDbText" Then
            Obj.TextString = PoiskTEXT
            If Err.Number = 0 Then TrCountDText += 1
        End If

        'AcDbMText
        If PoiskObject = "AcDbMText" Then
            Obj.TextString = PoiskTEXT
            If Err.Number = 0 Then TrCountMText += 1
        End If

        'AcDbDimension
        If PoiskObject = "AcDbDimension" Then
            ' Dimensions take the new text as an override instead of a text string.
            Obj.TextOverride = PoiskTEXT
            If Err.Number = 0 Then TrCountDimText += 1
        End If

        'AcDbMLeader
        If PoiskObject = "AcDbMLeader" Then
            Obj.TextString = PoiskTEXT
            If Err.Number = 0 Then TrCountMLeader += 1
        End If

        'AcDbTable
        If PoiskObject = "AcDbTable" Then

            Dim ListParam As Object, TableHandle As String, Row, Col As Integer

            ' For example, "2F1;:;3;:;0" gives table handle 2F1, row 3 and column 0.
            ListParam = Split(PoiskHandle, ";:;")

            'List(0) - TableHandle
            'List(1) - Row
            'List(2) - Col
            TableHandle = ListParam(0)
            Row = ListParam(1)
            Col = ListParam(2)

            Obj = ThisDrawing.HandleToObject(TableHandle)
            Obj.SetText(Row, Col, PoiskTEXT)
            If Err.Number = 0 Then TrCountTableText += 1
        End If

        'AcDbAttribut
        If PoiskObject = "AcDbAttribut" Then
            Obj.TextString = PoiskTEXT
            If Err.Number = 0 Then TrCountAttributText += 1
        End If

    End Sub

End Module
