''' <summary>
''' Loads and saves the Tablica grid as *.alisp files in INI form. Section List holds Count and the
''' keys 0 to Count-1, and each key holds one row's cells joined by ";:;". On load, the column at
''' index StolbecStart receives a Boolean and every other column a string. The round trip therefore
''' depends on that column being saved as the text "True" or "False". The dialog helpers return ""
''' on cancel, and the public routines then do nothing.
''' </summary>
Module FOknoAutoRepModulSpisokFile
    Public Sub SubOpenSpisok()
        On Error Resume Next
        Dim PutFile As String = FunctionDialogOpenFail()
        If PutFile = "" Then Exit Sub
        Dim DataList As System.Windows.Forms.DataGridView = FOknoAutoRep.Tablica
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
                ' Lines without the separator are skipped. Stroka counts only the rows added, so
                ' the grid has no gaps.
                If PozRazdelitel Then
                    DataList.Rows.Add()
                    Dim MasZn As Object = Split(StrokaSpiska, ";:;")
                    For n As Integer = 0 To DataList.Columns.Count - 1
                        ' The StolbecStart column gets CBool of its text, so "True" becomes True.
                        ' If the text cannot be read as a Boolean, the error is passed over and
                        ' that cell is left unset. Other columns get strings, and parts beyond the
                        ' column count are dropped.
                        If n <= UBound(MasZn) Then DataList.Item(n, Stroka).Value = If(n = StolbecStart, CObj(CBool(MasZn(n))), CStr(MasZn(n)))
                    Next
                    Stroka += 1
                End If
            Next
        End If
        DataList = Nothing
        MsgBox(FOknoAutoRep.MSGOpenListFile.Text, MsgBoxStyle.Information, NamePrograma)
    End Sub
    Public Sub SubSaveSpisok()
        On Error Resume Next
        Dim PutFile As String = FunctionDialogSaveFail("File List")
        If PutFile = "" Then Exit Sub
        If UnicodeNaitiFail(PutFile) = False Then UnicodeSozdatFile(PutFile)
        Dim DataList As System.Windows.Forms.DataGridView = FOknoAutoRep.Tablica
        If DataList.RowCount > 0 Then
            Dim NameSekcii As String = "List"
            ' The old section is removed first, so keys from a longer earlier list do not remain.
            SubDeleteSectionINI(PutFile, NameSekcii)
            Dim CountStroka As Integer = DataList.RowCount
            UniWriteINI(PutFile, NameSekcii, "Count", CountStroka)
            For i As Integer = 0 To CountStroka - 1
                Dim NewStroka As String = ""
                For n As Integer = 0 To DataList.Columns.Count - 1
                    If n = 0 Then
                        ' The & operator turns a Boolean cell into "True" or "False", which CBool
                        ' reads back on load.
                        NewStroka &= DataList.Item(n, i).Value
                    Else
                        NewStroka = NewStroka & ";:;" & DataList.Item(n, i).Value
                    End If
                Next
                UniWriteINI(PutFile, NameSekcii, CStr(i), NewStroka)
            Next
        End If
        DataList = Nothing
        MsgBox(FOknoAutoRep.MSGSaveListFile.Text, MsgBoxStyle.Information, NamePrograma)
    End Sub
    Private Function FunctionDialogOpenFail() As String
        On Error Resume Next
        Dim OpenFile As New OpenFileDialog
        With OpenFile
            .Filter = "AutoReplaceCAD (*.alisp) |*.alisp"
            .Multiselect = False
        End With
        Dim PutFile As String = ""
        ' Returns the single chosen path, or "" when the dialog is cancelled.
        If OpenFile.ShowDialog = DialogResult.OK Then
            PutFile = OpenFile.FileNames(0)
        End If
        Return PutFile
    End Function
    Private Function FunctionDialogSaveFail(ByVal NameFile As String) As String
        On Error Resume Next
        Dim SaveFile As New SaveFileDialog
        With SaveFile
            .Filter = "AutoReplaceCAD (*.alisp) |*.alisp"
            .FileName = NameFile
        End With
        Dim PutFile As String = ""
        If SaveFile.ShowDialog = DialogResult.OK Then
            PutFile = SaveFile.FileNames(0)
        End If
        Return PutFile
    End Function
End Module
