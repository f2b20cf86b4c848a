''' <summary>
''' Loads and saves the rows of the TextTablica grid as a *.trep file in INI form. Section List
''' holds Count and one key per row, from 0 to Count-1, and each value is that row's cells joined by
''' ";:;". The open and save routines each get a path from their own dialog helper, which returns an
''' empty string on cancel. Each routine then reports through a message box whose text comes from
''' the form.
''' </summary>
Module FOknoAutoRepModulSpisokText
    Public Sub SubOpenSpisokText()
        On Error Resume Next
        Dim PutFile As String = FunctionDialogOpenFailText()
        If PutFile = "" Then Exit Sub
        Dim DataList As System.Windows.Forms.DataGridView = FOknoAutoRep.TextTablica
        Dim NameSekcii As String = "List"
        Dim CountStroka As Integer
        Dim Stroka As Integer = 0
        ' The stored text is converted to Integer. A Count of 0, or no Count at all, leaves the
        ' grid as it was.
        CountStroka = UniGetINI(PutFile, NameSekcii, "Count", "0")
        If CountStroka > 0 Then
            DataList.Rows.Clear()
            For i As Integer = 0 To CountStroka - 1
                Dim StrokaSpiska As String = UniGetINI(PutFile, NameSekcii, CStr(i), "")
                Dim PozRazdelitel As Integer = InStr(1, StrokaSpiska, ";:;", CompareMethod.Text)
                ' Lines without the separator are skipped. Stroka counts only the rows actually
                ' added, so the grid has no gaps when keys are skipped.
                If PozRazdelitel Then
                    DataList.Rows.Add()
                    Dim MasZn As Object = Split(StrokaSpiska, ";:;")
                    For n As Integer = 0 To DataList.Columns.Count - 1
                        ' For example, "cat;:;dog" puts "cat" in column 0 and "dog" in column 1.
                        ' Parts beyond the column count are dropped, and columns with no part stay
                        ' empty.
                        If n <= UBound(MasZn) Then DataList.Item(n, Stroka).Value = CStr(MasZn(n))
                    Next
                    Stroka += 1
                End If
            Next
        End If
        DataList = Nothing
        MsgBox(FOknoAutoRep.MSGOpenListText.Text, MsgBoxStyle.Information, NamePrograma)
    End Sub
    Public Sub SubSaveSpisokText()
        On Error Resume Next
        Dim PutFile As String = FunctionDialogSaveFailText("Text List")
        If PutFile = "" Then Exit Sub
        If UnicodeNaitiFail(PutFile) = False Then UnicodeSozdatFile(PutFile)
        Dim DataList As System.Windows.Forms.DataGridView = FOknoAutoRep.TextTablica
        If DataList.RowCount > 0 Then
            Dim NameSekcii As String = "List"
            ' The old section is removed first, so keys from a longer earlier list do not survive
            ' when a shorter list is saved.
            SubDeleteSectionINI(PutFile, NameSekcii)
            Dim CountStroka As Integer = DataList.RowCount
            UniWriteINI(PutFile, NameSekcii, "Count", CountStroka)
            For i As Integer = 0 To CountStroka - 1
                Dim NewStroka As String = ""
                For n As Integer = 0 To DataList.Columns.Count - 1
                    If n = 0 Then
                        ' Cells are joined in column order, so "cat" and "dog" become "cat;:;dog",
                        ' the form the open routine splits.
                        NewStroka &= DataList.Item(n, i).Value
                    Else
                        NewStroka = NewStroka & ";:;" & DataList.Item(n, i).Value
                    End If
                Next
                UniWriteINI(PutFile, NameSekcii, CStr(i), NewStroka)
            Next
        End If
        DataList = Nothing
        MsgBox(FOknoAutoRep.MSGSaveListText.Text, MsgBoxStyle.Information, NamePrograma)
    End Sub
    Private Function FunctionDialogOpenFailText() As String
        On Error Resume Next
        Dim OpenFile As New OpenFileDialog
        With OpenFile
            .Filter = "AutoReplaceCAD (*.trep) |*.trep"
            .Multiselect = False
        End With
        Dim PutFile As String = ""
        ' Returns the one chosen path, or "" when the dialog is cancelled.
        If OpenFile.ShowDialog = DialogResult.OK Then
            PutFile = OpenFile.FileNames(0)
        End If
        Return PutFile
    End Function
    Private Function FunctionDialogSaveFailText(ByVal NameFile As String) As String
        On Error Resume Next
        Dim SaveFile As New SaveFileDialog
        With SaveFile
            .Filter = "AutoReplaceCAD (*.trep) |*.trep"
            .FileName = NameFile
        End With
        Dim PutFile As String = ""
        If SaveFile.ShowDialog = DialogResult.OK Then
            PutFile = SaveFile.FileNames(0)
        End If
        Return PutFile
    End Function
End Module
