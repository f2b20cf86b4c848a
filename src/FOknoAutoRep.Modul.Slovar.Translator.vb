''' <summary>
''' Loads and saves the TranslatorTablica grid as *.ttor files in INI form. Section List stores
''' Count and the keys 0 to Count-1, and each key holds a row's cells joined with ";:;". Saving
''' writes cell values as they are, so a cell that already contains ";:;" adds parts to its line.
''' Loading therefore splits each line with FunctRazbitStrokuTranslator, which joins those parts
''' again, rather than with a plain Split. The dialog helpers return "" on cancel, and both public
''' routines stop there.
''' </summary>
Module FOknoAutoRepModulSpisokTranslator
    Public Sub SubOpenSpisokTranslator()
        On Error Resume Next
        Dim PutFile As String = FunctionDialogOpenFailTranslator()
        If PutFile = "" Then Exit Sub
        Dim DataList As System.Windows.Forms.DataGridView = FOknoAutoRep.TranslatorTablica
        Dim NameSekcii As String = "List"
        Dim CountStroka As Integer
        Dim Stroka As Integer = 0
        ' The stored text is converted to Integer. A Count of 0, or no Count at all, leaves the
        ' grid unchanged.
        CountStroka = UniGetINI(PutFile, NameSekcii, "Count", "0")
        If CountStroka > 0 Then
            DataList.Rows.Clear()
            For i As Integer = 0 To CountStroka - 1
                Dim StrokaSpiska As String = UniGetINI(PutFile, NameSekcii, CStr(i), "")
                Dim PozRazdelitel As Integer = InStr(1, StrokaSpiska, ";:;", CompareMethod.Text)
                ' Lines without the separator are skipped. Stroka advances only for rows actually
                ' added.
                If PozRazdelitel Then
                    DataList.Rows.Add()
                    ' A line of eight parts comes back as six values for six columns. Any other
                    ' count is used as Split made it, with extra parts dropped.
                    Dim MasZn As Object = FunctRazbitStrokuTranslator(StrokaSpiska)
                    For n As Integer = 0 To DataList.Columns.Count - 1
                        If n <= UBound(MasZn) Then DataList.Item(n, Stroka).Value = CStr(MasZn(n))
                    Next
                    Stroka += 1
                End If
            Next
        End If
        DataList = Nothing
        MsgBox(FOknoAutoRep.MSGOpenListTranslator.Text, MsgBoxStyle.Information, NamePrograma)
    End Sub
    Public Sub SubSaveSpisokTranslator()
        On Error Resume Next
        Dim PutFile As String = FunctionDialogSaveFailTranslator("Translator List")
        If PutFile = "" Then Exit Sub
        If UnicodeNaitiFail(PutFile) = False Then UnicodeSozdatFile(PutFile)
        Dim DataList As System.Windows.Forms.DataGridView = FOknoAutoRep.TranslatorTablica
        If DataList.RowCount > 0 Then
            Dim NameSekcii As String = "List"
            ' Clearing the section stops keys from a longer earlier list surviving a shorter save.
            SubDeleteSectionINI(PutFile, NameSekcii)
            Dim CountStroka As Integer = DataList.RowCount
            UniWriteINI(PutFile, NameSekcii, "Count", CountStroka)
            For i As Integer = 0 To CountStroka - 1
                Dim NewStroka As String = ""
                For n As Integer = 0 To DataList.Columns.Count - 1
                    If n = 0 Then
                        NewStroka &= DataList.Item(n, i).Value
                    Else
                        ' A cell holding "h;:;1;:;2" is written as it is, so the saved line has
                        ' eight parts for six cells.
                        NewStroka = NewStroka & ";:;" & DataList.Item(n, i).Value
                    End If
                Next
                UniWriteINI(PutFile, NameSekcii, CStr(i), NewStroka)
            Next
        End If
        DataList = Nothing
        MsgBox(FOknoAutoRep.MSGSaveListTranslator.Text, MsgBoxStyle.Information, NamePrograma)
    End Sub
    ''' <summary>
    ''' Splits a saved translator row into its six cells. A table cell's handle
    ''' "handle;:;row;:;column" holds the separator itself, so its three parts are joined again.
    ''' </summary>
    Public Function FunctRazbitStrokuTranslator(ByVal Stroka As String) As Object
        Dim MasZn As Object = Split(Stroka, ";:;")
        ' For example, "a;:;b;:;h;:;1;:;2;:;c;:;d;:;e" splits into eight parts (UBound 7) and
        ' returns {"a", "b", "h;:;1;:;2", "c", "d", "e"}. Any other number of parts is returned as
        ' Split made it.
        If UBound(MasZn) = 7 Then MasZn = New String() {MasZn(0), MasZn(1), MasZn(2) & ";:;" & MasZn(3) & ";:;" & MasZn(4), MasZn(5), MasZn(6), MasZn(7)}
        Return MasZn
    End Function
    Private Function FunctionDialogOpenFailTranslator() As String
        On Error Resume Next
        Dim OpenFile As New OpenFileDialog
        With OpenFile
            .Filter = "AutoReplaceCAD (*.ttor) |*.ttor"
            .Multiselect = False
        End With
        Dim PutFile As String = ""
        ' Returns the single chosen path, or "" on cancel.
        If OpenFile.ShowDialog = DialogResult.OK Then
            PutFile = OpenFile.FileNames(0)
        End If
        Return PutFile
    End Function
    Private Function FunctionDialogSaveFailTranslator(ByVal NameFile As String) As String
        On Error Resume Next
        Dim SaveFile As New SaveFileDialog
        With SaveFile
            .Filter = "AutoReplaceCAD (*.ttor) |*.ttor"
            .FileName = NameFile
        End With
        Dim PutFile As String = ""
        If SaveFile.ShowDialog = DialogResult.OK Then
            PutFile = SaveFile.FileNames(0)
        End If
        Return PutFile
    End Function
End Module
